' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which no
' package serves: VB6.Format as ModuleRC4.SetP calls it.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ''' <summary>
        ''' As VB6's Format did, text that holds a number is formatted as that number, so "7" with
        ''' "000" gives "007".
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If TypeOf Expression Is String AndAlso IsNumeric(Expression) Then Expression = CDbl(Expression)
            Return Strings.Format(Expression, Style)
        End Function
    End Module
End Namespace
