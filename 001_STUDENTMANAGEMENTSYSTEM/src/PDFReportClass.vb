Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

''' <summary>
''' Writes a DataTable as a PDF report beside the executable and opens it: the school name, the
''' title, a header block, the rows in a grid whose headings repeat on each page, and a footer.
''' </summary>
Partial Public Class PDFReportClass
    Private Const Margin As Double = 36

    ''' <summary>
    ''' colWidths: relative shares of the page width, one per column of data. headerWidths: seven
    ''' shares (label, ":", value, spacer, label, ":", value); each headerData row puts ColumnName
    ''' (label) and ColumnHead (value) on line RowNo, left for ColumnNo 1 and right for 2; ColSpan
    ''' "Yes" lets the value run to the end of the line. footerWidths and footerData (or Nothing):
    ''' each row's ColumnName and ColumnHead in the two cells of line RowNo under the table.
    ''' pageSize: "A4", "A4R" (A4 landscape) or "HL" (half letter). Returns the file's path.
    ''' </summary>
    Public Shared Function GenerateReport(ByVal data As DataTable, ByVal title As String, ByVal colWidths() As Single, ByVal headerWidths() As Single, ByVal headerData As DataTable, ByVal footerWidths() As Single, ByVal footerData As DataTable, ByVal pageSize As String) As String
        Dim pageW As Double = 595, pageH As Double = 842
        If pageSize = "A4R" Then
            pageW = 842 : pageH = 595
        ElseIf pageSize = "HL" Then
            pageW = 396 : pageH = 612
        End If
        Dim doc As New PdfDocument()
        Dim font As New XFont("Arial", If(pageSize = "HL", 8, 9))
        Dim bold As New XFont("Arial", font.Size, XFontStyle.Bold)
        Dim lineH As Double = font.GetHeight() + 4
        Dim gfx As XGraphics = Nothing
        Dim y As Double

        ' Left edges of cells that share the width between the margins; the last entry is the right edge.
        Dim edges = Function(shares() As Single) As Double()
                        Dim x(shares.Length) As Double
                        x(0) = Margin
                        For i As Integer = 0 To shares.Length - 1
                            x(i + 1) = x(i) + (pageW - 2 * Margin) * shares(i) / shares.Sum()
                        Next
                        Return x
                    End Function
        ' Writes text in a cell, cut to fit its width, and draws the cell's border when asked.
        Dim cell = Sub(text As String, f As XFont, x1 As Double, x2 As Double, border As Boolean)
                       While text.Length > 0 AndAlso gfx.MeasureString(text, f).Width > x2 - x1 - 4
                           text = text.Substring(0, text.Length - 1)
                       End While
                       gfx.DrawString(text, f, XBrushes.Black, New XRect(x1 + 2, y, Math.Max(x2 - x1 - 4, 1), lineH), XStringFormats.CenterLeft)
                       If border Then gfx.DrawRectangle(XPens.Black, x1, y, x2 - x1, lineH)
                   End Sub
        Dim cols As Integer = Math.Min(data.Columns.Count, colWidths.Length)
        Dim colX() As Double = edges(colWidths.Take(cols).ToArray())
        Dim newPage = Sub()
                          Dim page As PdfPage = doc.AddPage()
                          page.Width = XUnit.FromPoint(pageW)
                          page.Height = XUnit.FromPoint(pageH)
                          gfx = XGraphics.FromPdfPage(page)
                          y = Margin
                      End Sub
        Dim headings = Sub()
                           For i As Integer = 0 To cols - 1
                               cell(data.Columns(i).ColumnName, bold, colX(i), colX(i + 1), True)
                           Next
                           y += lineH
                       End Sub

        newPage()
        gfx.DrawString(SchoolInfo.SchoolName & "", New XFont("Arial", font.Size + 5, XFontStyle.Bold), XBrushes.Black, New XRect(0, y, pageW, lineH * 1.5), XStringFormats.Center)
        y += lineH * 1.5
        gfx.DrawString(title, New XFont("Arial", font.Size + 2, XFontStyle.Bold), XBrushes.Black, New XRect(0, y, pageW, lineH * 1.5), XStringFormats.Center)
        y += lineH * 2

        Dim headX() As Double = edges(headerWidths)
        Dim lastRow As Object = Nothing
        For Each r As DataRow In headerData.Select("", "RowNo, ColumnNo")
            If lastRow IsNot Nothing AndAlso Not lastRow.Equals(r("RowNo")) Then y += lineH
            lastRow = r("RowNo")
            Dim k As Integer = If(CInt(r("ColumnNo")) = 2, 4, 0)
            cell(r("ColumnName").ToString, font, headX(k), headX(k + 1), False)
            cell(":", font, headX(k + 1), headX(k + 2), False)
            cell(r("ColumnHead").ToString, font, headX(k + 2), headX(If(r("ColSpan").ToString = "Yes", 7, k + 3)), False)
        Next
        If lastRow IsNot Nothing Then y += lineH * 1.5

        headings()
        For Each r As DataRow In data.Rows
            If r.RowState = DataRowState.Deleted Then Continue For
            If y + lineH > pageH - Margin Then
                newPage()
                headings()
            End If
            For i As Integer = 0 To cols - 1
                Dim v As Object = r(i)
                cell(If(TypeOf v Is Date, CDate(v).ToString("dd/MM/yyyy"), v.ToString), font, colX(i), colX(i + 1), True)
            Next
            y += lineH
        Next

        If footerData IsNot Nothing Then
            Dim footX() As Double = edges(footerWidths)
            lastRow = Nothing
            y += lineH
            For Each r As DataRow In footerData.Select("", "RowNo")
                If lastRow IsNot Nothing AndAlso Not lastRow.Equals(r("RowNo")) Then y += lineH
                lastRow = r("RowNo")
                If y + lineH > pageH - Margin Then newPage()
                cell(r("ColumnName").ToString, bold, footX(0), footX(1), False)
                cell(r("ColumnHead").ToString, font, footX(1), footX(2), False)
            Next
        End If

        Dim fileName As String = System.IO.Path.Combine(Application.StartupPath, title & " " & Now.ToString("yyyyMMddHHmmssfff") & ".pdf")
        doc.Save(fileName)
        Try
            Process.Start(fileName)
        Catch ex As System.ComponentModel.Win32Exception
            ' No program opens PDF files here (Mono finds none on a bare Linux); the file stays written.
        End Try
        Return fileName
    End Function
End Class
