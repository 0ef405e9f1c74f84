Imports System.Data.OleDb

Public Class CDLoginPanel

    Private Sub CDLoginPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Help setup errors are swallowed, so the panel still loads when the help file or provider
        ' can't be set up.
        Try
            '----Help----
            HelpProvider1.HelpNamespace = Application.StartupPath & "\eRLHELP.chm"
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
            HelpProvider1.SetShowHelp(Me, True)
            HelpProvider1.SetHelpKeyword(Me, ("Login.htm"))
            '----End Help----
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The stored (SetP-encoded) password of the user, or "" when there is no such user, which no
    ''' SetP result equals.
    ''' </summary>
    Private Function ReadUserPW(ByVal UserName As String) As String
        Dim iConnstr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\eRLDB.mdb;"
        iConnstr = iConnstr + "Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        Using Conn As New OleDbConnection(iConnstr)
            Conn.Open()
            Using Cmd As New OleDbCommand("select [UserPW] from LoginInf Where [UserName]=?", Conn)
                Cmd.Parameters.AddWithValue("?", UserName)
                ' ExecuteScalar gives Nothing when no row matches, and Convert.ToString turns that
                ' into "".
                Return Convert.ToString(Cmd.ExecuteScalar())
            End Using
        End Using
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The name is trimmed for both the empty check and the lookup, so " bob " finds user
            ' "bob"; the password is not trimmed, so its spaces count.
            If TextBox1.Text.Trim = "" Then
                MessageBox.Show("Please enter the user name!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ElseIf ReadUserPW(TextBox1.Text.Trim) <> ModuleRC4.SetP(TextBox2.Text) Then
                ' Both an unknown name and a wrong password arrive here, so the message does not
                ' say which one failed.
                MessageBox.Show("The user name or password is incorrect!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else
                ' Logging in sets the shared flag first, then refreshes the main menu, then starts
                ' the idle timer and runs the battery check.
                ModuleForm._LoginStatus = True
                FormMain.RefreshMenu(True)
                ' The idle timer logs out after five minutes without input.
                FormMain.Timer1.Enabled = True
                ModuleForm.CheckBattery()
            End If
        Catch ex As Exception
            ' Errors from opening or querying the database are shown here instead of being thrown.
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        ' This runs after the Try, so the password box is cleared after every attempt: success,
        ' failure or error.
        TextBox2.Clear()
    End Sub
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        ' Enter in the password box runs the same checks as clicking Button1.
        If e.KeyCode = Keys.Enter Then Button1.PerformClick()
    End Sub
End Class
