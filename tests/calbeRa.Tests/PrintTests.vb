Imports System.Drawing.Printing

<Collection("Program")>
Public Class PrintTests

    ''' <summary>
    ''' The first row from the top of a page, at x = 150, in the grey of the grid's header row.
    ''' </summary>
    Private Shared Function HeaderTop(ByVal page As Bitmap) As Integer
        ' Scans straight down the column at x = 150 and gives -1 if no pixel matches. ToArgb
        ' compares only the colour values, since Color equality also weighs whether a colour is a
        ' named one.
        For y As Integer = 0 To page.Height - 1
            If page.GetPixel(150, y).ToArgb() = Color.LightGray.ToArgb() Then Return y
        Next
        Return -1
    End Function

    Private Shared Function LongGrid(ByVal host As Form) As DataGridView
        ' 120 rows make the grid run past one page. With AllowUserToAddRows off, no empty new row
        ' is added.
        Dim grid As New DataGridView With {.ColumnCount = 3, .AllowUserToAddRows = False}
        host.Controls.Add(grid)
        For i As Integer = 1 To 120
            grid.Rows.Add("Lock " & i, "1 Main St", "3/5/2024")
        Next
        Return grid
    End Function

    <Fact>
    Public Sub AGridLongerThanAPagePrintsOnSeveralPagesWithTheTitleOnTheFirst()
        OnUI(Sub()
                 Dim host As New Form
                 ' PreviewPrintController draws each page into an image instead of sending it to a
                 ' printer.
                 Dim pages As New PreviewPrintController
                 Dim document As PrintDocument = calbeRa.ClassPrintDGV.CreateDocument(LongGrid(host), "Lock List" & vbCrLf & "Second line")
                 document.PrintController = pages
                 document.Print()
                 Dim images() As PreviewPageInfo = pages.GetPreviewPageInfo()
                 host.Dispose()
                 Assert.True(images.Length > 1)
                 ' The title is printed only on the first page, so the header row there starts
                 ' more than 30 pixels lower than on the second page.
                 Assert.True(HeaderTop(images(0).Image) > HeaderTop(images(1).Image) + 30)
             End Sub)
    End Sub

    <Fact>
    Public Sub ThePreviewsPrintButtonSendsThePagesToThePrinter()
        ' Success is judged by a new file appearing in the PDF folder under the user profile, so
        ' the file count is taken first.
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before As Integer = If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder).Length, 0)
        OnUI(Sub()
                 Dim host As New Form
                 Dim preview As New PrintPreviewDialog With {.Document = calbeRa.ClassPrintDGV.CreateDocument(LongGrid(host), "Lock List")}
                 calbeRa.ClassPrintDGV.HookPrintButton(preview)
                 Dim bar As ToolBar = preview.Controls.OfType(Of ToolBar)().First()
                 ' Presses the preview toolbar's first button through the protected OnButtonClick,
                 ' after HookPrintButton has been given the preview.
                 GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(0))})
                 host.Dispose()
             End Sub)
        ' Printing may finish after the click returns, so the folder is polled up to 100 times,
        ' 200 ms apart, for about 20 seconds.
        For i As Integer = 1 To 100
            If IO.Directory.Exists(folder) AndAlso IO.Directory.GetFiles(folder).Length > before Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.True(IO.Directory.GetFiles(folder).Length > before)
    End Sub
End Class
