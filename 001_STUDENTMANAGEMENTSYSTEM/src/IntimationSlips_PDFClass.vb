Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

''' <summary>
''' Fee intimation slips as a PDF beside the executable, one page a student: the dues letter of
''' DuesIntimationEmailForm with the school's name on top, the header typed by the user, a row a fee
''' head the student owes for (columns from the fifth on, Email and Mobile left out) and the four
''' footers. With print True the file is sent to the printer, else it is opened; either way it stays
''' written, and its path is returned.
''' </summary>
Partial Public Class IntimationSlips_PDFClass
    ''' <summary>
    ''' All positions are in points. The margin is taken off the left, top and right; the usable
    ''' width is the page width minus both side margins.
    ''' </summary>
    Private Const Margin As Double = 50

    Public Shared Function GenerateSlips(ByVal data As DataTable, ByVal header As String, ByVal footer1 As String, ByVal footer2 As String, ByVal footer3 As String, ByVal footer4 As String, ByVal print As Boolean) As String
        Dim doc As New PdfDocument()
        Dim font As New XFont("Arial", 10), bold As New XFont("Arial", 10, XFontStyle.Bold)
        ' The row height and the gap unit are the 10-point font's height plus 3 points of spacing.
        Dim lineH As Double = font.GetHeight() + 3
        ' The two lambdas capture gfx, width and y. The page loop must set them for each page
        ' before any text is drawn, and every write or cells call moves y down.
        Dim gfx As XGraphics = Nothing, width As Double = 0, y As Double
        ' Writes text from x, wrapped at the right margin, aligned left, centre or right.
        Dim write = Sub(text As String, f As XFont, x As Double, align As XStringFormat)
                        ' Each wrapped line moves y down by the height of its own font plus 3, not
                        ' by lineH.
                        Dim h As Double = f.GetHeight() + 3, line As String = ""
                        For Each word As String In text.Split(" "c)
                            ' The box runs from x to the right margin, width - x + Margin wide. On
                            ' A4, about 595 points wide, width is 495, so the box at x = 50 is 495
                            ' wide and ends at 545. A word is never pushed onto a line of its own
                            ' when the line is still empty, so one over-long word stays on a
                            ' single line.
                            If line <> "" AndAlso gfx.MeasureString(line & " " & word, f).Width > width - x + Margin Then
                                gfx.DrawString(line, f, XBrushes.Black, New XRect(x, y, width - x + Margin, h), align)
                                y += h
                                line = word
                            Else
                                line = If(line = "", word, line & " " & word)
                            End If
                        Next
                        ' The last line is always drawn. An empty text still moves y by one line,
                        ' so a blank footer leaves a blank line.
                        gfx.DrawString(line, f, XBrushes.Black, New XRect(x, y, width - x + Margin, h), align)
                        y += h
                    End Sub
        Dim cells = Sub(values() As String, f As XFont)
                        ' These are the column edges: NO is 40 points wide, PARTICULARS 260 and
                        ' BALANCE FEES 120. The table ends at 470, short of the right margin, and
                        ' only the first three values are drawn.
                        Dim x() As Double = {Margin, Margin + 40, Margin + 300, Margin + 420}
                        For i As Integer = 0 To 2
                            gfx.DrawRectangle(XPens.Black, x(i), y, x(i + 1) - x(i), lineH + 2)
                            ' Cell text sits 3 points in from each side, centred vertically, and
                            ' is not wrapped.
                            gfx.DrawString(values(i), f, XBrushes.Black, New XRect(x(i) + 3, y + 1, x(i + 1) - x(i) - 6, lineH), XStringFormats.CenterLeft)
                        Next
                        y += lineH + 2
                    End Sub

        ' Each student row starts a fresh A4 page, with y reset to the top margin.
        For Each row As DataRow In data.Rows
            Dim page As PdfPage = doc.AddPage()
            page.Size = PdfSharp.PageSize.A4
            gfx = XGraphics.FromPdfPage(page)
            width = page.Width.Point - 2 * Margin
            y = Margin
            write(SchoolInfo.SchoolName & "", New XFont("Arial", 15, XFontStyle.Bold), Margin, XStringFormats.TopCenter)
            ' VB treats Nothing as equal to "", so empty and null address parts are both dropped
            ' and no ", ," appears.
            write(String.Join(", ", From s In {SchoolInfo.Address1, SchoolInfo.Address2, SchoolInfo.City} Where s <> ""), font, Margin, XStringFormats.TopCenter)
            y += lineH / 2
            write(header, New XFont("Arial", 12, XFontStyle.Bold), Margin, XStringFormats.TopCenter)
            ' The month abbreviation follows the current culture.
            write("Date: " & Date.Now.ToString("dd/MMM/yyyy"), bold, Margin, XStringFormats.TopRight)
            write("Dear Parent,", font, Margin, XStringFormats.TopLeft)
            y += lineH / 2
            write("This is to bring to your notice that certain fees are still outstanding for your ward,", font, Margin, XStringFormats.TopLeft)
            write(row("StudentName") & ",", bold, Margin, XStringFormats.TopLeft)
            write("Admission No: " & row("AdminNo"), font, Margin, XStringFormats.TopLeft)
            write("Class & Section " & row("ClassName") & "-" & row("SectionName") & " details whereof are given below. You are requested to remit the said payment within 10 days of receipt of this notice.", font, Margin, XStringFormats.TopLeft)
            y += lineH / 2
            cells({"NO", "PARTICULARS", "BALANCE FEES"}, bold)
            Dim n As Integer = 1
            ' Columns 0 to 3 are skipped. Each later column is a fee head unless it is named Email
            ' or Mobile. Null values are left out and the numbering counts only the rows drawn:
            ' Tuition=500, Bus=null, Lab=200 print as 1 Tuition and 2 Lab.
            For j As Integer = 4 To data.Columns.Count - 1
                Dim name As String = data.Columns(j).ColumnName
                If IsDBNull(row(j)) OrElse name = "Email" OrElse name = "Mobile" Then Continue For
                cells({n.ToString, name, row(j).ToString}, font)
                n += 1
            Next
            y += lineH
            write("It may kindly be noted that in the event of non-payment by the above said time frame the name of your ward is liable to be struck off the rolls and will not be allowed to attend classes thereafter. If there is any discrepancy in the statement of accounts stated above, or if the outstanding payments have been remitted before the receipt of this letter, kindly contact the administrative office, along with the Receipt for Reconciliation of accounts.", font, Margin, XStringFormats.TopLeft)
            y += lineH
            write("Yours faithfully,", bold, Margin, XStringFormats.TopLeft)
            write(SchoolInfo.SchoolName & "", bold, Margin, XStringFormats.TopLeft)
            y += lineH
            ' The four footers are drawn in 9-point type, and an empty one still takes a line.
            For Each f As String In {footer1, footer2, footer3, footer4}
                write(f, New XFont("Arial", 9), Margin, XStringFormats.TopLeft)
            Next
        Next
        ' An empty data table still gives one blank page, because PDFsharp will not save a
        ' document that has no pages.
        If doc.PageCount = 0 Then doc.AddPage()
        ' The timestamp goes down to milliseconds, so each run writes a new file in the program's
        ' folder.
        Dim fileName As String = System.IO.Path.Combine(Application.StartupPath, "IntimationSlips " & Now.ToString("yyyyMMddHHmmssfff") & ".pdf")
        doc.Save(fileName)
        ' OpenFile swallows a Win32Exception when no program handles the file, so the path is
        ' still returned.
        IntimationSlips_WordClass.OpenFile(fileName, print)
        Return fileName
    End Function
End Class
