Public Class FeeTransViewForm
    Dim myFeeDetails As DataSet
    Dim StudentName As String
    Dim ClassSec As String
    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        myFeeDetails = Fee_TransactionClass.GetPaidListByStudent(AdminNoTextBox.Tag, AcademicYearComboBox.Text)
        FeeDataGridView.AutoGenerateColumns = False
        FeeDataGridView.DataSource = myFeeDetails
        FeeDataGridView.DataMember = "FeeTransactions"
        FillReportColumnColor(FeeDataGridView)
        FillTotalsRowColor(FeeDataGridView)
    End Sub
    Private Sub FeeTransViewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AcademicYearComboBox.Items.Add(acadamicyear)
        AcademicYearComboBox.Text = acadamicyear
        If P_FeeDelete = "Yes" Then
            FeeDataGridView.ContextMenuStrip = ContextMenuStrip1
        End If
    End Sub

    Private Sub DELETEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DELETEToolStripMenuItem.Click

        ' The grid's Delete button path: it asks first and records the cancelled receipt.
        FeeDataGridView_CellContentClick(Nothing, New DataGridViewCellEventArgs(7, FeeDataGridView.CurrentRow.Index))

    End Sub
    Private Sub FeeDataGridView_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FeeDataGridView.CellContentClick
        If e.ColumnIndex = 4 Then
            Dim mt As New DataTable
            mt.Columns.Add("MonthName", GetType(String))
            mt.Columns.Add("Particulars", GetType(String))
            mt.Columns.Add("Fee", GetType(Double))

            If Not IsDBNull(FeeDataGridView.CurrentRow.Cells(2).Value) Then

                Dim foundrows() As DataRow
                foundrows = myFeeDetails.Tables("FeeParticulars").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(2).Value & "'")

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

                foundrows = myFeeDetails.Tables("FeeTransactions").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(2).Value & "'")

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

                Dim disc As Object = myFeeDetails.Tables("Concessions").Compute("sum(concessionAmount)", "recDate='" & FeeDataGridView.CurrentRow.Cells(2).Value & "'")
                If Not IsDBNull(disc) Then
                    m1 = mt.NewRow
                    m1("MonthName") = ""
                    m1("Particulars") = "Concession"
                    m1("Fee") = Val(disc)
                    mt.Rows.Add(m1)
                    total -= Val(disc)
                End If

                foundrows = myFeeDetails.Tables("FeeDueVouchers").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(2).Value & "' and (debit=36 or credit=36)")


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

                Dim rt As New FeeTransViewDetailsForm
                rt.myFeesData = mt
                rt.ShowDialog()
            End If

        ElseIf e.ColumnIndex = 6 Then
            ReceiptPrint()
        ElseIf e.ColumnIndex = 7 Then


            If MessageBox.Show("Are you sure you want to delete", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                Dim b As Integer = Fee_TransactionClass.Delete(FeeDataGridView.CurrentRow.Cells(0).Value)
                If b > 0 Then

                    Dim obj As CancelledReceipts_Properties
                    obj = New CancelledReceipts_Properties
                    obj.AdminNo = AdminNoTextBox.Tag
                    obj.ReceiptNo = FeeDataGridView.CurrentRow.Cells(1).Value
                    obj.ReceiptDate = FeeDataGridView.CurrentRow.Cells(2).Value
                    obj.ReceiptAmount = FeeDataGridView.CurrentRow.Cells(3).Value
                    obj.CancelledDate = Date.Now.Date
                    obj.CancelledBy = P_user
                    CancelledReceiptsClass.Insert(obj)

                    ShowButton_Click(Nothing, Nothing)
                End If

            End If
        End If
    End Sub
    Private Sub PickButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PickButton.Click
        Dim fr As PickStudentsForm = New PickStudentsForm
        Dim li As New ListViewItem
        fr.StudentsSelected = li
        If fr.ShowDialog = Windows.Forms.DialogResult.OK Then
            AdminNoTextBox.Text = fr.StudentsSelected.Text
            StudentName = fr.StudentsSelected.SubItems(1).Text
            AdminNoTextBox.Tag = fr.StudentsSelected.SubItems(2).Text
            ClassSec = fr.StudentsSelected.SubItems(4).Text + "/" + fr.StudentsSelected.SubItems(5).Text
        End If
    End Sub
    Private Sub AdminNoTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdminNoTextBox.Leave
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
        myFeeDetails = Fee_TransactionClass.GetPaidListByStudent(AdminNoTextBox.Tag, AcademicYearComboBox.Text)
        If Not myFeeDetails.Tables("FeeTransactions") Is Nothing Then

            Dim aryPrintWd(myFeeDetails.Tables("FeeTransactions").Columns.Count - 1) As Integer
            myFeeDetails.Tables("FeeTransactions").Columns.Remove("Id")
            myFeeDetails.Tables("FeeTransactions").Columns.Remove("Details")
            myFeeDetails.Tables("FeeTransactions").Columns.Remove("Fine")

            aryPrintWd(0) = 15
            aryPrintWd(1) = 12
            aryPrintWd(2) = 10
            aryPrintWd(3) = 10
            aryPrintWd(4) = 10

            myFeeDetails.Tables("FeeTransactions").Select("ReceiptNo='Totals:'")(0).Delete()

            DataTablePrint.Col_Total(2)
            DataTablePrint.FilePrint(myFeeDetails.Tables("FeeTransactions"), SchoolInfo.SchoolName, aryPrintWd, DataTablePrint.Align.Left, "Student Fee Paid List", New String() {"Student: " & StudentName & " - " & AdminNoTextBox.Text}, 60, 2, 2, 1, 1, "-"c, False, "")
            If LaserPrint Then
                PrintComLaser("Report.txt")
            Else
                PrintCom("Report.txt")
            End If

            ShowButton_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub PRINTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PRINTToolStripMenuItem.Click
        ReceiptPrint()
    End Sub
    Private Sub ReceiptPrint()

        Dim mt As New DataTable
        mt.Columns.Add("MonthName", GetType(String))
        mt.Columns.Add("Particulars", GetType(String))
        mt.Columns.Add("Fee", GetType(Double))

        If Not IsDBNull(FeeDataGridView.CurrentRow.Cells(2).Value) Then

            Dim foundrows() As DataRow
            foundrows = myFeeDetails.Tables("FeeParticulars").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(2).Value & "'")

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

            foundrows = myFeeDetails.Tables("FeeTransactions").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(2).Value & "'")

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

            Dim disc As Object = myFeeDetails.Tables("Concessions").Compute("sum(concessionAmount)", "recDate='" & FeeDataGridView.CurrentRow.Cells(2).Value & "'")
            If Not IsDBNull(disc) Then
                m1 = mt.NewRow
                m1("MonthName") = ""
                m1("Particulars") = "Concession"
                m1("Fee") = Val(disc)
                mt.Rows.Add(m1)
                total -= Val(disc)
            End If

            foundrows = myFeeDetails.Tables("FeeDueVouchers").Select("tDate='" & FeeDataGridView.CurrentRow.Cells(2).Value & "' and (debit=36 or credit=36)")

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

        If Not LaserPrint Then
            Dim aryPrintWd(mt.Columns.Count - 1) As Integer

            aryPrintWd(0) = 10
            aryPrintWd(1) = 15
            aryPrintWd(2) = 10

            DataTablePrint.m_Col_Totals.Clear()
            DataTablePrint.FilePrint(mt, SchoolInfo.SchoolName & vbCrLf & SchoolInfo.City, aryPrintWd, DataTablePrint.Align.Left, "Fee Receipt", New String() _
            {"Student: " & StudentName & " - " & AdminNoTextBox.Text, "Class: " & ClassSec, _
            "Rec.No: " & FeeDataGridView.CurrentRow.Cells(1).Value & "Date: " & Convert.ToDateTime(FeeDataGridView.CurrentRow.Cells(2).Value).ToString("dd/MMM/yyyy")}, _
            60, 2, 2, 1, 1, "-"c, False, vbCrLf & vbCrLf & vbCrLf & "Authorised Signature")
            PrintCom("report.txt")
        Else
            Dim dt1_columndetails As New DataTable
            dt1_columndetails.Columns.Add("ColumnName", GetType(String))
            dt1_columndetails.Columns.Add("ColumnHead", GetType(String))
            dt1_columndetails.Columns.Add("ColumnNo", GetType(Integer))
            dt1_columndetails.Columns.Add("RowNo", GetType(Integer))
            dt1_columndetails.Columns.Add("ColSpan", GetType(String))

            Dim td1 As DataRow = dt1_columndetails.NewRow
            td1("ColumnName") = "Rec.No"
            td1("ColumnHead") = FeeDataGridView.CurrentRow.Cells(1).Value
            td1("ColumnNo") = 1
            td1("RowNo") = 1
            td1("ColSpan") = "No"
            dt1_columndetails.Rows.Add(td1)

            td1 = dt1_columndetails.NewRow
            td1("ColumnName") = "Date"
            td1("ColumnHead") = Convert.ToDateTime(FeeDataGridView.CurrentRow.Cells(2).Value).ToString("dd/MMM/yyyy")
            td1("ColumnNo") = 2
            td1("RowNo") = 1
            td1("ColSpan") = "No"
            dt1_columndetails.Rows.Add(td1)

            td1 = dt1_columndetails.NewRow
            td1("ColumnName") = "Student"
            td1("ColumnHead") = StudentName + " - " + AdminNoTextBox.Text
            td1("ColumnNo") = 1
            td1("RowNo") = 2
            td1("ColSpan") = "Yes"
            dt1_columndetails.Rows.Add(td1)


            td1 = dt1_columndetails.NewRow
            td1("ColumnName") = "Class"
            td1("ColumnHead") = ClassSec
            td1("ColumnNo") = 1
            td1("RowNo") = 3
            td1("ColSpan") = "No"
            dt1_columndetails.Rows.Add(td1)

            Dim dt1_ColumnWidths() As Single = {20, 5, 20, 5, 15, 5, 30}

            Dim dt2_columndetails As New DataTable
            dt2_columndetails.Columns.Add("ColumnName", GetType(String))
            dt2_columndetails.Columns.Add("ColumnHead", GetType(String))
            dt2_columndetails.Columns.Add("ColumnNo", GetType(Integer))
            dt2_columndetails.Columns.Add("RowNo", GetType(Integer))
            dt2_columndetails.Columns.Add("ColSpan", GetType(String))

            td1 = dt2_columndetails.NewRow
            td1("ColumnName") = "Authorised Signature"
            td1("ColumnHead") = ""
            td1("ColumnNo") = 1
            td1("RowNo") = 1
            td1("ColSpan") = "No"
            dt2_columndetails.Rows.Add(td1)

            Dim dt2_ColumnWidths() As Single = {90, 10}

            Dim dt3_ColumnWidths() As Single = {30, 50, 20}

            PDFReportClass.GenerateReport(mt, "Fee Receipt", dt3_ColumnWidths, dt1_ColumnWidths, dt1_columndetails, dt2_ColumnWidths, dt2_columndetails, "HL")

        End If

    End Sub
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub
End Class
