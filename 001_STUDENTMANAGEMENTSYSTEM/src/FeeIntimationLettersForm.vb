''' <summary>
''' Windows form that collects checked classes, checked sections and a month range, loads the fee
''' dues for them, and passes the resulting table to PDF, Word, SMS or email output. On load, it
''' fills the class and section lists from grouped class-section values and sets the start month
''' from the academic year's start date. Each output button calls FillData first, which replaces the
''' shared myFeeData table, so every output uses the selection current at the moment of the click.
''' </summary>
Public Class FeeIntimationLettersForm
    ''' <summary>
    ''' Replaced on each FillData call, so columns removed by ShowButton do not carry over to later
    ''' outputs.
    ''' </summary>
    Dim myFeeData As DataTable

    Private Sub FeeIntimationLettersForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mydata As DataTable
        mydata = ClsClass.GroupClassSections
        For Each row As DataRow In mydata.Rows
            ' Each Class value holds the class and section joined by the first "-". A value with
            ' no "-" makes Substring throw. A class is listed once, whatever its sections.
            Dim cls As String = row.Item("Class").ToString.Substring(0, row.Item("Class").ToString.IndexOf("-"))
            If Not ClassListView.Items.Cast(Of ListViewItem).Any(Function(i) i.Text = cls) Then ClassListView.Items.Add(cls)
            ' The section is the text after the first "-". Sections are pooled across all classes,
            ' so the section list is not tied to any one class.
            If SectionListView.FindItemWithText(row.Item("Class").ToString.Substring(row.Item("Class").ToString.IndexOf("-") + 1)) Is Nothing Then SectionListView.Items.Add(row.Item("Class").ToString.Substring(row.Item("Class").ToString.IndexOf("-") + 1))
        Next
        AcademicYearComboBox.Items.Add(acadamicyear)
        AcademicYearComboBox.Text = acadamicyear
        myCmd = New OleDb.OleDbCommand("Select STDATE from ACADEMIC Where ACADEMIC=?", myCon)
        myCmd.Parameters.AddWithValue("@ACADEMIC", acadamicyear)
        ' If the query returns no row, Convert.ToDateTime of Nothing gives DateTime.MinValue, and
        ' that value is what reaches the picker.
        Dim startdate As Date = Convert.ToDateTime(myCmd.ExecuteScalar)
        FromMonthPicker.Value = startdate
    End Sub

    Private Sub FillData()
        Dim _Studentclass() As String = Nothing
        Dim _Studentsection() As String = Nothing

        ' Only the year and month of each picker are used. The range runs from the first day of
        ' the From month to the last day of the To month.
        Dim _FromDate As Date = New Date(FromMonthPicker.Value.Year, FromMonthPicker.Value.Month, 1)
        Dim _ToDate As Date = New Date(ToMonthPicker.Value.Year, ToMonthPicker.Value.Month, 1)
        _ToDate = _ToDate.AddMonths(1)
        ' Moving to the first of the next month and stepping back one day gives the month's last
        ' day. For a To month of February, this goes to 1 February, then 1 March, then 28 or 29
        ' February.
        _ToDate = _ToDate.AddDays(-1)
        ' With nothing checked, the bounds are 0 To -1, which gives an empty array rather than an
        ' error.
        ReDim _Studentclass(0 To ClassListView.CheckedItems.Count - 1)
        Dim i As Integer
        For i = 0 To ClassListView.CheckedItems.Count - 1
            _Studentclass(i) = ClassListView.CheckedItems(i).Text
        Next
        ReDim _Studentsection(0 To SectionListView.CheckedItems.Count - 1)
        Dim j As Integer
        For j = 0 To SectionListView.CheckedItems.Count - 1
            _Studentsection(j) = SectionListView.CheckedItems(j).Text
        Next
        myFeeData = Fee_TransactionClass.GetStudentDuesforIntimationSlips(_Studentclass, _Studentsection, _FromDate, _ToDate, AcademicYearComboBox.Text)
    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        FillData()
        ' The email and mobile columns are dropped only for the PDF slips. The SMS and email paths
        ' refill the table and keep them.
        myFeeData.Columns.Remove("Email")
        myFeeData.Columns.Remove("Mobile")
        IntimationSlips_PDFClass.GenerateSlips(myFeeData, ReportHeaderTextBox.Text, Footer1TextBox.Text, Footer2TextBox.Text, Footer3TextBox.Text, Footer4TextBox.Text, False)
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        FillData()
        ' The Word slips take the full table, with the final argument True where the PDF path
        ' passes False.
        IntimationSlips_WordClass.GenerateSlips(myFeeData, ReportHeaderTextBox.Text, Footer1TextBox.Text, Footer2TextBox.Text, Footer3TextBox.Text, Footer4TextBox.Text, True)
    End Sub

    Private Sub ClassCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassCheckBox.CheckedChanged
        ' Checking or clearing the header box sets every class item to the same state.
        If ClassCheckBox.Checked = True Then
            For Each itm As ListViewItem In ClassListView.Items
                itm.Checked = True
            Next
        Else
            For Each itm As ListViewItem In ClassListView.Items
                itm.Checked = False
            Next
        End If
    End Sub

    Private Sub SectionCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SectionCheckBox.CheckedChanged
        If SectionCheckBox.Checked = True Then
            For Each itm As ListViewItem In SectionListView.Items
                itm.Checked = True
            Next
        Else
            For Each itm As ListViewItem In SectionListView.Items
                itm.Checked = False
            Next
        End If
    End Sub

    Private Sub SMSButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMSButton.Click
        FillData()
        Dim intimationsms As New DuesIntimationSMSForm
        ' The dialog receives the whole table, contact columns included, and runs modally until it
        ' is closed.
        intimationsms.FeeData = myFeeData
        intimationsms.ShowDialog()
    End Sub

    Private Sub EmailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailButton.Click
        FillData()
        Dim intimationEmail As New DuesIntimationEMailForm
        intimationEmail.FeeData = myFeeData
        ' The header and footer text go with the table, so the emailed slips use the same wording
        ' as the printed ones.
        intimationEmail.ReportHeader = ReportHeaderTextBox.Text
        intimationEmail.Footer1 = Footer1TextBox.Text
        intimationEmail.Footer2 = Footer2TextBox.Text
        intimationEmail.Footer3 = Footer3TextBox.Text
        intimationEmail.Footer4 = Footer4TextBox.Text
        intimationEmail.ShowDialog()
    End Sub
End Class
