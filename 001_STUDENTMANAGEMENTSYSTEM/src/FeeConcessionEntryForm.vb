' Loads a student's fee summary for the current academic year into a grid, and from there prints
' the student's paid list, opens a concession-entry dialog, or shows the detail table behind a
' summary row. A student is chosen either through a picker dialog or by typing an admission
' number. Both paths fill the shared name, class and medium fields and the text box's Tag, then
' call ShowButton_Click to load the data. The Tag holds the numeric admission id and serves as the
' flag that a resolved student is selected. myFeeDetails keeps the last dataset loaded, which the
' drill-down and concession checks read.
Imports System.Windows.Forms

Public Class FeeConcessionEntryForm
    ''' <summary>
    ''' Set by ShowButton_Click with the tables the grid-click handler reads (Summary, Fees,
    ''' FeeTransactions, Concessions); PrintButton_Click temporarily replaces it with the paid-list
    ''' dataset.
    ''' </summary>
    Private myFeeDetails As DataSet
    Private StudentName As String
    Private mClass, Medium As String

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        ' Tag is checked rather than Text because Tag is set only once the picker or the lookup
        ' has resolved a student.
        If AdminNoTextBox.Tag Is Nothing Then
            MessageBox.Show("Admin No is required", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Class and medium come from the last student selection, not from any control on this
        ' form.
        myFeeDetails = Fee_TransactionClass.GetStudentFees(CInt(AdminNoTextBox.Tag), _
              AcademicYearComboBox.Text, mClass, Medium)
        DataGridView1.DataSource = myFeeDetails
        DataGridView1.DataMember = "Summary"
        FillReportColumnColor(DataGridView1)
        FillTotalsRowColor(DataGridView1)

    End Sub

    Private Sub FeeConcessionEntryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Only the single current academic year is offered as a choice.
        AcademicYearComboBox.Items.Add(Mod_Main.acadamicyear)
        AcademicYearComboBox.Text = Mod_Main.acadamicyear
    End Sub

    Private Sub DELETEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DELETEToolStripMenuItem.Click

    End Sub

    Private Sub PickButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PickButton.Click

        Dim p As New PickStudentsForm
        p.StudentsSelected = New ListViewItem
        If p.ShowDialog = Windows.Forms.DialogResult.OK Then
            AdminNoTextBox.Text = p.StudentsSelected.Text
            ' Fixed sub-item positions of the picker row: 1 is the name, 2 the numeric id kept in
            ' Tag, 4 the class and 7 the medium, while Text is the admission number shown to the
            ' user.
            StudentName = p.StudentsSelected.SubItems(1).Text
            AdminNoTextBox.Tag = p.StudentsSelected.SubItems(2).Text
            mClass = p.StudentsSelected.SubItems(4).Text
            Medium = p.StudentsSelected.SubItems(7).Text
            ShowButton_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub AdminNoTextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdminNoTextBox.Leave
        If AdminNoTextBox.Text = String.Empty Then
            Return
        End If

        ' On a failed lookup the Tag is cleared below, so Show and Add Concession refuse to run
        ' until a valid number is entered.
        Dim studentRecord As StudentAdminClass_Properties = StudentAdminClass.GetStudentNormalByAdmNo(AdminNoTextBox.Text)

        If studentRecord IsNot Nothing Then
            Me.AdminNoTextBox.Tag = studentRecord.admin_no
            StudentName = studentRecord.first_name
            mClass = studentRecord.yea
            Medium = studentRecord.medium

            ShowButton_Click(Nothing, Nothing)
        Else
            AdminNoTextBox.Tag = Nothing
            MessageBox.Show("Invalid Admission No", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click

        ' Replaces the summary dataset with the paid list; the reload at the end of this handler
        ' puts the summary back.
        myFeeDetails = Fee_TransactionClass.GetPaidListByStudent(CInt(AdminNoTextBox.Tag), AcademicYearComboBox.Text)

        If myFeeDetails.Tables("FeeTransactions") IsNot Nothing Then

            ' The array is sized from the column count before the three removals, and only the
            ' first three widths are set for the remaining columns.
            Dim colSizes(myFeeDetails.Tables("FeeTransactions").Columns.Count - 1) As Integer
            myFeeDetails.Tables("FeeTransactions").Columns.Remove("Id")
            myFeeDetails.Tables("FeeTransactions").Columns.Remove("Details")
            myFeeDetails.Tables("FeeTransactions").Columns.Remove("Fine")
            colSizes(0) = 15
            colSizes(1) = 12
            colSizes(2) = 10

            ' Deletes the row whose ReceiptNo is 'Totals:', and indexing (0) requires that row to
            ' be present.
            myFeeDetails.Tables("FeeTransactions").Select("ReceiptNo='Totals:'")(0).Delete()

            DataTablePrint.Col_Total(2)

            Dim SubTitles As String() = New String() {"Student: " & StudentName & " - " & AdminNoTextBox.Text}

            DataTablePrint.FilePrint(myFeeDetails.Tables("FeeTransactions"), SchoolInfo.SchoolName, colSizes, _
            DataTablePrint.Align.Left, "Student Fee Paid List", SubTitles, 60, 2, 2, 1, 1, "-"c, False, "")

            ' Report.txt, written just above, is sent to the laser or the other printer depending
            ' on LaserPrint.
            If LaserPrint Then
                Mod_Main.PrintComLaser("Report.txt")
            Else
                Mod_Main.PrintCom("Report.txt")
            End If

            ShowButton_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub PRINTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PRINTToolStripMenuItem.Click

    End Sub

    Private Sub AddConcessionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddConcessionButton.Click
        If AdminNoTextBox.Text = String.Empty Then
            MessageBox.Show("Admin No is required", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If AdminNoTextBox.Tag Is Nothing Then
            MessageBox.Show("Admin No is required", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' Table count is nonzero only after a fee load has run.
        If myFeeDetails.Tables.Count = 0 Then
            MessageBox.Show("Fee Details not selected", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim t As New ConcessionAddForm
        ' The dialog receives both the numeric id from Tag and the admission number as displayed.
        t.AdminNo = CInt(AdminNoTextBox.Tag)
        t.AdminNo1 = AdminNoTextBox.Text
        t.ShowDialog()

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.ColumnIndex = Details1.Index Then
            Dim ConcessionDetails As New FeeConcessionDetailsForm

            ' The Particulars text picks the table: "Total Fees" gives Fees, "Paid Fees" gives
            ' FeeTransactions, and any other row gives Concessions. Each table is copied, so the
            ' details form never edits the cached dataset.
            If DataGridView1.CurrentRow.Cells(Particulars.Index).Value = "Total Fees" Then
                ConcessionDetails.TableType = "Fees"
                ConcessionDetails.TableData = myFeeDetails.Tables("Fees").Copy

            ElseIf DataGridView1.CurrentRow.Cells(Particulars.Index).Value = "Paid Fees" Then
                ConcessionDetails.TableType = "Paid"
                ConcessionDetails.TableData = myFeeDetails.Tables("FeeTransactions").Copy

            Else
                ConcessionDetails.TableType = "Concession"
                ConcessionDetails.TableData = myFeeDetails.Tables("Concessions").Copy
            End If

            ConcessionDetails.ShowDialog()

        End If
    End Sub
End Class
