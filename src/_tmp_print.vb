' TEMPORARY placeholder so the build compiles; replaced by ClassPrintDGV.vb.
Class ClassPrintDGV
    Shared Sub Print_DataGridView(g As DataGridView, t As String) : End Sub
End Class
