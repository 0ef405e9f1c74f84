' Stand-in for the Windows HTML Help side of HelpProvider, which Mono leaves out: its HelpProvider
' only pops up a help string on F1 and never opens the help file. This one keeps the members that
' the program calls; F1 in a control that shows help, or in any control inside it, opens
' HelpNamespace at that control's keyword through Help.ShowHelp, which Mono hands to the viewer
' that MONO_HELP_VIEWER names.
Imports System.ComponentModel

Namespace Global.System.Windows.Forms

    Public Class HelpProvider
        Inherits Component

        Private ReadOnly Keywords As New Dictionary(Of Control, String)
        Private ReadOnly Shown As New HashSet(Of Control)

        Public Property HelpNamespace As String

        ''' <summary>
        ''' The program only uses HelpNavigator.Topic, under which the keyword is a topic file name.
        ''' </summary>
        Public Sub SetHelpNavigator(ByVal ctl As Control, ByVal navigator As HelpNavigator)
        End Sub

        Public Sub SetHelpKeyword(ByVal ctl As Control, ByVal keyword As String)
            Keywords(ctl) = keyword
        End Sub

        Public Sub SetShowHelp(ByVal ctl As Control, ByVal value As Boolean)
            If value Then
                Shown.Add(ctl)
                Hook(ctl)
            Else
                Shown.Remove(ctl)
            End If
        End Sub

        ''' <summary>
        ''' Mono raises HelpRequested on the focused control only, so every control inside one that
        ''' shows help gets the handler.
        ''' </summary>
        Private Sub Hook(ByVal ctl As Control)
            RemoveHandler ctl.HelpRequested, AddressOf Control_HelpRequested
            AddHandler ctl.HelpRequested, AddressOf Control_HelpRequested
            For Each child As Control In ctl.Controls
                Hook(child)
            Next
        End Sub

        Private Sub Control_HelpRequested(ByVal sender As Object, ByVal hlpevent As HelpEventArgs)
            ' As on Windows, the request goes up to the nearest control that shows help.
            Dim ctl As Control = CType(sender, Control)
            Do Until ctl Is Nothing OrElse Shown.Contains(ctl)
                ctl = ctl.Parent
            Loop
            If ctl Is Nothing OrElse hlpevent.Handled Then Return
            Dim keyword As String = Nothing
            Keywords.TryGetValue(ctl, keyword)
            Help.ShowHelp(ctl, HelpNamespace, keyword)
            hlpevent.Handled = True
        End Sub
    End Class

End Namespace
