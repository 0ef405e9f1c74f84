' TEMPORARY placeholder so the build compiles; replaced by CDCodesPanel.Designer.vb.
Partial Class CDCodesPanel
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TextBox3 As TextBox
    Sub ShowPWP() : End Sub
End Class
