''' <summary>
''' Assigns a transport route and point to checked students of one class and section, creating one
''' fee record per student for each month from a chosen starting month to the end of the month list.
''' The Load handler fills the lookup combos, and committing a route loads that route's points. Show
''' fills the grid. Save checks every selection, looks up the point's amount, builds the records
''' from the checked grid rows and inserts them in one call. The grid's first column is the check
''' box, which the Check All box sets for every row, and its second column holds the admin number.
''' </summary>
Public Class frmFeeTransportEntry

    Dim myStudents As DataTable
    Dim myAmount As Double
    Private Sub frmFeeTransportEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Items_Add_Query("select cls from cls", ClassComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        Items_Add_Query("select SEC from SEC", SectionComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        Items_Add_Query("select ACADEMIC from ACADEMIC", AcademicYearComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        AcademicYearComboBox.Text = acadamicyear
        RouteComboBox.DataSource = RouteMasterClass.GetRouteList
        RouteComboBox.DisplayMember = "routeName"
        RouteComboBox.ValueMember = "ID"
        ' Leaves no route selected, so Save's route check fails until the user picks one.
        RouteComboBox.SelectedIndex = -1

        MonthComboBox.Items.Clear()
        ' The month list is built once, from acadamicyear, and is not rebuilt if another year is
        ' chosen in the year combo.
        MonthComboBox.Items.AddRange(Transport_SettingsClass.GetMonthsByAcademicYears(acadamicyear))

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user's pick, not when Load sets the DataSource, so
    ''' points are loaded for a real choice only.
    ''' </summary>
    Private Sub RouteComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles RouteComboBox.SelectionChangeCommitted
        PointComboBox.DataSource = PointMasterClass.GetPointsList(Convert.ToInt32(RouteComboBox.SelectedValue))
        PointComboBox.DisplayMember = "pointName"
        PointComboBox.ValueMember = "ID"
    End Sub

    Private Sub ShowStudents()
        ' Does nothing, with no message, when class or section is unselected; the academic year is
        ' not checked here.
        If ClassComboBox.SelectedIndex < 0 Then Exit Sub
        If SectionComboBox.SelectedIndex < 0 Then Exit Sub
        myStudents = Transport_FeeClass.GetStudents(ClassComboBox.Text, SectionComboBox.Text, AcademicYearComboBox.Text)
        ' The designer's columns are kept, so Save can read the check box from cell 0 and the
        ' admin number from cell 1.
        StudentsDataGridView.AutoGenerateColumns = False
        StudentsDataGridView.DataSource = myStudents
        FillReadOnlyColumnColor(StudentsDataGridView)

    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        ShowStudents()

    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        If RouteComboBox.SelectedIndex = -1 Then
            MessageBox.Show("Route is required")
            Exit Sub
        End If
        If PointComboBox.SelectedIndex = -1 Then
            MessageBox.Show("Point is required")
            Exit Sub
        End If
        If MonthComboBox.SelectedIndex = -1 Then
            MessageBox.Show("Starting Month is required")
            Exit Sub
        End If
        If ClassComboBox.SelectedIndex = -1 Then
            MessageBox.Show("Class is required")
            Exit Sub
        End If

        If SectionComboBox.SelectedIndex = -1 Then
            MessageBox.Show("Section is required")
            Exit Sub
        End If

        Dim li As List(Of Transport_FeeClass_Properties)
        li = New List(Of Transport_FeeClass_Properties)
        Dim tp As Transport_FeeClass_Properties

        ' Read once, so every record built below carries the same amount.
        myAmount = PointMasterClass.GetPointAmountById(CInt(PointComboBox.SelectedValue))

        For Each r As DataGridViewRow In StudentsDataGridView.Rows
            If r.Cells(0).Value = True Then

                ' With 12 months listed and the fourth chosen (index 3), i runs from 3 to 11,
                ' giving 9 records per checked student, or 18 for two students.
                For i As Integer = MonthComboBox.SelectedIndex To MonthComboBox.Items.Count - 1

                    tp = New Transport_FeeClass_Properties
                    tp.adminNo = CType(r.Cells(1).Value, Integer)
                    tp.academicYear = AcademicYearComboBox.Text
                    tp.route = CType(RouteComboBox.SelectedValue, Integer)
                    tp.point = CType(PointComboBox.SelectedValue, Integer)
                    tp.status = "Running"
                    tp.tMonth = MonthComboBox.Items(i).ToString
                    tp.amount = myAmount
                    li.Add(tp)
                Next
            End If
        Next

        ' The grid is cleared only when the insert reports more than zero rows; otherwise the rows
        ' and checks stay as they were.
        If Transport_FeeClass.Insert_TransportDetails(li) > 0 Then

            StudentsDataGridView.DataSource = Nothing
        End If
    End Sub

    Private Sub AllCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllCheckBox.CheckedChanged
        ' Only rows already loaded into the grid are changed, and the caption switches to offer
        ' the opposite action.
        If AllCheckBox.Checked Then
            AllCheckBox.Text = "Uncheck All"
            For Each r As DataGridViewRow In StudentsDataGridView.Rows
                r.Cells(0).Value = True
            Next
        Else
            AllCheckBox.Text = "Check All"
            For Each r As DataGridViewRow In StudentsDataGridView.Rows
                r.Cells(0).Value = False
            Next
        End If
    End Sub
End Class
