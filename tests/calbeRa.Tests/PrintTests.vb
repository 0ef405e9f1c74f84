Imports System.Drawing.Printing

<Collection("Program")>
Public Class PrintTests

    ''' <summary>
    ''' The first row from the top of a page, at x = 150, in the grey of the grid's header row.
    ''' </summary>
    Private Shared Function HeaderTop(ByVal page As Bitmap) As Integer
        For y As Integer = 0 To page.Height - 1
            If page.GetPixel(150, y).ToArgb() = Color.LightGray.ToArgb() Then Return y
        Next
        Return -1
    End Function

    <Fact>
    Public Sub AGridLongerThanAPagePrintsOnSeveralPagesWithTheTitleOnTheFirst()
        OnUI(Sub()
                 Dim grid As New DataGridView With {.ColumnCount = 3, .AllowUserToAddRows = False}
                 Dim host As New Form
                 host.Controls.Add(grid)
                 For i As Integer = 1 To 120
                     grid.Rows.Add("Lock " & i, "1 Main St", "3/5/2024")
                 Next
                 Dim pages As New PreviewPrintController
                 Dim document As PrintDocument = calbeRa.ClassPrintDGV.CreateDocument(grid, "Lock List" & vbCrLf & "Second line")
                 document.PrintController = pages
                 document.Print()
                 Dim images() As PreviewPageInfo = pages.GetPreviewPageInfo()
                 host.Dispose()
                 Assert.True(images.Length > 1)
                 Assert.True(HeaderTop(images(0).Image) > HeaderTop(images(1).Image) + 30)
             End Sub)
    End Sub
End Class
