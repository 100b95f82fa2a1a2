Imports Xunit

''' <summary>
''' Employees: types, the profile and salary reports with their view and PDF, and the employee
''' picker. No menu opens these screens, so each test opens its screen directly; the employees are
''' stored here through SQL, since the entry screen is not in the program.
''' </summary>
Public Class EmployeesTests
    Implements IDisposable

    Private ReadOnly w As New MessageWatcher

    ' Ravi and Sita teach, Raju (no designation, no mobile) does not; Sita has no salary row.
    Public Sub New()
        TestDb.Fresh()
        Exec("insert into Employee_Types (EmpType) values ('Teaching')")
        Exec("insert into Employee_Types (EmpType) values ('Non Teaching')")
        For Each s In {"1:Ravi:Teaching:Teacher:Male:900", "2:Sita:Teaching:Principal:Female:901", "3:Raju:Non Teaching::Male:"}
            Dim v = s.Split(":"c).Select(Function(x) If(x = "", DBNull.Value, CObj(x))).ToArray
            Exec("insert into Employees (EmpId, EmpName, EmpType, Designation, Gender, Mobile, DOB) values (?, ?, ?, ?, ?, ?, ?)", CInt(v(0)), v(1), v(2), v(3), v(4), v(5), #3/4/1980#)
        Next
        Exec("insert into Employee_Salary (EmpId, Basic, DA, HRA, TA) values (1, 20000, 5000, 3000, 700)")
        Exec("insert into Employee_Salary (EmpId, Basic, DA, HRA, TA) values (3, 8000, 2000, 1000, 300)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        w.Dispose()
    End Sub

    <Fact>
    Public Sub Types_StoredShow_AddedAndChangedAreSavedAndShowAgain()
        Dim f = Open(New EmpTypesForm)
        Dim g = f.EmployeeTypesDataGridView
        Assert.Equal({"Teaching", "Non Teaching"}, Cells(g, 1))
        Assert.False(g.Columns(0).Visible)
        Edit(g, 1, 1, "Office")
        TypeInto(g, 2, 1, "Driver")
        f.SaveButton.PerformClick()
        Assert.Equal({"Data Saved"}, w.Messages)
        ' The added type got its Id back, so changing it again saves it, not a copy.
        TypeInto(g, 2, 1, "Drivers")
        f.SaveButton.PerformClick()
        Assert.Equal(2, w.Messages.Count)
        f.Close()
        Assert.Equal({"Teaching", "Office", "Drivers"}, Cells(Open(New EmpTypesForm).EmployeeTypesDataGridView, 1))
    End Sub

    <Fact>
    Public Sub Profiles_ShowsTickedFieldsUnderTheirHeadings_ByType_RemembersTheChoice()
        Dim f = Open(New EmpProfilesForm)
        Assert.Equal({"Teaching", "Non Teaching", "All"}, f.TypeComboBox.Items.Cast(Of DataRowView).Select(Function(r) r("EmpType").ToString))
        Dim g = f.ReportFieldsDataGridView
        Assert.Equal("Emp Id,Employee Name,Designation,Type,Gender,Date of Birth,Date of Joining,Qualification,Address,City,Phone,Mobile,E-mail", String.Join(",", Cells(g, 3)))
        ' Gender ticked and put first, Mobile unticked, the name renamed.
        Edit(g, 4, 1, True) : Edit(g, 4, 4, 0) : Edit(g, 11, 1, False) : Edit(g, 1, 3, "Name")
        f.TypeComboBox.SelectedIndex = 0
        Dim v = ShowView(f.ShowButton, Nothing)
        Assert.Equal({"Gender", "Emp Id", "Name", "Designation"}, v.ProfilesData.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal({"Male", "1", "Ravi", "Teacher", "Female", "2", "Sita", "Principal"}, v.ProfilesData.Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray.Select(Function(x) x.ToString)))
        Assert.Equal("Total Employees: 2", v.TotalEmployeesLabel.Text)

        f.TypeComboBox.SelectedIndex = 2
        Assert.Equal("Total Employees: 3", ShowView(f.ShowButton, Nothing).TotalEmployeesLabel.Text)
        f.Close()

        ' The choice is remembered; with nothing ticked nothing is shown.
        f = Open(New EmpProfilesForm)
        Assert.Equal({"Gender", "Emp Id", "Name", "Designation"}, f.ReportFieldsDataGridView.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells(1).Value).Select(Function(r) r.Cells(3).Value.ToString))
        For i = 0 To 12
            Edit(f.ReportFieldsDataGridView, i, 1, False)
        Next
        Assert.Null(ShowView(f.ShowButton, Nothing))
        Assert.Equal({"Report Fields should be selected"}, w.Messages)
    End Sub

    <Fact>
    Public Sub Salary_ShowsTickedSalaryFieldsUnderTheirHeadings_ByType()
        Dim f = Open(New EmpProfileSalaryForm)
        Dim g = f.ReportFieldsDataGridView
        Assert.Equal("Employee Name,Designation,Basic,DA,HRA,TA,PF,Prof. Tax,Account No", String.Join(",", Cells(g, 3)))
        Edit(g, 5, 1, True) : Edit(g, 3, 1, False) : Edit(g, 4, 1, False) : Edit(g, 2, 3, "Basic Pay")
        f.TypeComboBox.SelectedIndex = 1
        Dim v = ShowView(f.ShowButton, Nothing)
        Assert.Equal({"Employee Name", "Designation", "Basic Pay", "TA"}, v.ProfilesData.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal({"Raju", "", "8000", "300"}, v.ProfilesData.Rows(0).ItemArray.Select(Function(x) x.ToString))
        Assert.Equal("Total Employees: 1", v.TotalEmployeesLabel.Text)
        ' All: Sita, who has no salary row, is listed with blank salary fields.
        f.TypeComboBox.SelectedIndex = 2
        v = ShowView(f.ShowButton, Nothing)
        Assert.Equal({"Ravi", "Sita", "Raju"}, v.ProfilesData.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        Assert.Equal("", v.ProfilesData.Rows(1)("Basic Pay").ToString)
        Assert.Equal(1, CInt(Scalar("select count(*) from Report_Cols where ReportName='EmpProfileSal' and ColumnHead='Basic Pay' and Selected=1")))
        For i = 0 To 8
            Edit(g, i, 1, False)
        Next
        Assert.Null(ShowView(f.ShowButton, Nothing))
        Assert.Equal({"Report Fields should be selected"}, w.Messages)
    End Sub

    <Fact>
    Public Sub ProfileViewPrint_WritesLandscapePdf_WithTypeAndTotal()
        Exec("insert into schoolname (schname) values ('Green School')")
        SchoolInfoClass.GetSchool()
        Dim before = Directory.GetFiles(Application.StartupPath, "*.pdf")
        Dim f = Open(New EmpProfilesForm)
        f.TypeComboBox.SelectedIndex = 0
        ShowView(f.ShowButton, Sub(v) v.PrintButton.PerformClick())
        Dim pdf = Directory.GetFiles(Application.StartupPath, "*.pdf").Except(before).Single
        Using d = PdfSharp.Pdf.IO.PdfReader.Open(pdf, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            Assert.True(d.Pages(0).Width.Point > d.Pages(0).Height.Point)
        End Using
        Dim p As New Process With {.StartInfo = New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        p.Start()
        Dim text = p.StandardOutput.ReadToEnd
        p.WaitForExit()
        File.Delete(pdf)
        For Each s In {"Green School", "Employees Profile", "Employee Type", "Teaching", "Employee Name", "Ravi", "Sita", "Principal", "Total Employees: 2"}
            Assert.Contains(s, text)
        Next
        Assert.DoesNotContain("Raju", text)
    End Sub

    <Fact>
    Public Sub Picker_ListsEmployeesOfTheChosenType_EnterPicks()
        Dim f = Open(New PickEmployeesForm)
        Dim l = f.EmployeesListView
        Assert.Equal({"1 Ravi Teacher", "2 Sita Principal"}, Listed(l))
        f.EmpTypeComboBox.SelectedIndex = 1
        Assert.Equal({"3 Raju "}, Listed(l))
        f.EmpTypeComboBox.SelectedIndex = 2
        Assert.Equal(3, l.Items.Count)
        l.Items(1).Selected = True
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l, {New KeyPressEventArgs(Chr(13))})
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal("Sita", f.SelectedEmployee.SubItems(1).Text)
        ' A code of no type lists nobody.
        Assert.Equal(0, EmployeeClass.GetPickEmployeesByType("X").Rows.Count)
    End Sub

    Private Function Open(Of T As Form)(ByVal f As T) As T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Function Cells(ByVal g As DataGridView, ByVal col As Integer) As String()
        Return g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(col).Value.ToString).ToArray
    End Function

    Private Function Listed(ByVal l As ListView) As String()
        Return l.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray
    End Function

    ' As a user: to the cell, change it, then on to another row.
    Private Sub Edit(ByVal g As DataGridView, ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
        g.CurrentCell = g.Rows(row).Cells(col)
        g.CurrentCell.Value = value
        g.CurrentCell = g.Rows(If(row = 0, 1, 0)).Cells(col)
    End Sub

    ' Types into a cell of the grid (the last row is the new row) and commits the row. Mono's grid
    ' throws when the current cell leaves a new row, so the row is committed as leaving it would.
    Private Sub TypeInto(ByVal g As DataGridView, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        g.CurrentCell = g.Rows(row).Cells(col)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.NotifyCurrentCellDirty(True)
        g.CommitEdit(DataGridViewDataErrorContexts.Commit)
        CType(g.BindingContext(g.DataSource), CurrencyManager).EndCurrentEdit()
    End Sub

    ' Clicks Show; when the view opens it is handed to onView (if any) and closed. Nothing when no view opened.
    Private Function ShowView(ByVal show As Button, ByVal onView As Action(Of EmpProfilesViewForm)) As EmpProfilesViewForm
        Dim seen As EmpProfilesViewForm = Nothing
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim v = Application.OpenForms.OfType(Of EmpProfilesViewForm).FirstOrDefault
                                   If v Is Nothing OrElse Not v.Visible Then Return
                                   t.Stop()
                                   seen = v
                                   If onView IsNot Nothing Then onView(v)
                                   v.Close()
                               End Sub
            t.Start()
            show.PerformClick()
            Application.DoEvents()
        End Using
        Return seen
    End Function
End Class
