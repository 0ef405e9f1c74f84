' Stand-in for Outlook's automation object (ProgId Outlook.Application), which this machine doesn't
' have: CreateObject("Outlook.Application") makes this class of the program. It holds the members
' that ModuleForm.CreateNewMail calls; a mail item's Display writes its recipient, subject and body
' to standard output instead of opening a message window.
Imports System.Runtime.InteropServices

Namespace Global.Outlook

    <ProgId("Outlook.Application")> _
    Public Class Application

        Public Function GetNameSpace(ByVal Type As String) As MailNamespace
            Return New MailNamespace
        End Function

        ''' <summary>
        ''' Item type 0 is a mail item, the only kind the program makes.
        ''' </summary>
        Public Function CreateItem(ByVal ItemType As Integer) As MailItem
            Return New MailItem
        End Function
    End Class

    Public Class MailNamespace
        Public Function GetDefaultFolder(ByVal FolderType As Integer) As Folder
            Return New Folder
        End Function
    End Class

    ''' <summary>
    ''' A mail folder; showing it needs Outlook's window, so Display does nothing here.
    ''' </summary>
    Public Class Folder
        Public Sub Display()
        End Sub
    End Class

    Public Class MailItem
        Public [To] As String
        Public Subject As String
        Public Body As String
        Public ReadOnly Attachments As New List(Of String)

        Public Sub Display()
            Console.WriteLine("To: " & [To])
            Console.WriteLine("Subject: " & Subject)
            ' The program ends its lines with a carriage return alone, as the mail body takes them.
            Console.WriteLine(System.Text.RegularExpressions.Regex.Replace(Body, "\r\n?", Environment.NewLine))
            For Each attachment As String In Attachments
                Console.WriteLine("Attachment: " & attachment)
            Next
        End Sub
    End Class
End Namespace
