Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing

''' <summary>
''' Fee intimation slips as a Word document (.docx) beside the executable, one page a student, with
''' the same letter as IntimationSlips_PDFClass; the Email and Mobile columns are left out by name.
''' With print True the file is sent to the printer, else it is opened; either way it stays written,
''' and its path is returned.
''' </summary>
Public Class IntimationSlips_WordClass
    Public Shared Function GenerateSlips(ByVal data As DataTable, ByVal header As String, ByVal footer1 As String, ByVal footer2 As String, ByVal footer3 As String, ByVal footer4 As String, ByVal print As Boolean) As String
        Dim fileName As String = IO.Path.Combine(Application.StartupPath, "IntimationSlips " & Now.ToString("yyyyMMddHHmmssfff") & ".docx")
        Using doc As WordprocessingDocument = WordprocessingDocument.Create(fileName, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
            Dim body As New W.Body
            doc.AddMainDocumentPart().Document = New W.Document(body)
            For Each row As DataRow In data.Rows
                If body.HasChildren Then body.Append(New W.Paragraph(New W.Run(New W.Break With {.Type = W.BreakValues.Page})))
                body.Append(Para(SchoolInfo.SchoolName & "", True, W.JustificationValues.Center, 30),
                            Para(String.Join(", ", From s In {SchoolInfo.Address1, SchoolInfo.Address2, SchoolInfo.City} Where s <> ""), False, W.JustificationValues.Center),
                            Para(header, True, W.JustificationValues.Center, 24),
                            Para("Date: " & Date.Now.ToString("dd/MMM/yyyy"), True, W.JustificationValues.Right),
                            Para("Dear Parent,"),
                            Para("This is to bring to your notice that certain fees are still outstanding for your ward,"),
                            Para(row("StudentName") & ",", True),
                            Para("Admission No: " & row("AdminNo")),
                            Para("Class & Section " & row("ClassName") & "-" & row("SectionName") & " details whereof are given below. You are requested to remit the said payment within 10 days of receipt of this notice."))
                Dim borders As New W.TableBorders(New W.TopBorder, New W.BottomBorder, New W.LeftBorder, New W.RightBorder, New W.InsideHorizontalBorder, New W.InsideVerticalBorder)
                For Each b As W.BorderType In borders.Elements(Of W.BorderType)
                    b.Val = W.BorderValues.Single
                    b.Size = 4UI
                Next
                Dim table As New W.Table(New W.TableProperties(borders))
                table.Append(Cells(True, "NO", "PARTICULARS", "BALANCE FEES"))
                Dim n As Integer = 1
                For j As Integer = 4 To data.Columns.Count - 1
                    Dim name As String = data.Columns(j).ColumnName
                    If IsDBNull(row(j)) OrElse name = "Email" OrElse name = "Mobile" Then Continue For
                    table.Append(Cells(False, n.ToString, name, row(j).ToString))
                    n += 1
                Next
                body.Append(table)
                body.Append(Para(""),
                            Para("It may kindly be noted that in the event of non-payment by the above said time frame the name of your ward is liable to be struck off the rolls and will not be allowed to attend classes thereafter. If there is any discrepancy in the statement of accounts stated above, or if the outstanding payments have been remitted before the receipt of this letter, kindly contact the administrative office, along with the Receipt for Reconciliation of accounts."),
                            Para("Yours faithfully,", True),
                            Para(SchoolInfo.SchoolName & "", True),
                            Para(footer1), Para(footer2), Para(footer3), Para(footer4))
            Next
            doc.MainDocumentPart.Document.Save()
        End Using
        OpenFile(fileName, print)
        Return fileName
    End Function

    ' A paragraph of one run; size in half points (0 keeps the default).
    Private Shared Function Para(ByVal text As String, Optional ByVal bold As Boolean = False, Optional ByVal align As W.JustificationValues? = Nothing, Optional ByVal size As Integer = 0) As W.Paragraph
        Dim rp As New W.RunProperties
        If bold Then rp.Append(New W.Bold)
        If size > 0 Then rp.Append(New W.FontSize With {.Val = size.ToString})
        Dim p As New W.Paragraph(New W.Run(rp, New W.Text(text) With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve}))
        If align.HasValue Then p.PrependChild(New W.ParagraphProperties(New W.Justification With {.Val = align.Value}))
        Return p
    End Function

    Private Shared Function Cells(ByVal bold As Boolean, ByVal ParamArray values() As String) As W.TableRow
        Return New W.TableRow(From v In values Select New W.TableCell(Para(v, bold)))
    End Function

    ''' <summary>Opens a written file, or sends it to the printer, with the program the system has for it.</summary>
    Friend Shared Sub OpenFile(ByVal fileName As String, ByVal print As Boolean)
        Try
            Process.Start(New ProcessStartInfo(fileName) With {.UseShellExecute = True, .Verb = If(print, "print", "")})
        Catch ex As System.ComponentModel.Win32Exception
            ' No program opens or prints such files here (Mono finds none on a bare Linux); the file stays written.
        End Try
    End Sub
End Class
