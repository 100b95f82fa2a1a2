Imports Xunit

''' <summary>
''' Admissions: the admission register (ADMISSIONS › ENTRY) with its pick list and its caste,
''' religion and category dialogs, and the section and roll number allotment.
''' </summary>
Public Class AdmissionsTests
    Implements IDisposable

    Private ReadOnly w As New MessageWatcher

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test starts on a fresh database seeded
    ''' with the same rows.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        ' The academic year goes in as a parameter. The other seed rows below are plain literal
        ' statements.
        Exec("insert into ACADEMIC (ACADEMIC) values (?)", Year)
        ' This seeds two classes, one medium, two sections and one religion. It also adds two
        ' castes, each tied to one category (C1 to OBC, C2 to SC). The tests count on these
        ' numbers, such as two class items and a category list that narrows to OBC.
        For Each text As String In {"insert into cls values ('1')", "insert into cls values ('2')", "insert into MEDIUM values ('English')",
                         "insert into sec values ('A')", "insert into sec values ('B')", "insert into religion values ('Hindu')",
                         "insert into caste values ('C1')", "insert into caste values ('C2')",
                         "insert into castecategory (CasteCategoryName, casteName) values ('OBC', 'C1')",
                         "insert into castecategory (CasteCategoryName, casteName) values ('SC', 'C2')"}
            Exec(text)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        w.Dispose()
        ' Setting this back to Nothing puts the next test behind the trial gate again.
        P_AdmnEntry = Nothing
    End Sub

    <Fact>
    Public Sub Entry_StoresStudentWithPhotoAndParents_BehindTheTrialGate()
        ' Open shows the form and pumps messages, so its load code has filled the lists before
        ' they are checked.
        Dim f = Open(New frmAdminRegister)
        Assert.Contains(Year, f.AcademicYearComboBox.Items.Cast(Of String))
        Assert.Equal(2, f.AdmissionForComboBox.Items.Count)
        Assert.Equal(2, f.joinedclassComboBox.Items.Count)
        Assert.Equal("English", f.MediumComboBox.Items(0))
        ' Religion, caste and the category list (NationalityTextBox) each show the seeded rows
        ' with "NA" last. They are compared by display text, not by bound item.
        Assert.Equal({"Hindu", "NA"}, Shown(f.ReligionTextBox))
        Assert.Equal({"C1", "C2", "NA"}, Shown(f.CasteTextBox))
        Assert.Equal({"OBC", "SC", "NA"}, Shown(f.NationalityTextBox))

        ' Trial edition: both saves stop at the message, before the missing fields are named.
        f.ButSave.PerformClick()
        f.TabControl1.SelectedIndex = 1
        f.SaveParentButton.PerformClick()
        f.TabControl1.SelectedIndex = 0
        ' Two identical messages mean both saves were refused. The empty label shows that no field
        ' check ran.
        Assert.Equal({"You can not save trail version.", "You can not save trail version."}, w.Messages)
        Assert.Equal("", f.MessageLabel.Text)

        ' With the gate open, the first save reaches validation and fails on the empty admission
        ' number.
        P_AdmnEntry = "Yes"
        f.ButSave.PerformClick()
        Assert.Equal("Admission Should Be Filled.", f.MessageLabel.Text)
        FillStudent(f, "A1", "Ravi")
        ' FillStudent chose Male, so gender is cleared here to reach the gender check.
        f.GenderComboBox.SelectedIndex = -1
        f.ButSave.PerformClick()
        Assert.Equal("Gender Should Be Selected.", f.MessageLabel.Text)
        f.GenderComboBox.Text = "Male"
        ' The 8x6 bitmap gives the save a picture to store, and the stored bytes are later checked
        ' as non-empty.
        f.picPhoto.Image = New Bitmap(8, 6)
        f.ButSave.PerformClick()
        Assert.Equal("Admission Data Saved", f.MessageLabel.Text)

        f.TabControl1.SelectedIndex = 1
        f.FatherNameTextBox.Text = "Mohan"
        ' The number box takes a lone ".": no number, so nothing is saved.
        f.FatherAnnualIncomeTextBox.Text = "."
        f.SaveParentButton.PerformClick()
        Assert.Equal("Annual Income should be a number.", f.MessageLabel.Text)
        f.FatherAnnualIncomeTextBox.Text = "120000"
        f.GuardianRelationshipTextBox.Text = "Uncle"
        f.SaveParentButton.PerformClick()
        Assert.Equal("Parent Information Saved", f.MessageLabel.Text)

        Dim s = StudentAdminClass.GetStudentByAdmNo("A1")
        ' Class, joined class and admission-for all read "1" because FillStudent picked "1". Caste
        ' and category come from the SelectedValue set there.
        Assert.Equal({"Ravi", "Male", "English", "1", "1", Year, "A", "C1", "OBC"}, {s.first_name, s.gender, s.medium, s.yea, s.joinedclass, s.academicyear, s.status, s.caste, s.nationality})
        Assert.NotEmpty(s.Photo)
        Dim p = ParentInfoClass.GetParentByAdmNo("A1")
        Assert.Equal({"Mohan", "Uncle"}, {p.fat_Name, p.gua_Relationship})
        ' The income text is stored as a number, 120000.0.
        Assert.Equal(120000.0, p.fat_AnnualIncome)
        ' A second parent save for the same admission number changes the existing row, so the
        ' count below stays at 1.
        f.FatherNameTextBox.Text = "Mohan Lal"
        f.SaveParentButton.PerformClick()
        Assert.Equal({"Mohan Lal"}, {ParentInfoClass.GetParentByAdmNo("A1").fat_Name})
        Assert.Equal(1L, Scalar("select count(*) from parents"))
        ' The same admission number is not taken twice.
        f.ButSave.PerformClick()
        Assert.Equal(1L, Scalar("select count(*) from admission"))
    End Sub

    <Fact>
    Public Sub Pick_FillsTheForm_EditSaves_ClearKeepsTheLists()
        ' The student is stored in class 2, section B, with caste C2 and category SC, which the
        ' form should show after the pick.
        StoreStudent("B7", "Asha", "2", "B")
        Dim f = Open(New frmAdminRegister)
        PickFirst(f)
        Assert.Equal({"B7", "Asha", "Female", "2", "C2", "SC"}, {f.IdNoTextBox.Text, f.FirstNameTextBox.Text, f.GenderComboBox.Text, f.AdmissionForComboBox.Text, f.CasteTextBox.Text, f.NationalityTextBox.Text})
        ' The 5x4 size matches the bitmap StoreStudent serialized, so the picture is rebuilt from
        ' the stored bytes.
        Assert.Equal(New Size(5, 4), f.picPhoto.Image.Size)
        Assert.True(f.NewStudentRadioButton.Checked)
        ' After a pick, EDIT replaces SAVE.
        Assert.True(f.ButEdit.Visible)
        Assert.False(f.ButSave.Visible)

        f.ButClear.PerformClick()
        ' Clear empties the texts and the photo. Medium, religion and year fall back to their
        ' seeded values, and caste and category fall back to "NA".
        Assert.Equal({"", "", "English", "Hindu", Year, "NA", "NA"}, {f.IdNoTextBox.Text, f.FirstNameTextBox.Text, f.MediumComboBox.Text, f.ReligionTextBox.Text, f.AcademicYearComboBox.Text, f.CasteTextBox.Text, f.NationalityTextBox.Text})
        Assert.Null(f.picPhoto.Image)
        ' The caste list still holds C1, C2 and NA after clearing.
        Assert.Equal(3, f.CasteTextBox.Items.Count)

        ' EDIT is not gated; after a PICK a successful edit closes the form.
        PickFirst(f)
        f.LastNameTextBox.Text = "Rao"
        f.ButEdit.PerformClick()
        Assert.Equal("Admission Data Modified", f.MessageLabel.Text)
        ' The form is hidden once the edit succeeds.
        Assert.False(f.Visible)
        Dim s = StudentAdminClass.GetStudentByAdmNo("B7")
        ' The section stays B because the edit did not change it.
        Assert.Equal({"Rao", "B"}, {s.last_name, s.sec})
        Assert.NotEmpty(s.Photo)
    End Sub

    <Fact>
    Public Sub Dialogs_AddedEntryIsSelected_CasteNarrowsCategories()
        Dim f = Open(New frmAdminRegister)
        ' Each handler runs when its dialog opens: it types a new name, presses Add and closes the
        ' dialog.
        w.Dialogs("CasteForm") = Sub(d) AddAndClose(d, CType(d, CasteForm).NameTextBox, CType(d, CasteForm).AddButton, "C3")
        w.Dialogs("ReligionForm") = Sub(d) AddAndClose(d, CType(d, ReligionForm).NameTextBox, CType(d, ReligionForm).AddButton, "Jain")
        w.Dialogs("CasteCategoryForm") = Sub(d) AddAndClose(d, CType(d, CasteCategoryForm).NameTextBox, CType(d, CasteCategoryForm).AddButton, "GM")
        f.CasteNewButton.PerformClick()
        f.ReligionNewButton.PerformClick()
        Assert.Equal("C3", f.CasteTextBox.Text)
        Assert.Equal("Jain", f.ReligionTextBox.Text)
        Assert.Equal({"Hindu", "Jain", "NA"}, Shown(f.ReligionTextBox))
        f.CasteCategoryNewButton.PerformClick()
        Assert.Equal("GM", f.NationalityTextBox.Text)
        ' The new category is stored against C3, the caste that was selected when it was added.
        Assert.Equal("C3", Scalar("select casteName from castecategory where CasteCategoryName='GM'"))

        ' A user's choice of caste offers only that caste's categories.
        f.CasteTextBox.SelectedValue = "C1"
        ' Setting SelectedValue in code does not raise SelectionChangeCommitted, which only fires
        ' for user choices. The protected method is invoked by reflection to raise it.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.CasteTextBox, {EventArgs.Empty})
        ' C1 maps only to OBC, so SC drops out and only NA is added.
        Assert.Equal({"OBC", "NA"}, Shown(f.NationalityTextBox))
        ' A dialog closed with nothing added answers Cancel.
        w.Dialogs("CasteForm") = Sub(d) CType(d, CasteForm).CloseButton.PerformClick()
        Assert.Equal(DialogResult.Cancel, New CasteForm().ShowDialog())
    End Sub

    <Fact>
    Public Sub Allotment_SectionsAndRollNumbers_SavedBehindTheGate()
        ' The class-1 students are stored out of admission-number order, and one class-2 student
        ' must never appear.
        StoreStudent("S3", "Chitra", "1")
        StoreStudent("S1", "Zubin", "1")
        StoreStudent("S2", "Arun", "1")
        StoreStudent("S9", "Other", "2")
        Dim f = Open(New SectionRollNoAllotmentForm)
        ' Apply before a class is chosen has no students to number.
        f.RollNoRadioButton.Checked = True
        f.StartingNoTextBox.Text = "1"
        f.ApplyButton.PerformClick()
        f.SectionRadioButton.Checked = True
        ' Choosing class 1 loads its three rows in admission-number order, S1, S2, S3, not in the
        ' order they were stored.
        Combo(f, "ClassComboBox").Text = "1"
        Assert.Equal({"S1", "S2", "S3"}, Column(f, "admin_no1"))
        For Each r As DataGridViewRow In f.StudentsDataGridView.Rows
            ' Every class-1 row is given section A before saving.
            r.Cells("sec").Value = "A"
        Next

        f.SaveButton.PerformClick()
        ' Only the gate message appears, so the earlier Apply with no class raised none.
        Assert.Equal({"You can not save trail version."}, w.Messages)
        P_AdmnEntry = "Yes"
        f.SaveButton.PerformClick()
        Assert.Equal("Data Saved", w.Messages.Last)

        Combo(f, "SectionComboBox").Text = "A"
        f.RollNoRadioButton.Checked = True
        ' Roll numbers are then given in student-name order.
        Combo(f, "SortComboBox").Text = "Student Name"
        ' "x" is not a number, so Apply stops with a message and numbers nothing.
        f.StartingNoTextBox.Text = "x"
        f.ApplyButton.PerformClick()
        Assert.Equal("Starting Roll No is required", w.Messages.Last)
        f.StartingNoTextBox.Text = "1"
        f.ApplyButton.PerformClick()
        ' Starting at 1, the three rows in name order get 1, 2 and 3. The grid is read back sorted
        ' by roll number.
        Assert.Equal({"Arun:1", "Chitra:2", "Zubin:3"}, (From r As DataGridViewRow In f.StudentsDataGridView.Rows Order By r.Cells("rollNo").Value Select c = r.Cells("StudentName").Value & ":" & r.Cells("rollNo").Value).ToArray)

        ' A roll number typed twice is refused and the cell emptied.
        Dim g = f.StudentsDataGridView
        ' Row 0 is S2, which holds roll 1. S1 already holds 3, so typing 3 here collides.
        g.CurrentCell = g.Rows(0).Cells("rollNo")
        g.BeginEdit(True)
        g.EditingControl.Text = "3"
        g.EndEdit()
        Assert.Equal("Roll No already exists", w.Messages.Last)
        Assert.Equal(DBNull.Value, g.Rows(0).Cells("rollNo").Value)
        ' A free roll number stays.
        Dim n = w.Messages.Count
        g.BeginEdit(True)
        g.EditingControl.Text = "7"
        g.EndEdit()
        Assert.Equal(n, w.Messages.Count)
        Assert.Equal("7", g.Rows(0).Cells("rollNo").Value.ToString)
        ' This save writes the edited 7 along with the other roll numbers and sections.
        f.SaveButton.PerformClick()
        f.Close()

        Dim again = Open(New SectionRollNoAllotmentForm)
        Combo(again, "SectionComboBox").Text = "A"
        again.RollNoRadioButton.Checked = True
        Combo(again, "ClassComboBox").Text = "1"
        ' A fresh form reads back what was saved: S1 keeps 3, S2 has 7 and S3 keeps 2, all in
        ' section A.
        Assert.Equal({"S1:A:3", "S2:A:7", "S3:A:2"}, (From r As DataGridViewRow In again.StudentsDataGridView.Rows Order By r.Cells("admin_no1").Value Select c = r.Cells("admin_no1").Value & ":" & r.Cells("sec").Value & ":" & r.Cells("rollNo").Value).ToArray)
        ' Only class 1 was saved, so the class-2 student still has no section.
        Assert.Equal(DBNull.Value, Scalar("select sec from admission where admin_no1='S9'"))
    End Sub

    <Fact>
    Public Sub Lookups_OtherScreensMake_AndThePickedItem()
        StoreStudent("B7", "Asha", "2", "B")
        ' Filling the email and the middle and last names gives the full-name and email lookups
        ' something to return.
        Exec("update admission set Email='asha@example.org', middle_name='K', last_name='Rao' where admin_no1='B7'")
        Exec("insert into parents (admin_no1, fat_Name) values ('B7', 'Kiran')")
        Dim id As Integer = StudentAdminClass.GetAdminNoByAdmNo("B7")
        Assert.True(id > 0)
        ' An unknown admission number gives 0 from the key lookup and Nothing from the record
        ' lookups below.
        Assert.Equal(0, StudentAdminClass.GetAdminNoByAdmNo("X"))
        Assert.Null(StudentAdminClass.GetStudentNormalByAdmNo("X"))
        Assert.Null(StudentAdminClass.GetStudentByAdmNo("X"))
        Assert.Null(ParentInfoClass.GetParentByAdmNo("X"))
        Dim n = StudentAdminClass.GetStudentNormalByAdmNo("B7")
        Assert.Equal({id.ToString, "Asha", "2", "B", "English"}, {n.admin_no.ToString, n.first_name, n.yea, n.sec, n.medium})
        Assert.Equal({"asha@example.org", ""}, {StudentAdminClass.GetEmailByAdmNo("B7"), StudentAdminClass.GetEmailByAdmNo("X")})
        Dim name As String = "", cls As String = ""
        ' Key 0 finds no student, so the ByRef name and class stay empty.
        StudentAdminClass.GetStudentNameByAdminNo(0, name, cls)
        Assert.Equal({"", ""}, {name, cls})
        StudentAdminClass.GetStudentNameByAdminNo(id, name, cls)
        ' The full name joins first, middle and last name with single spaces.
        Assert.Equal({"Asha K Rao", "2"}, {name, cls})
        ' GetProfiles takes raw where-clause text that uses alias a, with the year joined in as a
        ' literal.
        Dim profiles = StudentAdminClass.GetProfiles(" Where a.academicyear = '" & Year & "' and a.yea='2' ")
        Assert.Equal({"B7", "Asha K Rao", "Kiran"}, {profiles.Rows(0)("AdminNo"), profiles.Rows(0)("StudentName"), profiles.Rows(0)("fat_Name")})
        Assert.Equal(0, StudentAdminClass.GetProfiles(" Where a.academicyear = 'none' ").Rows.Count)

        ' The fee screens hand the pick list a new item and read it back after OK.
        Dim item As New ListViewItem
        w.Dialogs("PickStudentsForm") = Sub(d)
                                            CType(d, PickStudentsForm).StudentsListView.Items(0).Selected = True
                                            CType(d, PickStudentsForm).OKButton.PerformClick()
                                        End Sub
        Assert.Equal(DialogResult.OK, New PickStudentsForm With {.StudentsSelected = item}.ShowDialog())
        ' After OK, the item handed in is filled in place: admission number as text, then name,
        ' key, class, section and medium in sub-items 1, 2, 4, 5 and 7.
        Assert.Equal({"B7", "Asha K Rao", id.ToString, "2", "B", "English"}, {item.Text, item.SubItems(1).Text, item.SubItems(2).Text, item.SubItems(4).Text, item.SubItems(5).Text, item.SubItems(7).Text})
    End Sub

    ' ---- helpers ----

    Private Shared Function Open(Of T As Form)(ByVal f As T) As T
        ' Show runs the form's load code, and DoEvents then drains pending window messages before
        ' the caller inspects the form.
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' This fills every field the save checks. Caste and category are chosen by SelectedValue, not
    ''' by text.
    ''' </summary>
    Private Shared Sub FillStudent(ByVal f As frmAdminRegister, ByVal admNo As String, ByVal name As String)
        f.IdNoTextBox.Text = admNo
        f.FirstNameTextBox.Text = name
        f.GenderComboBox.Text = "Male"
        f.MediumComboBox.Text = "English"
        f.AdmissionForComboBox.Text = "1"
        f.NewStudentRadioButton.Checked = True
        f.CasteTextBox.SelectedValue = "C1"
        f.NationalityTextBox.SelectedValue = "OBC"
    End Sub

    ' A student stored beforehand as the admission form stores one (photo serialized the same way).
    Private Shared Sub StoreStudent(ByVal admNo As String, ByVal name As String, ByVal cls As String, Optional ByVal sec As String = "")
        Dim ms As New IO.MemoryStream
        ' The 5x4 bitmap is serialized with BinaryFormatter, and that size is checked again after
        ' a pick.
        Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(ms, New Bitmap(5, 4))
        Dim p As New StudentAdminClass_Properties With {.admin_no1 = admNo, .academicyear = Year, .admindate = #6/1/2026#, .dob = #1/2/2015#,
            .effect_date = Today, .first_name = name, .middle_name = "", .last_name = "", .gender = "Female", .Admission_For = cls, .yea = cls,
            .joinedclass = cls, .grp = "", .sec = sec, .medium = "English", .category = "DayScholar", .caste = "C2", .religion = "Hindu",
            .nationality = "SC", .status = "A", .Photo = ms.ToArray}
        ' Insert should report exactly one row written.
        Assert.Equal(1, StudentAdminClass.Insert(p))
    End Sub

    Private Sub PickFirst(ByVal f As frmAdminRegister)
        ' The handler must be in place before Pick is clicked. It selects the first student listed
        ' and confirms with OK.
        w.Dialogs("PickStudentsForm") = Sub(d)
                                            CType(d, PickStudentsForm).StudentsListView.Items(0).Selected = True
                                            CType(d, PickStudentsForm).OKButton.PerformClick()
                                        End Sub
        f.PickButton.PerformClick()
    End Sub

    Private Shared Sub AddAndClose(ByVal d As Form, ByVal box As TextBox, ByVal add As Button, ByVal name As String)
        box.Text = name
        add.PerformClick()
        ' The dialog is closed after Add, so its ShowDialog returns to the caller.
        d.Close()
    End Sub

    ' The allotment form keeps its lists private: they are found by name, as the user sees them.
    Private Shared Function Combo(ByVal f As Form, ByVal name As String) As ComboBox
        ' Find searches nested containers too (True), and the first match is used.
        Return CType(f.Controls.Find(name, True)(0), ComboBox)
    End Function

    Private Shared Function Shown(ByVal c As ComboBox) As String()
        ' GetItemText gives the display text of bound items, so lists are compared as the user
        ' reads them.
        Return (From v In c.Items Select s = c.GetItemText(v)).ToArray
    End Function

    Private Shared Function Column(ByVal f As SectionRollNoAllotmentForm, ByVal name As String) As String()
        ' A DBNull cell converts to an empty string here.
        Return (From r As DataGridViewRow In f.StudentsDataGridView.Rows Select s = r.Cells(name).Value.ToString).ToArray
    End Function
End Class
