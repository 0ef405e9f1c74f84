Imports System.Drawing.Printing

''' <summary>
''' Prints a grid as it is shown: its visible columns in display order with their headers, and each
''' visible row's formatted values, under the lines of the title (split at vbCrLf, first page only).
''' Columns wider in total than the margins are scaled down to fit. The rows go on over as many
''' pages as they need; BeginPrint starts again at the first row, so printing from the preview
''' prints the whole list.
''' </summary>
Public Class ClassPrintDGV

    Private _dgv As DataGridView
    Private _title As String
    Private _cols As List(Of DataGridViewColumn)
    Private _rows As List(Of DataGridViewRow)
    Private _next As Integer

    Public Shared Sub Print_DataGridView(ByVal dgv As DataGridView, ByVal title As String)
        Try
            Using doc As PrintDocument = CreateDocument(dgv, title), dlg As New PrintPreviewDialog
                dlg.Document = doc
                HookPrintButton(dlg)
                dlg.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' The document that the preview shows; its PrintPage draws the pages.
    ''' </summary>
    Friend Shared Function CreateDocument(ByVal dgv As DataGridView, ByVal title As String) As PrintDocument
        Dim p As New ClassPrintDGV
        p._dgv = dgv
        p._title = title
        Dim doc As New PrintDocument
        doc.DocumentName = Split(title, vbCrLf)(0)
        AddHandler doc.BeginPrint, AddressOf p.Doc_BeginPrint
        AddHandler doc.PrintPage, AddressOf p.Doc_PrintPage
        Return doc
    End Function

    ''' <summary>
    ''' Mono's preview dialog only writes a line to the console when its print button (the first
    ''' button, Tag 0, of its ToolBar) is clicked, and Mono places printed text differently from its
    ''' preview. The click prints the preview's own pages instead: the document is drawn once more
    ''' into page images, and these are printed on the same printer and paper. A preview with a
    ''' ToolStrip prints by itself and has no ToolBar, so nothing is added there.
    ''' </summary>
    Friend Shared Sub HookPrintButton(ByVal dlg As PrintPreviewDialog)
        For Each tb As ToolBar In dlg.Controls.OfType(Of ToolBar)()
            AddHandler tb.ButtonClick, Sub(sender As Object, e As ToolBarButtonClickEventArgs)
                                           Try
                                               If TypeOf e.Button.Tag Is Integer AndAlso CInt(e.Button.Tag) = 0 Then
                                                   Dim doc As PrintDocument = dlg.Document
                                                   Dim old As PrintController = doc.PrintController
                                                   Dim pc As New PreviewPrintController
                                                   doc.PrintController = pc
                                                   doc.Print()
                                                   doc.PrintController = old
                                                   Dim pages() As PreviewPageInfo = pc.GetPreviewPageInfo()
                                                   Dim i As Integer = 0
                                                   Using out As New PrintDocument
                                                       out.DocumentName = doc.DocumentName
                                                       out.PrinterSettings = doc.PrinterSettings
                                                       out.DefaultPageSettings = doc.DefaultPageSettings
                                                       AddHandler out.PrintPage, Sub(s As Object, pe As PrintPageEventArgs)
                                                                                     pe.Graphics.DrawImage(pages(i).Image, pe.PageBounds)
                                                                                     i += 1
                                                                                     pe.HasMorePages = i < pages.Length
                                                                                 End Sub
                                                       out.Print()
                                                   End Using
                                               End If
                                           Catch ex As Exception
                                               MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                           End Try
                                       End Sub
        Next
    End Sub

    Private Sub Doc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        _cols = _dgv.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList
        _rows = _dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible AndAlso Not r.IsNewRow).ToList
        _next = 0
    End Sub

    Private Sub Doc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Try
            ' Column widths in pixels count as hundredths of an inch, narrowed when the columns are
            ' wider than the margins.
            Dim m As RectangleF = e.MarginBounds
            Dim y As Single = m.Top
            Dim scale As Single = Math.Min(1, m.Width / _cols.Sum(Function(c) c.Width))
            Using hFont As New Font(_dgv.Font, FontStyle.Bold), tFont As New Font(_dgv.Font.FontFamily, 12, FontStyle.Bold), sf As New StringFormat(StringFormatFlags.NoWrap)
                sf.Trimming = StringTrimming.EllipsisCharacter
                sf.LineAlignment = StringAlignment.Center
                Dim rowH As Single = hFont.GetHeight(100) + 4
                If _next = 0 Then
                    For Each s As String In Split(_title, vbCrLf)
                        e.Graphics.DrawString(s, tFont, Brushes.Black, m.Left, y)
                        y += tFont.GetHeight(100)
                    Next
                    y += rowH / 2
                End If
                DrawRow(e.Graphics, _cols.Select(Function(c) c.HeaderText), hFont, sf, m.Left, y, rowH, scale, True)
                y += rowH
                Do While _next < _rows.Count AndAlso y + rowH <= m.Bottom
                    Dim r As DataGridViewRow = _rows(_next)
                    DrawRow(e.Graphics, _cols.Select(Function(c) Convert.ToString(r.Cells(c.Index).FormattedValue)), _dgv.Font, sf, m.Left, y, rowH, scale, False)
                    y += rowH
                    _next += 1
                Loop
            End Using
            e.HasMorePages = _next < _rows.Count
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub DrawRow(ByVal g As Graphics, ByVal texts As IEnumerable(Of String), ByVal f As Font, ByVal sf As StringFormat, ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal scale As Single, ByVal header As Boolean)
        Dim i As Integer = 0
        For Each s As String In texts
            Dim w As Single = _cols(i).Width * scale
            If header Then g.FillRectangle(Brushes.LightGray, x, y, w, h)
            g.DrawRectangle(Pens.Black, x, y, w, h)
            g.DrawString(s, f, Brushes.Black, New RectangleF(x + 2, y, w - 4, h), sf)
            x += w
            i += 1
        Next
    End Sub

End Class
