''' <summary>
''' Creates extra-fee instalment records for the students ticked in a grid. Load fills the class,
''' section and year lists and presets the year, Show binds the matching students to the grid, and
''' Save turns each ticked row into one record per instalment. Save then hands the whole list to
''' Extra_FeeClass.Insert_ExtraFeeDetails. Save expects grid column 0 to hold the tick and column 1
''' the admission number.
''' </summary>
Public Class frmFeeExtraEntry
    ''' <summary>
    ''' Holds the table ShowStudents last bound to the grid.
    ''' </summary>
    Dim myStudents As DataTable
    Dim myAmount As Double
    Private Sub frmFeeExtraEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Items_Add_Query("select cls from cls", ClassComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        Items_Add_Query("select SEC from SEC", SectionComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        Items_Add_Query("select ACADEMIC from ACADEMIC", AcademicYearComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        ' Presets the year from the acadamicyear value held outside this form.
        AcademicYearComboBox.Text = acadamicyear
    End Sub
#Region " Procedure for Show students "
    Private Sub ShowStudents()
        ' Without both a class and a section the grid is left unchanged and no message is shown.
        If ClassComboBox.SelectedIndex < 0 Then Exit Sub
        If SectionComboBox.SelectedIndex < 0 Then Exit Sub
        myStudents = Extra_FeeClass.GetStudents(ClassComboBox.Text, SectionComboBox.Text, AcademicYearComboBox.Text)
        ' The grid keeps its designer columns, and Save reads cells by position, so their order
        ' matters.
        StudentsDataGridView.AutoGenerateColumns = False
        StudentsDataGridView.DataSource = myStudents
        FillReadOnlyColumnColor(StudentsDataGridView)
    End Sub
#End Region

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        ShowStudents()
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        If Not IsNumeric(InstAmountTextBox.Text) Then
            MessageBox.Show("Installment Amount is required")
            Return
        End If
        ' Only emptiness is checked here; Val turns text such as "abc" into 0, so the loop below
        ' then adds no records.
        If NoofInstTextBox.Text = String.Empty Then
            MessageBox.Show("No of Installments is required")
            Return
        End If
        If ClassComboBox.SelectedIndex = -1 Then
            MessageBox.Show("Class is required")
            Return
        End If
        If SectionComboBox.SelectedIndex = -1 Then
            MessageBox.Show("Section is required")
            Return
        End If
        Dim myFeesList As New List(Of Extra_FeeClass_Properties)
        myAmount = InstAmountTextBox.Text
        For Each aRow As DataGridViewRow In StudentsDataGridView.Rows
            ' Unticked rows add nothing to the list.
            If aRow.Cells(0).Value = True Then
                Dim myDate As Date
                For i As Integer = 1 To Val(NoofInstTextBox.Text)
                    If i = 1 Then
                        ' The first instalment falls on the picked date, with the time removed.
                        myDate = FirstInstDatePicker.Value.Date
                    Else
                        ' Instalment i falls (i - 1) * 12 / count whole months after the first, so
                        ' they spread over the year: 4 give months 0, 3, 6, 9 and 5 give 0, 2, 4, 7, 9.
                        myDate = FirstInstDatePicker.Value.Date.AddMonths(Fix((i - 1) * 12 / Val(NoofInstTextBox.Text)))
                    End If

                    ' Each instalment carries the full entered amount; it is not divided by the
                    ' count.
                    Dim myFees As New Extra_FeeClass_Properties
                    myFees.adminNo = aRow.Cells(1).Value
                    myFees.academicYear = AcademicYearComboBox.Text
                    myFees.particulars = "Extra Fees"
                    myFees.status = "Running"
                    myFees.dueDate = myDate
                    myFees.amount = myAmount
                    myFeesList.Add(myFees)
                Next
            End If
        Next
        ' All records go in one call, and the grid is cleared only when the call returns a
        ' positive count, so the ticks stay for another try otherwise.
        If Extra_FeeClass.Insert_ExtraFeeDetails(myFeesList) > 0 Then
            StudentsDataGridView.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Ticks or unticks every row now in the grid and relabels the box.
    ''' </summary>
    Private Sub AllCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllCheckBox.CheckedChanged
        If AllCheckBox.Checked Then
            AllCheckBox.Text = "Uncheck All"
            For Each aRow As DataGridViewRow In StudentsDataGridView.Rows
                aRow.Cells(0).Value = True
            Next
        Else
            AllCheckBox.Text = "Check All"
            For Each aRow As DataGridViewRow In StudentsDataGridView.Rows
                aRow.Cells(0).Value = False
            Next
        End If
    End Sub
End Class
