' Lets the user pick a class, section, academic year and month, then lists the students returned
' for that month in a grid. Loading fills the pickers and, through the year handler, the month
' list; Show turns the chosen month into a calendar date range.
Imports STUDENTMANAGEMENTSYSTEM.Transport_SettingsClass

Public Class frmFeeExtraView
    Dim myStudents As DataTable

    Private Sub frmFeeExtraView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Items_Add_Query("select cls from cls", ClassComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        Items_Add_Query("select SEC from SEC", SectionComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        Items_Add_Query("select ACADEMIC from ACADEMIC", AcademicYearComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        AcademicYearComboBox.Text = acadamicyear
        ' Called directly because setting Text in code does not raise SelectionChangeCommitted, so
        ' the month list would otherwise stay empty.
        AcademicYearComboBox_SelectionChangeCommitted(Nothing, Nothing)

    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        ' The months run from the academic year's start month, so a month before it falls in the
        ' next calendar year (June 2026 ... May 2027).
        myCmd = New OleDb.OleDbCommand("Select STDATE from ACADEMIC Where ACADEMIC=?", myCon)
        myCmd.Parameters.AddWithValue("@ACADEMIC", AcademicYearComboBox.Text)
        ' With no matching row, ExecuteScalar returns Nothing, which converts to Date.MinValue.
        Dim dtYearStart As Date = Convert.ToDateTime(myCmd.ExecuteScalar)
        Dim dtStartDate As Date = DateSerial(dtYearStart.Year + If(CommonClass.GetMonthNo(MonthComboBox.Text) < dtYearStart.Month, 1, 0), CommonClass.GetMonthNo(MonthComboBox.Text), 1)
        ' Last day of the month, e.g. 2027-02-01 plus one month minus one day gives 2027-02-28.
        Dim dtEndDate As Date = dtStartDate.AddMonths(1).AddDays(-1)
        myStudents = Extra_FeeClass.GetStudentsByMonth(ClassComboBox.Text, SectionComboBox.Text, AcademicYearComboBox.Text, dtStartDate, dtEndDate)

        ' Only the designer-defined columns show, bound to their fields.
        StudentsDataGridView.AutoGenerateColumns = False
        StudentsDataGridView.DataSource = myStudents
        FillReportColumnColor(StudentsDataGridView)
    End Sub

    Private Sub AcademicYearComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcademicYearComboBox.SelectionChangeCommitted
        MonthComboBox.Items.Clear()
        MonthComboBox.Items.AddRange(GetMonthsByAcademicYears(AcademicYearComboBox.Text))
    End Sub
End Class
