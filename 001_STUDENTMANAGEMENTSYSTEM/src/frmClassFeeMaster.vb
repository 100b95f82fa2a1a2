''' <summary>
''' Defines a fee head's installment schedule and its split across accounts for one class and medium
''' in the current academic year, saves it, and can copy the same schedule to other classes ticked
''' in a list. ViewFeeTypeData is the central reload: load, every save or delete and each combo
''' selection change call it to show stored installments, bind the account table and decide whether
''' Save and Delete are allowed. When nothing is stored, FillInstallments builds an unsaved preview
''' from the text boxes and date picker. The TextChanged handlers repeat that preview only while
''' InstallmentsSaved is false. FillGrid must create myAccounts before ViewFeeTypeData first runs,
''' because the reload reads and binds that table.
''' </summary>
Public Class frmClassFeeMaster
    ''' <summary>
    ''' Account split rows with accountId, fee and ID columns, bound to AccountsDataGridView and
    ''' read by Save; FillGrid replaces it with a new empty table.
    ''' </summary>
    Private myAccounts As DataTable
    ''' <summary>
    ''' True while the current selection has stored installments, which stops the text and date
    ''' handlers from overwriting the grid with a preview.
    ''' </summary>
    Dim InstallmentsSaved As Boolean = False
    ''' <summary>
    ''' Set by the caller before showing the form; Load preselects it, and when it is not empty a
    ''' successful save closes the form with OK.
    ''' </summary>
    Public myClassName As String
    Public myFeeId As Integer
    ''' <summary>
    ''' Reloads everything for the chosen class, fee head and medium: stored installments, the
    ''' account split, the list of classes available for copying, and the Save/Delete state.
    ''' </summary>
    Private Sub ViewFeeTypeData()
        MessageLabel.Text = ""
        SaveButton.Text = "Save"

        ' An incomplete selection exits here, so the message and button caption are reset but the
        ' grids keep their previous contents.
        If ClassComboBox.Text = "" Then Exit Sub
        If FeeNameComboBox.SelectedIndex = -1 Then Exit Sub
        If MediumComboBox.Text = "" Then Exit Sub

        Dim etd As New FeeParticularsClass_Properties
        ' Every lookup, save and delete in this form uses the fixed group "No"; GroupComboBox is
        ' hidden at load.
        etd.grp = "No"
        etd.classfor = ClassComboBox.Text
        etd.medium = MediumComboBox.Text
        etd.academicyear = acadamicyear
        etd.feeId = FeeNameComboBox.SelectedValue

        Dim l As List(Of FeeParticularsClass_Properties) = FeeParticularsClass.GetInstallmentsByFeeType(etd, myAccounts)
        If l.Count > 0 Then
            ' The first stored installment stands for all of them, so three stored rows of 500
            ' show a count of 3, an amount of 500 and the first due date.
            NoofInstTextBox.Text = l.Count()
            InstAmountTextBox.Text = l(0).amt
            FirstInstDatePicker.Value = l(0).duedt
            ' These text and date changes fire their handlers while the flag still holds its old
            ' value, so a preview may be built first; binding l below replaces it.
            InstallmentsSaved = True
        Else
            InstallmentsSaved = False
        End If
        InstsDataGridView.AutoGenerateColumns = False
        InstsDataGridView.DataSource = l
        FillReadOnlyColumnColor(InstsDataGridView)

        AccountsDataGridView.DataSource = myAccounts
        ' An empty table gets one row whose account is the fee head's own SHNo and whose fee is
        ' left null, so a save without a fee entered stops with "Fee is required."
        If myAccounts.Rows.Count = 0 Then
            Dim r As DataRow
            Dim feeHead As FeeMasterClass_Properties
            r = myAccounts.NewRow()
            feeHead = FeeNameComboBox.SelectedItem
            If Not feeHead Is Nothing Then
                r("accountId") = feeHead.SHNo
            End If
            myAccounts.Rows.Add(r)
        End If

        Dim IDs As String = ""
        Dim amt As Double = 0
        For Each it As FeeParticularsClass_Properties In l
            ' Builds a list such as "12, 13, 14, "; the trailing comma and space are trimmed
            ' below, and the loop also sums the stored amounts for the total.
            IDs = IDs & it.ID.ToString & ", "
            amt = amt + it.amt
        Next
        TotalFeesTextBox.Text = amt
        ' With nothing stored, the grid and the total show a preview built from the current
        ' inputs.
        If l.Count = 0 Then FillInstallments()
        If IDs.Length > 0 Then
            IDs = IDs.Substring(0, IDs.Length - 2)
        End If
        Dim n As Boolean = False
        ' With no stored rows there is nothing to check; otherwise a True result from
        ' CheckIdExistsInFeeTrans disables both Save and Delete.
        If IDs.Length = 0 Then
            n = False
        Else
            n = FeeParticularsClass.CheckIdExistsInFeeTrans(IDs)
        End If
        ' Offers for copying only classes with no entry yet for this medium and fee head; single
        ' quotes in the medium are doubled for the SQL literal.
        Items_Add_Query("select cls from cls Where cls not in (select classfor from Adm_classfeemaster Where medium='" & MediumComboBox.Text.Replace("'", "''") & "' and feeId=" & FeeNameComboBox.SelectedValue & ")", ClassesCheckedListBox, 0, ControlNameAddEnum.CheckedListBox, 1)
        ' The current class is taken out of the list so Save does not store it a second time as a
        ' copy.
        ClassesCheckedListBox.Items.Remove(ClassComboBox.Text)
        If Not n Then
            SaveButton.Enabled = True
            DeleteButton.Enabled = True
            If l.Count > 0 Then
                ' The caption reads Modify when stored installments are shown and Save otherwise.
                SaveButton.Text = "Modify"
            Else
                SaveButton.Text = "Save"
            End If
        Else
            SaveButton.Enabled = False
            DeleteButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Validates the inputs, builds the installment and account lists for the selected class and
    ''' inserts them; only if that insert returns a positive count does it repeat the same schedule
    ''' for each ticked class and then reload.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim d As DateTime
        If ClassComboBox.Text = "" Then
            MessageLabel.Text = "Class is required."
            Exit Sub
        End If
        If FeeNameComboBox.SelectedIndex = -1 Then
            MessageLabel.Text = "Fee Head is required."
            Exit Sub
        End If
        If MediumComboBox.Text = "" Then
            MessageLabel.Text = "Medium is required."
            Exit Sub
        End If
        If InstAmountTextBox.Text = "" Then
            MessageLabel.Text = "Inst Amount is required."
            Exit Sub
        End If
        If NoofInstTextBox.Text = "" Then
            MessageLabel.Text = "No of Installments required."
            Exit Sub
        End If
        Dim l As New List(Of FeeParticularsClass_Properties)
        Dim l1 As New List(Of FeeParticularsAccountsClass_Properties)
        ' Val returns 0 for non-numeric text, so a count such as "abc" runs no iterations and the
        ' installment list stays empty.
        For inst As Integer = 1 To Val(NoofInstTextBox.Text)
            If inst = 1 Then
                d = FirstInstDatePicker.Value.Date
            Else
                ' Installment n falls (n - 1) * 12 / count whole months after the first, so they
                ' spread over the year: 4 fall 3 months apart, and 5 fall at months 0, 2, 4, 7, 9.
                d = FirstInstDatePicker.Value.Date.AddMonths(Fix((inst - 1) * 12 / Val(NoofInstTextBox.Text)))
            End If
            Dim toadd As New FeeParticularsClass_Properties
            toadd.instno = inst
            toadd.duedt = d
            ' Each installment carries the full amount from the text box; the amount is not
            ' divided by the count.
            toadd.amt = Val(InstAmountTextBox.Text)
            toadd.grp = "No"
            toadd.classfor = ClassComboBox.Text
            toadd.feeId = FeeNameComboBox.SelectedValue
            toadd.medium = MediumComboBox.Text
            toadd.academicyear = acadamicyear
            l.Add(toadd)
        Next
        ' Rows without an account are skipped. A row with an account but a null fee aborts the
        ' whole save before any insert, and nothing built so far is stored.
        For Each r As DataRow In myAccounts.Rows
            If Not IsDBNull(r("accountId")) Then
                If IsDBNull(r("fee")) Then
                    MessageLabel.Text = "Fee is required."
                    Exit Sub
                End If
                Dim fa As New FeeParticularsAccountsClass_Properties
                fa.grp = "No"
                fa.classfor = ClassComboBox.Text
                fa.feeid = FeeNameComboBox.SelectedValue
                fa.medium = MediumComboBox.Text
                fa.academicyear = acadamicyear
                fa.accountId = Convert.ToInt32(r("accountId"))
                fa.fee = Convert.ToDouble(r("fee"))
                l1.Add(fa)
            End If
        Next
        If FeeParticularsClass.Insert(l, l1) > 0 Then
            ' Runs only after the first insert succeeded.
            For Each it As String In ClassesCheckedListBox.CheckedItems
                ' Each class is stored with its own lists only.
                l = New List(Of FeeParticularsClass_Properties)
                l1 = New List(Of FeeParticularsAccountsClass_Properties)
                For inst As Integer = 1 To Val(NoofInstTextBox.Text)
                    If inst = 1 Then
                        d = FirstInstDatePicker.Value.Date
                    Else
                        d = FirstInstDatePicker.Value.Date.AddMonths(Fix((inst - 1) * 12 / Val(NoofInstTextBox.Text)))
                    End If
                    Dim toadd As New FeeParticularsClass_Properties
                    toadd.instno = inst
                    toadd.duedt = d
                    toadd.amt = Val(InstAmountTextBox.Text)
                    toadd.grp = "No"
                    toadd.classfor = it
                    toadd.feeId = FeeNameComboBox.SelectedValue
                    toadd.medium = MediumComboBox.Text
                    toadd.academicyear = acadamicyear
                    l.Add(toadd)
                Next
                ' Null fees on these same rows were already rejected in the first pass, so the
                ' check is not repeated here.
                For Each r As DataRow In myAccounts.Rows
                    If Not IsDBNull(r("accountId")) Then
                        Dim fa As New FeeParticularsAccountsClass_Properties
                        fa.grp = "No"
                        fa.classfor = it
                        fa.feeid = FeeNameComboBox.SelectedValue
                        fa.medium = MediumComboBox.Text
                        fa.academicyear = acadamicyear
                        fa.accountId = Convert.ToInt32(r("accountId"))
                        fa.fee = Convert.ToDouble(r("fee"))
                        l1.Add(fa)
                    End If
                Next
                FeeParticularsClass.Insert(l, l1)
            Next
            FeeNameComboBox.Focus()
            ' The reload refreshes the grids, the Save/Delete state and the list of classes
            ' offered for copying.
            ViewFeeTypeData()
            ' Set after the reload, which clears the message.
            MessageLabel.Text = "Fee Details Saved"
            ' Opened for a specific class, the form closes with OK as soon as the save succeeds.
            If Not myClassName = "" Then
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
        ' Runs on every path past validation, including after a reload that set the caption to
        ' Modify and when Insert returns zero.
        SaveButton.Text = "Save"
    End Sub

    ''' <summary>
    ''' Loads the account choices from SubHeadsClass for overhead 37 and fills the group, medium,
    ''' class and fee-name lists. FillGrid must run before the preselection and reload. Then the
    ''' cursor goes to the second column of the first account row.
    ''' </summary>
    Private Sub frmClassFeeMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim s As List(Of SubHeads_Properties) = SubHeadsClass.GetSubHeadsListByOverHead(37)
        Me.AccountNameComboBox.DataSource = s
        Me.AccountNameComboBox.DisplayMember = "SHName"
        Me.AccountNameComboBox.ValueMember = "SHNo"
        Items_Add_Query("select grp from grp", GroupComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        GroupComboBox.Visible = False
        Items_Add_Query("select medium from medium", MediumComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        Items_Add_Query("select cls from cls", ClassComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        ComboBoxClass.FeeNames(FeeNameComboBox)
        FillGrid()
        ClassComboBox.Text = myClassName
        FeeNameComboBox.SelectedValue = myFeeId
        ViewFeeTypeData()
        ' Rows(0) exists here only when the reload above added or bound an account row.
        If AccountsDataGridView.ColumnCount > 0 Then
            AccountsDataGridView.Columns(0).Selected = False
            AccountsDataGridView.Columns(1).Selected = True
            AccountsDataGridView.CurrentCell = AccountsDataGridView.Rows(0).Cells(1)
        End If
        AccountsDataGridView.Focus()
    End Sub

    ''' <summary>
    ''' Creates a new, empty account table and binds it; manual columns are used, so the grid's own
    ''' column definitions must map to these names.
    ''' </summary>
    Private Sub FillGrid()
        myAccounts = New DataTable
        myAccounts.Columns.Add("accountId", GetType(Integer))
        myAccounts.Columns.Add("fee", GetType(Double))
        myAccounts.Columns.Add("ID", GetType(Integer))
        AccountsDataGridView.AutoGenerateColumns = False
        AccountsDataGridView.DataSource = myAccounts
    End Sub

    ''' <summary>
    ''' Deletes every installment of the current selection; a zero return from DeleteByFeeType is
    ''' shown as existing transaction data.
    ''' </summary>
    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If MessageBox.Show("Are you sure you want to delete?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            Dim etd As New FeeParticularsClass_Properties
            etd.grp = "No"
            etd.classfor = ClassComboBox.Text
            etd.medium = MediumComboBox.Text
            etd.academicyear = acadamicyear
            etd.feeId = FeeNameComboBox.SelectedValue

            If FeeParticularsClass.DeleteByFeeType(etd) > 0 Then
                ViewFeeTypeData()
                ' Replaces the table the reload just bound with an empty one, so the accounts grid
                ' is cleared after a delete.
                FillGrid()
                MessageLabel.Text = "data deleted"
            Else
                MessageLabel.Text = "Transaction data exists"
            End If
        End If
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes only the installment in the current grid row, identified by its number and its myId
    ''' value.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        If MessageBox.Show("Are you sure you want to delete", "Confirmation!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            Dim etd As New FeeParticularsClass_Properties
            etd.grp = "No"
            etd.classfor = ClassComboBox.Text
            etd.medium = MediumComboBox.Text
            etd.academicyear = acadamicyear
            etd.feeId = FeeNameComboBox.SelectedValue
            etd.instno = InstsDataGridView.CurrentRow.Cells("InstNo").Value
            etd.ID = InstsDataGridView.CurrentRow.Cells("myId").Value
            If FeeParticularsClass.DeleteByInstallment(etd) > 0 Then
                ViewFeeTypeData()
            Else
                MessageBox.Show("Transaction data exists", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub MediumComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MediumComboBox.SelectionChangeCommitted
        ViewFeeTypeData()
    End Sub

    Private Sub GroupComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupComboBox.SelectionChangeCommitted
        ViewFeeTypeData()
    End Sub

    Private Sub ClassComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassComboBox.SelectionChangeCommitted
        ViewFeeTypeData()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached with AddHandler.
    ''' </summary>
    Private Sub AcademicYearComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ViewFeeTypeData()
    End Sub

    Private Sub FeeNameComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeeNameComboBox.SelectionChangeCommitted
        ViewFeeTypeData()
    End Sub

    ''' <summary>
    ''' The grid removes the row only when the database delete returns a positive count; a refusal
    ''' or a failed delete cancels the removal. Only the installment number is passed here, not the
    ''' row ID.
    ''' </summary>
    Private Sub InstsDataGridView_UserDeletingRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles InstsDataGridView.UserDeletingRow
        If MessageBox.Show("Are you sure you want to delete", "Confirmation!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            Dim etd As New FeeParticularsClass_Properties
            etd.grp = "No"
            etd.classfor = ClassComboBox.Text
            etd.medium = MediumComboBox.Text
            etd.academicyear = acadamicyear
            etd.feeId = FeeNameComboBox.SelectedValue
            etd.instno = InstsDataGridView.CurrentRow.Cells("InstNo").Value
            If FeeParticularsClass.DeleteByInstallment(etd) > 0 Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The per-installment amount becomes the sum of all account fees, so fees of 500 and 300 give
    ''' 800. Setting the text box then refreshes the preview when nothing is stored.
    ''' </summary>
    Private Sub AccountsDataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AccountsDataGridView.CellEndEdit
        Dim instAmount As Double = 0
        For Each r As DataGridViewRow In AccountsDataGridView.Rows
            If Not IsDBNull(r.Cells("fee").Value) Then
                instAmount = instAmount + Convert.ToDouble(r.Cells("fee").Value)
            End If
        Next
        InstAmountTextBox.Text = instAmount
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the selected installment's ID, number and due date, with
    ''' Concession off, and reloads only if the dialog returns OK.
    ''' </summary>
    Private Sub ModifyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModifyToolStripMenuItem.Click
        Dim modifyForm As New ClassFeeInstModifyForm
        modifyForm.Id = InstsDataGridView.CurrentRow.Cells("myId").Value
        modifyForm.InstNo = InstsDataGridView.CurrentRow.Cells("InstNo").Value
        modifyForm.tDate = InstsDataGridView.CurrentRow.Cells("DueDate").Value
        modifyForm.Concession = False
        If modifyForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ViewFeeTypeData()
        End If
    End Sub

    ''' <summary>
    ''' Builds an unsaved preview with the same due-date rule as Save. Each row carries the full
    ''' amount, so 800 over 4 installments gives a total of 3200. A non-numeric count gives an empty
    ''' table and a total of 0.
    ''' </summary>
    Private Sub FillInstallments()
        If InstAmountTextBox.Text = String.Empty Then Exit Sub
        If NoofInstTextBox.Text = String.Empty Then Exit Sub
        Dim d As DateTime
        Dim tDatatable As New DataTable
        tDatatable.Columns.Add("instno", GetType(Integer))
        tDatatable.Columns.Add("duedt", GetType(DateTime))
        tDatatable.Columns.Add("amt", GetType(Double))

        Dim trl As DataRow
        Dim TotalAmount As Double
        For inst As Integer = 1 To Val(NoofInstTextBox.Text)
            If inst = 1 Then
                d = FirstInstDatePicker.Value.Date
            Else
                d = FirstInstDatePicker.Value.Date.AddMonths(Fix((inst - 1) * 12 / Val(NoofInstTextBox.Text)))
            End If
            trl = tDatatable.NewRow
            trl("instno") = inst
            trl("duedt") = d
            trl("amt") = Val(InstAmountTextBox.Text)
            tDatatable.Rows.Add(trl)
            TotalAmount += Val(InstAmountTextBox.Text)
        Next
        TotalFeesTextBox.Text = TotalAmount
        InstsDataGridView.DataSource = tDatatable
        FillReadOnlyColumnColor(InstsDataGridView)
    End Sub

    Private Sub NoofInstTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoofInstTextBox.TextChanged
        ' While stored installments are shown, editing the count, amount or date changes only the
        ' inputs and leaves the grid and total unchanged.
        If InstallmentsSaved Then Exit Sub
        FillInstallments()
    End Sub
    Private Sub InstAmountTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstAmountTextBox.TextChanged
        If InstallmentsSaved Then Exit Sub
        FillInstallments()
    End Sub
    Private Sub FirstInstDatePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstInstDatePicker.ValueChanged
        If InstallmentsSaved Then Exit Sub
        FillInstallments()
    End Sub

    Private Sub InstsDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles InstsDataGridView.CellContentClick

    End Sub
End Class
