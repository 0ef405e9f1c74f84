' Stand-in for the Windows HTML Help viewer. Mono's Help.ShowHelp starts the program that
' MONO_HELP_VIEWER names with "file.chm" or "file.chm::/Topic.htm"; this starts xchm with the file,
' or with the topic in the form xchm takes, file:file.chm#xchm:/Topic.htm.
Module HelpViewer

    Sub Main(ByVal args() As String)
        Dim target As String = args(0)
        Dim i As Integer = target.IndexOf("::")
        If i >= 0 Then target = "file:" & target.Substring(0, i) & "#xchm:" & target.Substring(i + 2)
        Dim info As New ProcessStartInfo("xchm", """" & target & """")
        info.UseShellExecute = False
        ' The desktop MIME data also names .htm pages XHTML, which xchm then shows as source text;
        ' without the MIME database it takes them for HTML.
        info.EnvironmentVariables("wx_filesys_no_mimetypesmanager") = "1"
        Process.Start(info)
    End Sub

End Module
