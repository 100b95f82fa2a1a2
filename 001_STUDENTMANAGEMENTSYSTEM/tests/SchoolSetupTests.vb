''' <summary>
''' School setup: the first login's setup dialog, and SETTINGS › SCHOOL INFO (frmschoolname) with its
''' tabs 0 school, 1 subject list, 2 classes/sections/mediums, 3 class subjects, 4 academic years,
''' 5 exam names and grades, 6 exam types.
''' </summary>
Public Class SchoolSetupTests
    Implements IDisposable

    ''' <summary>
    ''' Only the first-login tests write this file, and Dispose deletes it so no later test starts
    ''' in first-login mode.
    ''' </summary>
    Private ReadOnly SettingsFile As String = Path.Combine(Application.StartupPath, "Settings.xml")

    ''' <summary>
    ''' Seeds the current year with its dates, the English medium and classes 1 and 2. Index 0 of
    ''' each medium combo is therefore English.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        Exec("insert into ACADEMIC values(?,?,?)", Year, New Date(2026, 6, 1), New Date(2027, 4, 30))
        Exec("insert into MEDIUM values('English')")
        Exec("insert into cls values('1')")
        Exec("insert into cls values('2')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(SettingsFile)
    End Sub

    <Fact>
    Public Sub FirstLogin_SchoolAndGradesAreSaved_ThenUserPrivileges_ThenTheMainWindow()
        ' FirstLogin Y makes a successful login open the setup dialog before the main window.
        IO.File.WriteAllText(SettingsFile, "<Settings><Data><FirstLogin>Y</FirstLogin></Data></Settings>")
        Dim shown As New List(Of String)
        Using w As New MessageWatcher
            ' Steps run after the watcher's tick, so the dialogs they open are answered too.
            w.Dialogs("frmschoolname") = Sub(d) d.BeginInvoke(New MethodInvoker(Sub() SetUpSchool(CType(d, frmschoolname), shown)))
            ' The user dialog is only recorded and closed, so the order of the two dialogs can be
            ' checked.
            w.Dialogs("frmUsers") = Sub(d)
                                        shown.Add(d.GetType.Name)
                                        d.Close()
                                    End Sub
            Dim login As New frmlogin
            login.Show()
            login.UserTextBox.Text = "Admin"
            login.PasswordTextBox.Text = "admin"
            login.LoginButton.PerformClick()
            Application.DoEvents()
            Assert.Empty(w.Messages)
        End Using
        Assert.Equal({"frmschoolname", "frmUsers"}, shown)
        ' Completing setup switches the flag to N in Settings.xml.
        Assert.Equal("N", FirstLogin())
        Assert.True(My.Forms.MainForm.Visible)
        Assert.Equal("Green Valley School", My.Forms.MainForm.ScreenTitle1.Text)
        ' The two bands come from AddExam; ordered by PerFrom descending, A (from 60) comes before
        ' B (from 0).
        Assert.Equal({"A", "B"}, (From r In Table("select gra from marksgrade order by PerFrom desc").Rows.Cast(Of DataRow) Select CStr(r(0))).ToArray)
    End Sub

    ''' <summary>
    ''' Any failure is recorded as text in shown, so the assertion on shown prints it. Clearing
    ''' m_FirstLogin lets Close succeed even when the school or grades are missing.
    ''' </summary>
    Private Shared Sub SetUpSchool(ByVal f As frmschoolname, ByVal shown As List(Of String))
        Try
            f.txtSCHOOL.Text = "Green Valley School"
            f.txtadd.Text = "1 Hill Road"
            f.ButSave.PerformClick()
            ' A grade band is required before the first-login dialog may close.
            AddExam(f, "1", "Term 1", "100", "1")
            shown.Add(f.GetType.Name)
        Catch ex As Exception
            shown.Add(ex.ToString)
            f.m_FirstLogin = False
        End Try
        f.Close()
    End Sub

    <Fact>
    Public Sub SchoolInfo_EverySettingShowsAgainOnReopen_AndTheLogoInTheMainWindowAfterANewLogin()
        Dim main As New MainForm
        main.Show()
        Using w As New MessageWatcher
            Dim f = OpenSchoolInfo(main)
            f.txtSCHOOL.Text = "Green Valley School"
            f.txtplace.Text = "Pune"
            f.WebsiteTextBox.Text = "gvs.example.org"
            ' The 6 × 4 size is checked on reopen and again in the main window after a new login.
            f.LogoPictureBox.Image = New Bitmap(6, 4)
            f.ButSave.PerformClick()
            Assert.StartsWith("School Information Updated", f.MessageLabel.Text)
            ' A save whose insert fails (a name too long for its column, which Jet refuses) keeps the saved school.
            Exec("create trigger schname_size before insert on schoolname when length(new.schname) > 50 begin select raise(abort, 'The field is too small'); end")
            f.txtSCHOOL.Text = New String("G"c, 51)
            f.ButSave.PerformClick()
            Assert.Contains("The field is too small", f.MessageLabel.Text)
            Assert.Equal("Green Valley School", Scalar("select schname from schoolname"))
            ' Restores a valid name so the final save and the reopen check see it.
            f.txtSCHOOL.Text = "Green Valley School"

            f.TabControl1.SelectedIndex = 1
            ' Each row is a subject name and its short name.
            AddRows(Grid(f, "SubjectListDataGridView"), {"Maths", "Mat"}, {"Science", "Sci"})
            f.SaveSubjectButton.PerformClick()

            f.TabControl1.SelectedIndex = 2
            ' Class 3 and section B are added, saved and then deleted, so the reopen must show
            ' only classes 1, 2 and section A.
            AddRows(Grid(f, "ClassDataGridView"), {"3"})
            f.Button3.PerformClick()
            AddRows(Grid(f, "SectionDataGridView"), {"A"}, {"B"})
            f.Button4.PerformClick()
            Delete(Grid(f, "ClassDataGridView"), "3", f.ToolStripMenuItem1)
            Delete(Grid(f, "SectionDataGridView"), "B", f.ToolStripMenuItem2)
            f.txtmedium.Text = "Hindi"
            f.Button6.PerformClick()
            Delete(f.ListView7, "Hindi", f.ToolStripMenuItem4)

            f.TabControl1.SelectedIndex = 4
            ' Each year is typed and committed before being added; the reopen expects 2027-28 to
            ' run from 15 June 2027 to 30 April 2028.
            For Each y In {"2027-28", "2030-31"}
                f.txtacdyr.Text = y
                Commit(f.txtacdyr)
                f.Button7.PerformClick()
            Next
            Delete(f.ListView6, "2030-31", f.ToolStripMenuItem5)

            ' Class 1 gets both subjects, copied to class 2.
            f.TabControl1.SelectedIndex = 3
            ' English is the only medium left after Hindi was deleted.
            f.cmbmedium.SelectedIndex = 0
            Pick(f.cmbyear, "1")
            f.MoveAllButton.PerformClick()
            f.SaveAsClassesListView.Items(0).Checked = True
            f.ButSubject.PerformClick()

            f.TabControl1.SelectedIndex = 6
            f.ExamTypeTextBox.Text = "Unit Test"
            f.Button12.PerformClick()

            ' The copy list contains 1 and 2, so the exam is saved for class 2 as well. The reopen
            ' picks class 2 and finds Term 1 with 80 marks.
            AddExam(f, "1", "Term 1", "80", "1", "2")
            f.TabControl1.SelectedIndex = 0
            f.Button1.PerformClick()
            ' Only this one message box appears across all the saves; the others report on the
            ' form or not at all.
            Assert.Equal({"Subject List Saved For the Class(s) 1, 2"}, w.Messages)
        End Using

        ' A new form instance, so every value checked below is read back from the database.
        Dim g = OpenSchoolInfo(main)
        Assert.Equal({"Green Valley School", "Pune", "gvs.example.org"}, {g.txtSCHOOL.Text, g.txtplace.Text, g.WebsiteTextBox.Text})
        Assert.Equal(New Size(6, 4), g.LogoPictureBox.Image.Size)
        g.TabControl1.SelectedIndex = 1
        Assert.Equal({"Maths", "Science"}, Cells(Grid(g, "SubjectListDataGridView"), 0))
        g.TabControl1.SelectedIndex = 2
        Assert.Equal({"1", "2"}, Cells(Grid(g, "ClassDataGridView"), 0))
        Assert.Equal({"A"}, Cells(Grid(g, "SectionDataGridView"), 0))
        Assert.Equal({"English"}, Texts(g.ListView7))
        g.TabControl1.SelectedIndex = 4
        Assert.Equal({Year, "2027-28"}, Texts(g.ListView6))
        ' Item 1 is the 2027-28 year, after the seeded year.
        Assert.Equal({#6/15/2027#, #4/30/2028#}, {Date.Parse(g.ListView6.Items(1).SubItems(1).Text), Date.Parse(g.ListView6.Items(1).SubItems(2).Text)})
        g.TabControl1.SelectedIndex = 3
        g.cmbmedium.SelectedIndex = 0
        Pick(g.cmbyear, "2")
        Assert.Equal({"Maths", "Science"}, Cells(Grid(g, "SubjectsDataGridView"), 1))
        g.TabControl1.SelectedIndex = 6
        ' Clicked before the exam type list is read, as in the exam type test.
        g.Button13.PerformClick()
        Assert.Equal({"Unit Test"}, Names(g.ExamTypesListView))
        g.TabControl1.SelectedIndex = 5
        g.MediumComboBox.SelectedIndex = 0
        Pick(g.ClassComboBox, "2")
        Assert.Equal({"Term 1", "80"}, {Cells(g.ExamsDataGridView, 1)(0), Cells(g.ExamsDataGridView, 2)(0)})
        ' Clicking column 4 selects the exam and loads its grade bands; column 2 of that grid
        ' holds the grade.
        ClickCell(g.ExamsDataGridView, 0, 4)
        Assert.Equal({"A", "B"}, Cells(g.GradesDataGridView, 2))

        ' A fresh login rebuilds the main window, which must now show the saved logo.
        Dim login As New frmlogin
        login.Show()
        login.UserTextBox.Text = "Admin"
        login.PasswordTextBox.Text = "admin"
        login.LoginButton.PerformClick()
        Application.DoEvents()
        Assert.Equal(New Size(6, 4), My.Forms.MainForm.LogoPictureBox.Image.Size)
    End Sub

    <Fact>
    Public Sub FirstLogin_RefusesToCloseWithoutTheSchool_ThenWithoutTheGrades()
        IO.File.WriteAllText(SettingsFile, "<Settings><Data><FirstLogin>Y</FirstLogin></Data></Settings>")
        Dim f As New frmschoolname With {.m_FirstLogin = True}
        f.Show()
        Using w As New MessageWatcher
            f.TabControl1.SelectedIndex = 2
            f.Close()
            Assert.Equal(0, f.TabControl1.SelectedIndex)
            f.txtSCHOOL.Text = "Green Valley School"
            f.ButSave.PerformClick()
            f.Close()
            Assert.Equal(5, f.TabControl1.SelectedIndex)
            Assert.Equal({"School Name and Address is required.", "Marks Grades required."}, w.Messages)
        End Using
        Assert.False(f.IsDisposed)
        Assert.Equal("Y", FirstLogin())
        ' Only with m_FirstLogin cleared does Close go through.
        f.m_FirstLogin = False
        f.Close()
    End Sub

    <Fact>
    Public Sub SubjectList_ShortNamesStayUnique_EmptyCellsBlockTheSave_DeleteAsksFirst()
        Exec("insert into SubjectList values ('Maths','Mat'), ('Drawing','Dra')")
        Dim f = Open()
        f.TabControl1.SelectedIndex = 1
        Dim g = Grid(f, "SubjectListDataGridView")
        ' Rows appear in insert order: Maths, Drawing, then Science with no short name yet.
        AddRows(g, {"Science", DBNull.Value})
        Using w As New MessageWatcher
            ' Ending an edit on Maths with its own short name raises no message. Only the copy of
            ' "Mat" on row 2 does, and that cell is reset to null (checked below), so the save
            ' then answers Invalid Data.
            ClickCell(g, 0, 1, True)
            g.Rows(2).Cells(1).Value = "Mat"
            ClickCell(g, 2, 1, True)
            f.SaveSubjectButton.PerformClick()
            Assert.Equal({"Subject Short Name already exists", "Invalid Data"}, w.Messages)
        End Using
        Assert.Equal(DBNull.Value, g.Rows(2).Cells(1).Value)
        g.Rows(2).Cells(1).Value = "Sci"
        f.SaveSubjectButton.PerformClick()
        ' Row 1 is Drawing, the subject the confirmed delete removes.
        g.CurrentCell = g.Rows(1).Cells(0)
        Assert.Equal({"Are you sure you want to delete"}, AnswerYes(Sub() f.DeleteToolStripMenuItem2.PerformClick()))
        Assert.Equal({"Maths", "Science"}, Cells(g, 0))
        Assert.Equal({"Mat", "Sci"}, (From r In Table("select ShortName from SubjectList order by SubjectName").Rows.Cast(Of DataRow) Select CStr(r(0))).ToArray)
        ' A row deleted in the grid (its row header, then the Delete key) goes on Save.
        CType(g.Rows(0).DataBoundItem, DataRowView).Delete()
        f.SaveSubjectButton.PerformClick()
        ' Only Sci is left, so the Maths row deleted in the grid was removed on Save.
        Assert.Equal({"Sci"}, (From r In Table("select ShortName from SubjectList").Rows.Cast(Of DataRow) Select CStr(r(0))).ToArray)
    End Sub

    <Fact>
    Public Sub ClassSubjects_ASubjectThatExamsUseIsNotDeleted_OthersAre()
        Exec("insert into SubjectList values ('Maths','Mat'), ('Science','Sci')")
        Exec("insert into SUBJECT (YR, SUBJECT, MEDIUM, acyear, orderNo) values ('1','Maths','English',?,1), ('1','Science','English',?,2)", Year, Year)
        ' Maths is used by two exam rows and Science by none.
        Exec("insert into exam_master (subject, cls, medium, examtype, acyear) values ('Maths','1','English','Unit Test',?), ('Maths','1','English','Term',?)", Year, Year)
        Dim f = Open()
        f.TabControl1.SelectedIndex = 3
        Pick(f.cmbyear, "1")
        f.cmbmedium.SelectedIndex = 0
        Assert.Equal({"Maths", "Science"}, Names(f.ListView5))
        Using w As New MessageWatcher
            Delete(f.ListView5, "Maths", f.ToolStripMenuItem3)
            Delete(f.ListView5, "Science", f.ToolStripMenuItem3)
            ' Only one refusal is shown although two exam rows use Maths, and Science is deleted.
            Assert.Equal({"Subject Found In Exams"}, w.Messages)
        End Using
        Assert.Equal({"Maths"}, Names(f.ListView5))

        ' From the class's subject grid: Remove on a saved subject asks, then refuses.
        Pick(f.cmbyear, "1")
        ' Row 0 is Maths, the subject exam rows use.
        Grid(f, "SubjectsDataGridView").CurrentCell = Grid(f, "SubjectsDataGridView").Rows(0).Cells(1)
        Dim said = AnswerYes(Sub() f.Button8.PerformClick())
        Assert.Equal({"Are you sure you want to delete", "Since the subject Saved. You can not move"}, said)
        ' Only the Science row is gone; Maths stays.
        Assert.Equal(1L, Scalar("select count(*) from SUBJECT"))
    End Sub

    <Fact>
    Public Sub ExamTypes_NoTwins_RenameReachesExamMaster_DeleteRefusedWhileThisYearUsesIt()
        Exec("insert into exam_list (exam_list) values ('Unit Test')")
        Exec("insert into exam_master (subject, cls, medium, examtype, acyear) values ('Maths','1','English','Unit Test',?)", Year)
        Dim f = Open()
        f.TabControl1.SelectedIndex = 6
        f.Button13.PerformClick()
        Using w As New MessageWatcher
            f.ExamTypeTextBox.Text = "Unit Test"
            f.Button12.PerformClick()
            Assert.Equal({"Exam Type already exists"}, w.Messages)
        End Using
        ' With an item selected, Button12 renames it instead of adding a new one.
        f.ExamTypesListView.Items(0).Selected = True
        f.ExamTypeTextBox.Text = "Class Test"
        f.Button12.PerformClick()
        Assert.Equal("Class Test", Scalar("select examtype from exam_master"))
        f.Button13.PerformClick()
        f.ExamTypesListView.Items(0).Selected = True
        ' The delete is refused while an exam row for the current year uses the type. Moving that
        ' row to another year lets the next delete through.
        Assert.Equal({"Are you sure you want to delete", "Exam Master data exists"}, AnswerYes(Sub() f.DeleteToolStripMenuItem1.PerformClick()))
        Exec("update exam_master set acyear='2025-26'")
        AnswerYes(Sub() f.DeleteToolStripMenuItem1.PerformClick())
        Assert.Equal(0L, Scalar("select count(*) from exam_list"))
    End Sub

    <Fact>
    Public Sub ExamNames_NeedEveryField_EditReplacesTheGrades_OrderSavesOnEdit_DeleteDropsThem()
        Dim f = Open()
        f.TabControl1.SelectedIndex = 5
        Using w As New MessageWatcher
            ' The three saves check the fields in order: medium, then class, then exam name.
            f.SaveExamTypesButton.PerformClick()
            f.MediumComboBox.SelectedIndex = 0
            f.SaveExamTypesButton.PerformClick()
            Pick(f.ClassComboBox, "1")
            f.SaveExamTypesButton.PerformClick()
            Assert.Equal({"Medium should be selected", "Class should be selected", "Exam Name is required"}, w.Messages)
        End Using
        AddExam(f, "1", "Term 1", "100", "1")
        ClickCell(f.ExamsDataGridView, 0, 4)
        ' Selecting a saved exam puts the form in edit mode.
        Assert.Equal("&Modify", f.SaveExamTypesButton.Text)
        Dim grades = CType(f.GradesDataGridView.DataSource, DataTable)
        ' Dropping band B and saving must replace the stored bands, leaving only A with the new
        ' maximum.
        grades.Rows(1).Delete()
        f.MaxMarksTextBox.Text = "50"
        f.SaveExamTypesButton.PerformClick()
        Assert.Equal({"50", "A"}, {Scalar("select maxmarks from ExamNames").ToString, Scalar("select group_concat(gra) from marksgrade").ToString})

        ' Ending the edit of the order cell saves it at once, without pressing Save.
        f.ExamsDataGridView.Rows(0).Cells(3).Value = 4
        ClickCell(f.ExamsDataGridView, 0, 3, True)
        Assert.Equal(4L, Scalar("select orderNo from ExamNames"))

        ClickCell(f.ExamsDataGridView, 0, 4)
        AnswerYes(Sub() f.ExamsDeleteButton.PerformClick())
        ' Deleting the exam removes its grade bands too.
        Assert.Equal({0L, 0L}, {Scalar("select count(*) from ExamNames"), Scalar("select count(*) from marksgrade")})
        Assert.Equal(0, f.ExamsDataGridView.Rows.Count)
    End Sub

    ' --- helpers: the screen as a user works it ---

    ''' <summary>Tab 5: picks the medium and class, types the exam, enters two grade bands and saves.</summary>
    Private Shared Sub AddExam(ByVal f As frmschoolname, ByVal cls As String, ByVal name As String, ByVal max As String, ByVal order As String, ParamArray copyTo() As String)
        ' Each band is from, to and grade.
        f.TabControl1.SelectedIndex = 5
        f.MediumComboBox.SelectedIndex = 0
        Pick(f.ClassComboBox, cls)
        f.ExamNameTextBox.Text = name
        f.MaxMarksTextBox.Text = max
        f.OrderNoTextBox.Text = order
        AddRows(f.GradesDataGridView, {60, 100, "A"}, {0, 59.99, "B"})
        For Each i As ListViewItem In f.SaveAsClasses2ListView.Items
            ' Every class item is set, checked only if listed in copyTo, so by default the exam is
            ' saved for the picked class alone.
            i.Checked = copyTo.Contains(i.Text)
        Next
        f.SaveExamTypesButton.PerformClick()
    End Sub

    Private Shared Function Open() As frmschoolname
        Dim f As New frmschoolname
        f.Show()
        ' Lets the form's load code run before a test sets its controls.
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function OpenSchoolInfo(ByVal main As MainForm) As frmschoolname
        main.SCHOOLINFOToolStripMenuItem.PerformClick()
        Application.DoEvents()
        ' Last takes the newest instance, since an earlier School Info window may still be open.
        Return Application.OpenForms.OfType(Of frmschoolname).Last
    End Function

    Private Function FirstLogin() As String
        Dim ds As New DataSet
        ds.ReadXml(SettingsFile)
        ' Reads the flag from the first row of the Data element.
        Return ds.Tables("Data").Rows(0)("FirstLogin")
    End Function

    ' The form's private grids are WithEvents, so each is reached through its property.
    Private Shared Function Grid(ByVal f As frmschoolname, ByVal name As String) As DataGridView
        Return CType(GetType(frmschoolname).GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DataGridView)
    End Function

    ''' <summary>Adds rows as typed into a bound grid.</summary>
    Private Shared Sub AddRows(ByVal g As DataGridView, ParamArray rows()() As Object)
        For Each r In rows
            ' Adds to the bound DataTable directly, so the grid must be bound to one. No cell edit
            ' events are raised.
            CType(g.DataSource, DataTable).Rows.Add(r)
        Next
    End Sub

    Private Shared Function Cells(ByVal g As DataGridView, ByVal col As Integer) As String()
        ' Skips the grid's empty new-row line.
        Return (From r As DataGridViewRow In g.Rows Where Not r.IsNewRow Select CStr(r.Cells(col).Value)).ToArray
    End Function

    Private Shared Function Names(ByVal l As ListView) As String()
        ' Subitem 1 holds the name shown beside the item's own text.
        Return (From i As ListViewItem In l.Items Select i.SubItems(1).Text).ToArray
    End Function

    Private Shared Function Texts(ByVal l As ListView) As String()
        Return (From i As ListViewItem In l.Items Select i.Text).ToArray
    End Function

    ''' <summary>Selects the row or item showing the text, then picks Delete from its context menu.</summary>
    Private Shared Sub Delete(ByVal c As Control, ByVal text As String, ByVal menuItem As ToolStripMenuItem)
        If TypeOf c Is ListView Then
            ' Clearing first leaves only the matching item selected for the menu action.
            CType(c, ListView).SelectedItems.Clear()
            ' Finds the first item whose text or a subitem starts with the given text.
            CType(c, ListView).FindItemWithText(text, True, 0).Selected = True
        Else
            Dim g = CType(c, DataGridView)
            ' Makes the first row whose column 0 equals the text current; First throws if there is
            ' none.
            g.CurrentCell = (From r As DataGridViewRow In g.Rows Where CStr(r.Cells(0).Value) = text Select r.Cells(0)).First
        End If
        menuItem.PerformClick()
    End Sub

    ''' <summary>Picks an item as the user does, which raises SelectionChangeCommitted.</summary>
    Private Shared Sub Pick(ByVal c As ComboBox, ByVal text As String)
        ' FindStringExact gives -1 when no item matches, which clears the selection.
        c.SelectedIndex = c.FindStringExact(text)
        Commit(c)
    End Sub

    Private Shared Sub Commit(ByVal c As ComboBox)
        ' Setting the selection in code does not raise SelectionChangeCommitted, so the protected
        ' raiser is called directly.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks a grid cell (a button cell's content), or ends an edit of it.</summary>
    Private Shared Sub ClickCell(ByVal g As DataGridView, ByVal row As Integer, ByVal col As Integer, Optional ByVal endEdit As Boolean = False)
        g.CurrentCell = g.Rows(row).Cells(col)
        Dim name As String = If(endEdit, "OnCellEndEdit", "OnCellContentClick")
        ' Calls the grid's protected raiser, so the form's handlers run as if the user clicked or
        ' finished editing.
        GetType(DataGridView).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(col, row)})
    End Sub

    ''' <summary>
    ''' Runs the action answering Yes to each message box (MessageWatcher's closing answers No), and
    ''' returns their texts. Used where no MessageWatcher is active.
    ''' </summary>
    Private Shared Function AnswerYes(ByVal act As Action) As List(Of String)
        Dim said As New List(Of String)
        ' The Windows Forms timer ticks on the UI thread while the modal box pumps messages, so it
        ' can answer each box. Disposing it stops the answering.
        Using t As New Timer With {.Interval = 50, .Enabled = True}
            AddHandler t.Tick, Sub()
                                   ' The list is copied first, because closing a box changes
                                   ' OpenForms during the loop.
                                   For Each b In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList
                                       said.Add(CStr(TestDb.Field(b, "msgbox_text")))
                                       ' Setting DialogResult closes the modal box with Yes.
                                       b.DialogResult = DialogResult.Yes
                                   Next
                               End Sub
            act()
        End Using
        Return said
    End Function
End Class
