''' <summary>
''' Changes the administrator login password. The current password typed in is encoded with
''' ModuleRC4.SetP and compared with the stored UserPW, the two new entries must be the same, and
''' the encoded new password is passed to ModuleODB.ChangeLoginPW. The comparison is made between
''' encoded forms, so the stored value is never decoded. All three boxes are emptied after every
''' attempt.
''' </summary>
Public Class CDChangePWPanel

    Private Sub CDChangePWPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            '----Help----
            HelpProvider1.HelpNamespace = Application.StartupPath & "\eRLHELP.chm"
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
            HelpProvider1.SetShowHelp(Me, True)
            HelpProvider1.SetHelpKeyword(Me, ("Change Password.htm"))
            '----End Help----
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The current password is read the way ChangeLoginPW selects the users it changes.
            Dim data As New DataTable
            ModuleForm.CreateDataTable("select [UserPW] from LoginInf Where [UserName] Like 'Admin%'", "userpw", data)
            ' Only the first matching row is compared, and having no rows at all counts as a wrong
            ' password.
            If data.Rows.Count = 0 OrElse ModuleRC4.SetP(TextBox1.Text) <> data.Rows(0).Item("UserPW").ToString Then
                MessageBox.Show("The current password is incorrect!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ElseIf TextBox2.Text <> TextBox3.Text Then
                MessageBox.Show("The new passwords do not match!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ElseIf ModuleODB.ChangeLoginPW(ModuleRC4.SetP(TextBox2.Text)) Then
                MessageBox.Show("The password has been changed!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            data.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        ' These lines are outside the Try, so they clear the boxes even after an error has been
        ' shown.
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox3.Clear()
    End Sub
End Class
