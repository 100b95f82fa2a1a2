''' <summary>
''' Lists the fee receipts a student paid in one academic year and lets the user view, print or
''' cancel each one. A student comes from the picker dialog or from a typed admission number. Either
''' way the key goes into AdminNoTextBox.Tag, and the name and class/section are kept for print
''' headers. Show loads a DataSet whose FeeTransactions table feeds the grid. The FeeParticulars,
''' Concessions and FeeDueVouchers tables are then filtered by the selected row's tDate to build a
''' receipt breakdown. That breakdown is shown in a details dialog, or printed as text or as a PDF
''' report depending on LaserPrint.
''' </summary>
Public Class FeeTransViewForm
    ''' <summary>
    ''' Holds whatever the last Show or Print load returned; the grid, the details breakdown and
    ''' ReceiptPrint all read from it.
    ''' </summary>
    Dim myFeeDetails As DataSet
    Dim StudentName As String
    ''' <summary>
    ''' Class and section joined with "/", so "5" and "A" give "5/A"; used only in receipt headers.
    ''' </summary>
    Dim ClassSec As String
    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        ' Passes the stored key in Tag, not the typed text; after an unknown number Tag is
        ' Nothing.
        myFeeDetails = Fee_TransactionClass.GetPaidListByStudent(AdminNoTextBox.Tag, AcademicYearComboBox.Text)
        ' Only the designer's columns (Details, Print, CancelBill and the data columns) appear;
        ' nothing extra is generated from the table.
        FeeDataGridView.AutoGenerateColumns = False
        FeeDataGridView.DataSource = myFeeDetails
        FeeDataGridView.DataMember = "FeeTransactions"
        FillReportColumnColor(FeeDataGridView)
        FillTotalsRowColor(FeeDataGridView)
    End Sub
    Private Sub FeeTransViewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the current academic year is offered, and setting the text lets Show run without a
        ' choice being made.
        AcademicYearComboBox.Items.Add(acadamicyear)
        AcademicYearComboBox.Text = acadamicyear
        ' The grid's context menu for delete and print is attached only when P_FeeDelete is "Yes".
        If P_FeeDelete = "Yes" Then
            FeeDataGridView.ContextMenuStrip = ContextMenuStrip1
        End If
    End Sub

    ''' <summary>
    ''' Needs a current row; sender goes in as Nothing, which the cell handler never reads.
    ''' </summary>
    Private Sub DELETEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DELETEToolStripMenuItem.Click

        ' The grid's Delete button path: it asks first and records the cancelled receipt.
        FeeDataGridView_CellContentClick(Nothing, New DataGridViewCellEventArgs(CancelBill.Index, FeeDataGridView.CurrentRow.Index))

    End Sub
    ''' <summary>
    ''' Acts on the clicked column but reads CurrentRow rather than e.RowIndex, which is why the
    ''' menu path can pass the current row's index; clicks on other columns do nothing.
    ''' </summary>
    Private Sub FeeDataGridView_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FeeDataGridView.CellContentClick
        If e.ColumnIndex = Details.Index Then
            Dim mt As New DataTable
            mt.Columns.Add("MonthName", GetType(String))
            mt.Columns.Add("Particulars", GetType(String))
            mt.Columns.Add("Fee", GetType(Double))

            ' A row whose tDate is null gets no dialog at all.
            If Not IsDBNull(FeeDataGridView.CurrentRow.Cells(tDate.Index).Value) Then

                Dim foundrows() As DataRow
                ' Matching is by the tDate value alone, so every particulars row carrying that
                ' date is included.
                foundrows = myFeeDetails.Tables("FeeParticulars").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(tDate.Index).Value & "'")

                Dim m1 As DataRow

                Dim total As Double = 0

                For Each row1 As DataRow In foundrows
                    m1 = mt.NewRow
                    m1("MonthName") = row1.Item("MonthName")
                    m1("Particulars") = row1.Item("Particulars")
                    m1("Fee") = row1.Item("Fee")
                    mt.Rows.Add(m1)
                    ' Running total of the particulars, e.g. 500 and 300 give 800.
                    total += Convert.ToDouble(row1.Item("Fee"))
                Next

                ' The fine is taken only from the first transaction row with that date.
                foundrows = myFeeDetails.Tables("FeeTransactions").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(tDate.Index).Value & "'")

                If foundrows.Length > 0 Then
                    ' A null or zero fine adds no row and leaves the total unchanged.
                    If Not IsDBNull(foundrows(0)("fine")) AndAlso Convert.ToDouble(foundrows(0)("fine")) > 0 Then
                        m1 = mt.NewRow
                        m1("MonthName") = ""
                        m1("Particulars") = "Fine"
                        m1("Fee") = Val(foundrows(0)("fine"))
                        mt.Rows.Add(m1)
                        total += Val(foundrows(0)("fine"))
                    End If
                End If

                ' Compute returns DBNull when no concession matches, so no row is added; otherwise
                ' all matching concessions are summed and subtracted, e.g. 800 with 100 and 50
                ' gives a 150 row and 650.
                Dim disc As Object = myFeeDetails.Tables("Concessions").Compute("sum(concessionAmount)", "recDate='" & FeeDataGridView.CurrentRow.Cells(tDate.Index).Value & "'")
                If Not IsDBNull(disc) Then
                    m1 = mt.NewRow
                    m1("MonthName") = ""
                    m1("Particulars") = "Concession"
                    m1("Fee") = Val(disc)
                    mt.Rows.Add(m1)
                    total -= Val(disc)
                End If

                ' Only the first matching voucher row is used.
                foundrows = myFeeDetails.Tables("FeeDueVouchers").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(tDate.Index).Value & "' and (debit=36 or credit=36)")


                If foundrows.Length > 0 Then ' found row
                    ' Credit 26 shows the amount as "Due" and subtracts it; any other row shows
                    ' "Previous Due / Excess" and adds it, so 650 with 100 becomes 550 or 750.
                    If foundrows(0)("credit") = 26 Then
                        m1 = mt.NewRow
                        m1("MonthName") = ""
                        m1("Particulars") = "Due"
                        m1("Fee") = Val(foundrows(0)("amount"))
                        total -= Val(foundrows(0)("amount"))
                    Else
                        m1 = mt.NewRow
                        m1("MonthName") = ""
                        m1("Particulars") = "Previous Due / Excess"
                        m1("Fee") = Val(foundrows(0)("amount"))
                        total += Val(foundrows(0)("amount"))
                    End If
                    mt.Rows.Add(m1)
                End If

                ' The closing row leaves MonthName null and carries the net total.
                m1 = mt.NewRow
                m1("Particulars") = "Total:"
                m1("Fee") = total
                mt.Rows.Add(m1)

                ' The breakdown is handed over through myFeesData and shown modally.
                Dim detailsForm As New FeeTransViewDetailsForm
                detailsForm.myFeesData = mt
                detailsForm.ShowDialog()
            End If

        ElseIf e.ColumnIndex = Print.Index Then
            ReceiptPrint()
        ElseIf e.ColumnIndex = CancelBill.Index Then


            ' Nothing is deleted unless the user answers Yes.
            If MessageBox.Show("Are you sure you want to delete", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                ' The cancellation is logged and the grid reloaded only when Delete reports at
                ' least one affected row; a zero result leaves everything as it was.
                If Fee_TransactionClass.Delete(FeeDataGridView.CurrentRow.Cells(Id.Index).Value) > 0 Then

                    Dim obj As CancelledReceipts_Properties
                    obj = New CancelledReceipts_Properties
                    obj.AdminNo = AdminNoTextBox.Tag
                    ' These values are read from CurrentRow before the reload below replaces the
                    ' grid's rows.
                    obj.ReceiptNo = FeeDataGridView.CurrentRow.Cells(ReceiptNo.Index).Value
                    obj.ReceiptDate = FeeDataGridView.CurrentRow.Cells(tDate.Index).Value
                    obj.ReceiptAmount = FeeDataGridView.CurrentRow.Cells(Amount.Index).Value
                    ' Only the date part is stored, with no time of day.
                    obj.CancelledDate = Date.Now.Date
                    obj.CancelledBy = P_user
                    CancelledReceiptsClass.Insert(obj)

                    ' Reloads so the deleted receipt drops out of the grid.
                    ShowButton_Click(Nothing, Nothing)
                End If

            End If
        End If
    End Sub
    Private Sub PickButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PickButton.Click
        Dim fr As PickStudentsForm = New PickStudentsForm
        ' Pre-set so the picker has an item to fill; on Cancel the earlier student stays selected.
        fr.StudentsSelected = New ListViewItem
        If fr.ShowDialog = Windows.Forms.DialogResult.OK Then
            AdminNoTextBox.Text = fr.StudentsSelected.Text
            StudentName = fr.StudentsSelected.SubItems(1).Text
            ' Sub-item 2 becomes the key used for loading, while the box shows the item's own
            ' text.
            AdminNoTextBox.Tag = fr.StudentsSelected.SubItems(2).Text
            ClassSec = fr.StudentsSelected.SubItems(4).Text + "/" + fr.StudentsSelected.SubItems(5).Text
        End If
    End Sub
    Private Sub AdminNoTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdminNoTextBox.Leave
        ' An empty box leaves the previously chosen student untouched.
        If AdminNoTextBox.Text = String.Empty Then Exit Sub
        Dim s As StudentAdminClass_Properties = StudentAdminClass.GetStudentNormalByAdmNo(AdminNoTextBox.Text)
        If Not (s Is Nothing) Then
            AdminNoTextBox.Tag = s.admin_no
            StudentName = s.first_name
            ClassSec = s.yea + "/" + s.sec
        Else
            ' An unknown number clears the student picked before.
            AdminNoTextBox.Tag = Nothing
            StudentName = ""
            ClassSec = ""
        End If
    End Sub
    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' A fresh load is used because the columns and row removed below would otherwise vanish
        ' from the grid's bound data.
        myFeeDetails = Fee_TransactionClass.GetPaidListByStudent(AdminNoTextBox.Tag, AcademicYearComboBox.Text)
        If Not myFeeDetails.Tables("FeeTransactions") Is Nothing Then

            ' Sized before the three removals, so it has three more slots than the remaining
            ' columns; slots not set below stay 0.
            Dim aryPrintWd(myFeeDetails.Tables("FeeTransactions").Columns.Count - 1) As Integer
            ' Id, Details and Fine are dropped so they don't appear in the printed list.
            myFeeDetails.Tables("FeeTransactions").Columns.Remove("Id")
            myFeeDetails.Tables("FeeTransactions").Columns.Remove("Details")
            myFeeDetails.Tables("FeeTransactions").Columns.Remove("Fine")

            aryPrintWd(0) = 15
            aryPrintWd(1) = 12
            aryPrintWd(2) = 10
            aryPrintWd(3) = 10
            aryPrintWd(4) = 10

            ' Expects a row whose ReceiptNo is "Totals:"; indexing (0) throws if Select finds
            ' none.
            myFeeDetails.Tables("FeeTransactions").Select("ReceiptNo='Totals:'")(0).Delete()

            DataTablePrint.Col_Total(2)
            DataTablePrint.FilePrint(myFeeDetails.Tables("FeeTransactions"), SchoolInfo.SchoolName, aryPrintWd, DataTablePrint.Align.Left, "Student Fee Paid List", New String() {"Student: " & StudentName & " - " & AdminNoTextBox.Text}, 60, 2, 2, 1, 1, "-"c, False, "")
            ' LaserPrint decides which routine sends Report.txt to the printer.
            If LaserPrint Then
                PrintComLaser("Report.txt")
            Else
                PrintCom("Report.txt")
            End If

            ' Reloading and rebinding brings back the columns and totals row that were removed for
            ' printing.
            ShowButton_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub PRINTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PRINTToolStripMenuItem.Click
        ReceiptPrint()
    End Sub
    ''' <summary>
    ''' Builds the same breakdown as the Details branch of the cell handler, from the current row,
    ''' so a change to either must be made in both.
    ''' </summary>
    Private Sub ReceiptPrint()

        Dim mt As New DataTable
        mt.Columns.Add("MonthName", GetType(String))
        mt.Columns.Add("Particulars", GetType(String))
        mt.Columns.Add("Fee", GetType(Double))

        If Not IsDBNull(FeeDataGridView.CurrentRow.Cells(tDate.Index).Value) Then

            Dim foundrows() As DataRow
            foundrows = myFeeDetails.Tables("FeeParticulars").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(tDate.Index).Value & "'")

            Dim m1 As DataRow

            Dim total As Double = 0

            For Each row1 As DataRow In foundrows
                m1 = mt.NewRow
                m1("MonthName") = row1.Item("MonthName")
                m1("Particulars") = row1.Item("Particulars")
                m1("Fee") = row1.Item("Fee")
                mt.Rows.Add(m1)
                total += Convert.ToDouble(row1.Item("Fee"))
            Next

            foundrows = myFeeDetails.Tables("FeeTransactions").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(tDate.Index).Value & "'")

            If foundrows.Length > 0 Then
                If Not IsDBNull(foundrows(0)("fine")) AndAlso Convert.ToDouble(foundrows(0)("fine")) > 0 Then
                    m1 = mt.NewRow
                    m1("MonthName") = ""
                    m1("Particulars") = "Fine"
                    m1("Fee") = Val(foundrows(0)("fine"))
                    mt.Rows.Add(m1)
                    total += Val(foundrows(0)("fine"))
                End If
            End If

            Dim disc As Object = myFeeDetails.Tables("Concessions").Compute("sum(concessionAmount)", "recDate='" & FeeDataGridView.CurrentRow.Cells(tDate.Index).Value & "'")
            If Not IsDBNull(disc) Then
                m1 = mt.NewRow
                m1("MonthName") = ""
                m1("Particulars") = "Concession"
                m1("Fee") = Val(disc)
                mt.Rows.Add(m1)
                total -= Val(disc)
            End If

            foundrows = myFeeDetails.Tables("FeeDueVouchers").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(tDate.Index).Value & "' and (debit=36 or credit=36)")

            If foundrows.Length > 0 Then ' found row
                If foundrows(0)("credit") = 26 Then
                    m1 = mt.NewRow
                    m1("MonthName") = ""
                    m1("Particulars") = "Due"
                    m1("Fee") = Val(foundrows(0)("amount"))
                    total -= Val(foundrows(0)("amount"))
                Else
                    m1 = mt.NewRow
                    m1("MonthName") = ""
                    m1("Particulars") = "Previous Due / Excess"
                    m1("Fee") = Val(foundrows(0)("amount"))
                    total += Val(foundrows(0)("amount"))
                End If
                mt.Rows.Add(m1)
            End If

            m1 = mt.NewRow
            m1("Particulars") = "Total:"
            m1("Fee") = total
            mt.Rows.Add(m1)

        End If

        ' Text receipt: three widths for the three breakdown columns, and the printer's column
        ' totals are cleared because the breakdown already ends with its own Total: row.
        If Not LaserPrint Then
            Dim aryPrintWd(mt.Columns.Count - 1) As Integer

            aryPrintWd(0) = 10
            aryPrintWd(1) = 15
            aryPrintWd(2) = 10

            DataTablePrint.m_Col_Totals.Clear()
            DataTablePrint.FilePrint(mt, SchoolInfo.SchoolName & vbCrLf & SchoolInfo.City, aryPrintWd, DataTablePrint.Align.Left, "Fee Receipt", New String() _
            {"Student: " & StudentName & " - " & AdminNoTextBox.Text, "Class: " & ClassSec, _
            "Rec.No: " & FeeDataGridView.CurrentRow.Cells(ReceiptNo.Index).Value & "Date: " & Convert.ToDateTime(FeeDataGridView.CurrentRow.Cells(tDate.Index).Value).ToString("dd/MMM/yyyy")}, _
            60, 2, 2, 1, 1, "-"c, False, vbCrLf & vbCrLf & vbCrLf & "Authorised Signature")
            PrintCom("report.txt")
        Else
            ' Each header row places a label and value at a ColumnNo and RowNo: Rec.No and Date
            ' share row 1, Student is row 2, Class is row 3.
            Dim headerData As New DataTable
            headerData.Columns.Add("ColumnName", GetType(String))
            headerData.Columns.Add("ColumnHead", GetType(String))
            headerData.Columns.Add("ColumnNo", GetType(Integer))
            headerData.Columns.Add("RowNo", GetType(Integer))
            headerData.Columns.Add("ColSpan", GetType(String))

            Dim infoRow As DataRow = headerData.NewRow
            infoRow("ColumnName") = "Rec.No"
            infoRow("ColumnHead") = FeeDataGridView.CurrentRow.Cells(ReceiptNo.Index).Value
            infoRow("ColumnNo") = 1
            infoRow("RowNo") = 1
            infoRow("ColSpan") = "No"
            headerData.Rows.Add(infoRow)

            infoRow = headerData.NewRow
            infoRow("ColumnName") = "Date"
            infoRow("ColumnHead") = Convert.ToDateTime(FeeDataGridView.CurrentRow.Cells(tDate.Index).Value).ToString("dd/MMM/yyyy")
            infoRow("ColumnNo") = 2
            infoRow("RowNo") = 1
            infoRow("ColSpan") = "No"
            headerData.Rows.Add(infoRow)

            infoRow = headerData.NewRow
            infoRow("ColumnName") = "Student"
            infoRow("ColumnHead") = StudentName + " - " + AdminNoTextBox.Text
            infoRow("ColumnNo") = 1
            infoRow("RowNo") = 2
            ' The student line is the only header entry with ColSpan set to "Yes".
            infoRow("ColSpan") = "Yes"
            headerData.Rows.Add(infoRow)


            infoRow = headerData.NewRow
            infoRow("ColumnName") = "Class"
            infoRow("ColumnHead") = ClassSec
            infoRow("ColumnNo") = 1
            infoRow("RowNo") = 3
            infoRow("ColSpan") = "No"
            headerData.Rows.Add(infoRow)

            ' Seven header widths that add up to 100 (20+5+20+5+15+5+30).
            Dim headerWidths() As Single = {20, 5, 20, 5, 15, 5, 30}

            Dim footerData As New DataTable
            footerData.Columns.Add("ColumnName", GetType(String))
            footerData.Columns.Add("ColumnHead", GetType(String))
            footerData.Columns.Add("ColumnNo", GetType(Integer))
            footerData.Columns.Add("RowNo", GetType(Integer))
            footerData.Columns.Add("ColSpan", GetType(String))

            infoRow = footerData.NewRow
            infoRow("ColumnName") = "Authorised Signature"
            infoRow("ColumnHead") = ""
            infoRow("ColumnNo") = 1
            infoRow("RowNo") = 1
            infoRow("ColSpan") = "No"
            footerData.Rows.Add(infoRow)

            ' Two footer widths, 90 and 10, also totalling 100.
            Dim footerWidths() As Single = {90, 10}

            ' One width per breakdown column (MonthName, Particulars, Fee), 30+50+20 = 100.
            Dim colWidths() As Single = {30, 50, 20}

            PDFReportClass.GenerateReport(mt, "Fee Receipt", colWidths, headerWidths, headerData, footerWidths, footerData, "HL")

        End If

    End Sub
    ''' <summary>
    ''' Left empty, so the menu opens with no checks.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub
End Class
