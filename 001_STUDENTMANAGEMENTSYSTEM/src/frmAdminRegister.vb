' Collects a student's admission details and parent information in a Windows form, and saves them
' through StudentAdminClass and ParentInfoClass. On load it fills the lookup lists. When
' Mod_Main.glbadmin holds an admission number, it reads that student back and switches from save
' to edit mode, and PickButton leads to the same edit path. Save and edit both validate with
' NullCheck, copy the controls into a StudentAdminClass_Properties object and serialize the photo
' into bytes, which FillStudentRecord later turns back into an image with ReadPhoto. Each binding
' of the caste, caste category and religion lists appends an NA row, and changing the caste
' rebinds the category list, so caste must be set before category.
Option Explicit On
Option Strict On

Imports System.Drawing.Image
Imports System.IO
Imports System.Drawing.Bitmap
Imports System.Drawing

''' <summary>
''' Form state lives in the controls, in AdminNo, and in flags shared through Mod_Main (glbadmin,
''' glbimmclose, acadamicyear, P_AdmnEntry), which other forms can set before opening this one.
''' </summary>
Public Class frmAdminRegister
    ''' <summary>
    ''' Internal admission key of the record last loaded by FillStudentRecord.
    ''' SaveParentButton_Click sends it as the parent record's admin_no, and it stays zero until a
    ''' record has been loaded in this form.
    ''' </summary>
    Private AdminNo As Integer
    
    ''' <summary>
    ''' Checks required fields in a fixed order and returns the message for the first one that is
    ''' missing, or an empty string when all pass; callers treat an empty result as valid. Example:
    ''' with both the admission number and the first name blank, only the admission message is
    ''' returned.
    ''' </summary>
    Private Function NullCheck() As String

        Dim Message As String = String.Empty

        If IdNoTextBox.Text = String.Empty Then
            Message = "Admission Should Be Filled."
        ElseIf (AcademicYearComboBox.SelectedIndex < 0) Then
            Message = "Academic Year Should Be Filled"
        ElseIf (FirstNameTextBox.Text = String.Empty) Then
            Message = "First Name Should Be Filled."
        ElseIf (GenderComboBox.SelectedIndex < 0) Then
            Message = "Gender Should Be Selected."
        ElseIf (MediumComboBox.Text = String.Empty) Then
            Message = "Medium Should Be Selected"
        ElseIf (AdmissionForComboBox.SelectedIndex < 0) Then
            Message = "Present Class Should Be Filled."
        ElseIf (NewStudentRadioButton.Checked = False) And (OldStudentRadioButton.Checked = False) Then
            Message = "New Student/Old Student should be selected."
        End If

        Return Message
    End Function
    ''' <summary>
    ''' Validates, builds the property object from the controls and inserts a new admission record.
    ''' </summary>
    Private Sub ButSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSave.Click

        ' Saving is blocked unless the entry flag in Mod_Main reads exactly "Yes".
        If Mod_Main.P_AdmnEntry <> "Yes" Then
            MessageBox.Show("You can not save trail version.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim message As String = NullCheck()
        If message <> String.Empty Then
            MessageLabel.Text = message
            Exit Sub
        End If
        ' With no photo nothing is written, so the stream stays empty and an empty byte array is
        ' stored; FillStudentRecord skips decoding when the stored array has length zero.
        Dim ms As New MemoryStream
        Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        If (picPhoto.Image Is Nothing) = True Then
        Else
            ' ReadPhoto parses this serialized layout by hand, so any change to how the image is
            ' written here must be matched there.
            bf.Serialize(ms, picPhoto.Image)
        End If
        
        Dim picData As Byte()
        picData = ms.ToArray

        ' The edit handler fills the object the same way, so a new field has to be added there and
        ' in FillStudentRecord as well, or it will not round-trip.
        Dim p As New StudentAdminClass_Properties
        p.admin_no1 = IdNoTextBox.Text
        p.academicyear = AcademicYearComboBox.Text
        p.admindate = AdminDatePicker.Value
        p.Admission_For = AdmissionForComboBox.Text
        p.first_name = FirstNameTextBox.Text
        p.middle_name = MiddleNameTextBox.Text
        p.last_name = LastNameTextBox.Text
        p.gender = GenderComboBox.Text
        p.dob = DOBDatePicker.Value
        ' Group and section are stored blank, and yea repeats the admission class.
        p.grp = ""
        p.yea = AdmissionForComboBox.Text
        p.sec = ""
        p.medium = MediumComboBox.Text
        p.category = CategoryComboBox.Text
        p.idmarks1 = IdMarks1TextBox.Text
        p.idmarks2 = IdMarks2TextBox.Text
        ' effect_date is today's date without the time part, whatever admission date was chosen.
        p.effect_date = Date.Now.Date
        p.caste = CasteTextBox.Text
        p.religion = ReligionTextBox.Text
        p.nationality = NationalityTextBox.Text
        p.optional_language = OptionalLangTextBox.Text
        p.address = AddressTextBox.Text
        p.city = CityTextBox.Text
        p.state = StateTextBox.Text
        p.country = CountryTextBox.Text
        p.Phone = PhoneNoTextBox.Text
        p.Mobile = MobileTextBox.Text
        p.Email = EmailTextBox.Text
        p.pre_school = PrevSchoolTextBox.Text
        ' Status is stored as "A" on both insert and modify.
        p.status = "A"
        p.Photo = picData
        p.joinedclass = joinedclassComboBox.Text

        ' A positive return is taken as success; on zero or less the label keeps its previous
        ' text.
        Dim i As Integer = StudentAdminClass.Insert(p)
        If i > 0 Then
            MessageLabel.Text = "Admission Data Saved"
            ButClear.Focus()
        End If
        
    End Sub
    ''' <summary>
    ''' Clears the form for the next entry but keeps medium, religion, category, country, state and
    ''' city, which ControlsClass.ClearControls would otherwise blank, and resets the academic year
    ''' to the global current year.
    ''' </summary>
    Private Sub RefreshControls()
        Dim mediumtxt As String = MediumComboBox.Text
        Dim religiontxt As String = ReligionTextBox.Text
        Dim casteCategorytxt As String = NationalityTextBox.Text
        Dim Categorytxt As String = CategoryComboBox.Text
        Dim Countrytxt As String = CountryTextBox.Text
        Dim Statetxt As String = StateTextBox.Text
        Dim citytext As String = CityTextBox.Text
        ControlsClass.ClearControls(Me)
        MediumComboBox.Text = mediumtxt
        ReligionTextBox.Text = religiontxt
        NationalityTextBox.Text = casteCategorytxt
        CategoryComboBox.Text = Categorytxt
        AcademicYearComboBox.Text = Mod_Main.acadamicyear
        CountryTextBox.Text = Countrytxt
        StateTextBox.Text = Statetxt
        CityTextBox.Text = citytext
        ' Setting caste to NA and running the caste handler rebinds the category box to NA's
        ' categories and selects NA, so the category value restored above does not survive.
        CasteTextBox.Text = "NA"
        CasteTextBox_SelectionChangeCommitted(Nothing, Nothing)
        NationalityTextBox.Text = "NA"
        MessageLabel.Text = ""
        IdNoTextBox.Focus()
    End Sub
    
    Private Sub ButClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButClear.Click
        RefreshControls()
    End Sub

    ''' <summary>
    ''' Uses the same validation and field copy as the save button, but updates the record through
    ''' StudentAdminClass.Modify.
    ''' </summary>
    Private Sub ButEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButEdit.Click
        Dim message As String = NullCheck()
        If message <> String.Empty Then
            MessageLabel.Text = message
            Exit Sub
        End If
        Dim ms As New MemoryStream
        Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        If (picPhoto.Image Is Nothing) = True Then
        Else
            bf.Serialize(ms, picPhoto.Image)
        End If

        Dim picData As Byte()
        picData = ms.ToArray

        Dim p As New StudentAdminClass_Properties
        p.admin_no1 = IdNoTextBox.Text
        p.academicyear = AcademicYearComboBox.Text
        p.admindate = AdminDatePicker.Value
        p.Admission_For = AdmissionForComboBox.Text
        p.first_name = FirstNameTextBox.Text
        p.middle_name = MiddleNameTextBox.Text
        p.last_name = LastNameTextBox.Text
        p.gender = GenderComboBox.Text
        p.dob = DOBDatePicker.Value
        p.grp = ""
        p.yea = AdmissionForComboBox.Text
        p.sec = ""
        p.medium = MediumComboBox.Text
        p.category = CategoryComboBox.Text
        p.idmarks1 = IdMarks1TextBox.Text
        p.idmarks2 = IdMarks2TextBox.Text
        p.effect_date = Date.Now.Date
        p.caste = CasteTextBox.Text
        p.religion = ReligionTextBox.Text
        p.nationality = NationalityTextBox.Text
        p.optional_language = OptionalLangTextBox.Text
        p.address = AddressTextBox.Text
        p.city = CityTextBox.Text
        p.state = StateTextBox.Text
        p.country = CountryTextBox.Text
        p.Phone = PhoneNoTextBox.Text
        p.Mobile = MobileTextBox.Text
        p.Email = EmailTextBox.Text
        p.pre_school = PrevSchoolTextBox.Text
        p.status = "A"
        p.Photo = picData
        p.joinedclass = joinedclassComboBox.Text
        
        Dim i As Integer = StudentAdminClass.Modify(p)
        If i > 0 Then
            MessageLabel.Text = "Admission Data Modified"
            ButClear.Focus()
            ' glbimmclose is set when the form was opened for a given student or a student was
            ' picked. After a successful change, both flags are reset and the form closes.
            If Mod_Main.glbimmclose = True Then
                Mod_Main.glbimmclose = False
                Mod_Main.glbadmin = ""
                Me.Close()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Binds the lookup lists, then decides between new-entry mode and edit mode from
    ''' Mod_Main.glbadmin.
    ''' </summary>
    Private Sub frmAdminRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Add Items to Controls
        Mod_Main.Items_Add_Query("select ACADEMIC from ACADEMIC", Me.AcademicYearComboBox, 0, Mod_Main.ControlNameAddEnum.ComboBox, 1)
        ' Both class lists come from the same cls table, so the admission class and the joined
        ' class offer the same choices.
        Mod_Main.Items_Add_Query("select cls from cls", Me.AdmissionForComboBox, 0, Mod_Main.ControlNameAddEnum.ComboBox, 1)
        Mod_Main.Items_Add_Query("select cls from cls", Me.joinedclassComboBox, 0, Mod_Main.ControlNameAddEnum.ComboBox, 1)
        Mod_Main.Items_Add_Query("select MEDIUM from MEDIUM", Me.MediumComboBox, 0, Mod_Main.ControlNameAddEnum.ComboBox, 1)

        Try
            Dim religions As DataTable = ReligionClass.GetReligions().Tables(0)

            ' An NA row is appended to the database list and selected, so the box has a value even
            ' when the table has no rows.
            Dim religion As DataRow = religions.NewRow()
            religion("religion") = "NA"
            religions.Rows.Add(religion)
            ReligionTextBox.DataSource = religions
            ReligionTextBox.DisplayMember = "religion"
            ReligionTextBox.ValueMember = "religion"
            ReligionTextBox.SelectedValue = "NA"

            Dim castes As DataTable = CasteClass.GetCastes().Tables(0)
            Dim cast As DataRow = castes.NewRow()
            cast("casteName") = "NA"
            castes.Rows.Add(cast)
            CasteTextBox.DataSource = castes
            CasteTextBox.DisplayMember = "casteName"
            CasteTextBox.ValueMember = "casteName"
            CasteTextBox.SelectedValue = "NA"
            ' Runs the caste handler directly to bind the category box for NA, because setting
            ' SelectedValue in code does not raise SelectionChangeCommitted.
            CasteTextBox_SelectionChangeCommitted(Nothing, Nothing)
        Catch ex As Exception
            ' A failure in any lookup leaves the later boxes unbound; the error text goes to the
            ' label and loading continues.
            MessageLabel.Text = ex.Message
        End Try



        AcademicYearComboBox.Text = Mod_Main.acadamicyear
        ' A non-empty glbadmin means the form was opened to edit that admission number.
        ' glbimmclose makes a successful edit close the form, and glbadmin is cleared so the next
        ' opening starts in new-entry mode.
        If Mod_Main.glbadmin <> "" Then
            Me.IdNoTextBox.Text = Mod_Main.glbadmin
            Mod_Main.glbimmclose = True
            FillStudentRecord()
            Mod_Main.glbadmin = ""
        Else
            ' In new-entry mode only Save is visible.
            ButSave.Visible = True
            ButEdit.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Loads the student for the admission number in IdNoTextBox into the controls and switches to
    ''' edit mode; if no student is found, nothing on the form changes.
    ''' </summary>
    Private Sub FillStudentRecord()
        Dim student As StudentAdminClass_Properties = StudentAdminClass.GetStudentByAdmNo(IdNoTextBox.Text)
        If Not (student Is Nothing) Then
            AdminNo = student.admin_no
            ' A student whose admission class equals the joined class counts as new. Checking a
            ' radio button runs its CheckedChanged handler, which changes the joined class box,
            ' but the stored joined class assigned further down overwrites it.
            If student.Admission_For = student.joinedclass Then
                NewStudentRadioButton.Checked = True
            Else
                OldStudentRadioButton.Checked = True
            End If
            AdminDatePicker.Value = student.admindate
            AdmissionForComboBox.Text = student.Admission_For
            FirstNameTextBox.Text = student.first_name
            MiddleNameTextBox.Text = student.middle_name
            LastNameTextBox.Text = student.last_name
            GenderComboBox.Text = student.gender
            DOBDatePicker.Value = student.dob
            MediumComboBox.Text = student.medium
            CategoryComboBox.Text = student.category
            ' Called directly so the optional language box is enabled, or disabled and cleared, to
            ' match the loaded category. The language is assigned afterwards, so clearing it for a
            ' day scholar cannot wipe the stored value.
            CategoryComboBox_SelectionChangeCommitted(Nothing, Nothing)
            IdMarks1TextBox.Text = student.idmarks1
            IdMarks2TextBox.Text = student.idmarks2
            CasteTextBox.Text = student.caste
            ' Caste must be set and its handler run before the category is assigned, because the
            ' handler rebinds the category list and selects NA.
            CasteTextBox_SelectionChangeCommitted(Nothing, Nothing)
            ReligionTextBox.Text = student.religion
            NationalityTextBox.Text = student.nationality
            If student.optional_language <> "" Then
                OptionalLangTextBox.Text = student.optional_language
            End If
            AddressTextBox.Text = student.address
            CityTextBox.Text = student.city
            StateTextBox.Text = student.state
            CountryTextBox.Text = student.country
            PhoneNoTextBox.Text = student.Phone
            MobileTextBox.Text = student.Mobile
            EmailTextBox.Text = student.Email
            PrevSchoolTextBox.Text = student.pre_school
            joinedclassComboBox.Text = student.joinedclass
            Dim picData() As Byte = student.Photo

            ' An empty array means no photo was saved, so whatever image the box already shows
            ' stays there.
            If picData.Length > 0 Then
                Dim photo As Image = ReadPhoto(picData)
                picPhoto.Image = photo
            End If
            ButSave.Visible = False
            ButEdit.Visible = True
        End If
    End Sub

    ' Reads the image bytes out of the stored serialized photo record
    ' without materialising any serialized types.
    Private Shared Function ReadPhoto(ByVal picData As Byte()) As Image
        ' Expects the layout written by serializing the image in the save and edit handlers. Any
        ' byte that does not match raises InvalidDataException, which propagates to the caller.
        Using reader As New BinaryReader(New MemoryStream(picData, False))
            ' Header: record type, root id, header id, major and minor version
            If reader.ReadByte() <> 0 Then Throw New InvalidDataException()
            ' Skips the four 32-bit header fields that follow the record type byte.
            reader.ReadBytes(16)
            ' Library record
            If reader.ReadByte() <> 12 Then Throw New InvalidDataException()
            ' Skips the library id and its name; BinaryReader.ReadString reads a string prefixed
            ' by its 7-bit encoded length.
            reader.ReadInt32()
            reader.ReadString()
            ' Image class record with its single "Data" byte array member
            If reader.ReadByte() <> 5 Then Throw New InvalidDataException()
            ' Skips the object id and class name; the class must then declare exactly one member,
            ' named Data.
            reader.ReadInt32()
            reader.ReadString()
            If reader.ReadInt32() <> 1 OrElse reader.ReadString() <> "Data" Then Throw New InvalidDataException()
            ' The two type bytes of the Data member must be 7 and 2, after which the library id is
            ' skipped.
            If reader.ReadByte() <> 7 OrElse reader.ReadByte() <> 2 Then Throw New InvalidDataException()
            reader.ReadInt32()
            ' A record of type 9 may come before the array; its 32-bit id is skipped and the
            ' following byte is read as the record type instead.
            Dim recordType As Byte = reader.ReadByte()
            If recordType = 9 Then
                reader.ReadInt32()
                recordType = reader.ReadByte()
            End If
            ' Byte array record
            If recordType <> 15 Then Throw New InvalidDataException()
            reader.ReadInt32()
            ' The length follows the array's object id. A negative length is rejected before the
            ' element type byte is read, and that byte must be 2.
            Dim length As Integer = reader.ReadInt32()
            If length < 0 OrElse reader.ReadByte() <> 2 Then Throw New InvalidDataException()
            ' The MemoryStream is left open because an image created with Image.FromStream needs
            ' its stream for as long as the image is used.
            Return Image.FromStream(New MemoryStream(reader.ReadBytes(length)))
        End Using
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A cancelled dialog leaves the photo unchanged; a file that cannot be opened as a bitmap
    ''' shows its error in a message box.
    ''' </summary>
    Private Sub PhotoLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PhotoLinkLabel.LinkClicked
        Try
            If (OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel) Then
                picPhoto.Image = New System.Drawing.Bitmap(OpenFileDialog1.FileName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Removes the photo, so the next save or edit stores an empty byte array.
        picPhoto.Image = Nothing
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Parent details are fetched only when the second tab is selected and an admission number
        ' has been entered. When no parent record exists, the boxes keep whatever they showed
        ' before.
        If TabControl1.SelectedIndex = 1 Then
            If IdNoTextBox.Text <> String.Empty Then
                Dim parentDetails As ParentInfoClass_Properties = ParentInfoClass.GetParentByAdmNo(IdNoTextBox.Text)
                If Not parentDetails Is Nothing Then
                    FatherNameTextBox.Text = parentDetails.fat_Name
                    FatherQualificationTextBox.Text = parentDetails.fat_Qualification
                    FatherOccupationTextBox.Text = parentDetails.fat_Occupation
                    FatherPhoneTextBox.Text = parentDetails.fat_Phone
                    FatherMobileTextBox.Text = parentDetails.fat_Mobile
                    FatherEmailTextBox.Text = parentDetails.fat_Email
                    FatherAnnualIncomeTextBox.Text = CStr(parentDetails.fat_AnnualIncome)

                    MotherNameTextBox.Text = parentDetails.mot_Name
                    MotherQualificationTextBox.Text = parentDetails.mot_Qualification
                    MotherOccupationTextBox.Text = parentDetails.mot_Occupation
                    MotherPhoneTextBox.Text = parentDetails.mot_Phone
                    MotherMobileTextBox.Text = parentDetails.mot_Mobile
                    MotherEmailTextBox.Text = parentDetails.mot_Email
                    MotherAnnualIncomeTextBox.Text = CStr(parentDetails.mot_AnnualIncome)

                    GuardianNameTextBox.Text = parentDetails.gua_Name
                    GuardianRelationshipTextBox.Text = parentDetails.gua_Relationship
                    GuardianQualifiationTextBox.Text = parentDetails.gua_Qualification
                    GuardianOccupationTextBox.Text = parentDetails.gua_Occupation
                    GuardianPhoneTextBox.Text = parentDetails.gua_Phone
                    GuardianMobileTextBox.Text = parentDetails.gua_Mobile
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves parent details against the typed admission number and the AdminNo of the last loaded
    ''' student, inserting or updating through a single call.
    ''' </summary>
    Private Sub SaveParentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveParentButton.Click

        If Mod_Main.P_AdmnEntry <> "Yes" Then
            MessageBox.Show("You can not save trail version.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If IdNoTextBox.Text = String.Empty Then
            MessageLabel.Text = "Admission No is required."
            Exit Sub
        End If
        ' Income fields may be blank, but any text present must be numeric. Example: "12000"
        ' passes, while "12k" stops the save with the income message.
        If (FatherAnnualIncomeTextBox.Text <> String.Empty And Not IsNumeric(FatherAnnualIncomeTextBox.Text)) Or (MotherAnnualIncomeTextBox.Text <> String.Empty And Not IsNumeric(MotherAnnualIncomeTextBox.Text)) Then
            MessageLabel.Text = "Annual Income should be a number."
            Exit Sub
        End If
        Dim P As New ParentInfoClass_Properties
        P.admin_no = AdminNo
        P.admin_no1 = IdNoTextBox.Text
        P.fat_Name = FatherNameTextBox.Text
        P.fat_Qualification = FatherQualificationTextBox.Text
        P.fat_Occupation = FatherOccupationTextBox.Text
        P.fat_Phone = FatherPhoneTextBox.Text
        P.fat_Mobile = FatherMobileTextBox.Text
        P.fat_Email = FatherEmailTextBox.Text
        ' A blank income is not assigned, so the property keeps the value a new object starts
        ' with.
        If FatherAnnualIncomeTextBox.Text <> String.Empty Then
            P.fat_AnnualIncome = CDbl(FatherAnnualIncomeTextBox.Text)
        End If
        P.mot_Name = MotherNameTextBox.Text
        P.mot_Qualification = MotherQualificationTextBox.Text
        P.mot_Occupation = MotherOccupationTextBox.Text
        P.mot_Phone = MotherPhoneTextBox.Text
        P.mot_Mobile = MotherMobileTextBox.Text
        P.mot_Email = MotherEmailTextBox.Text
        If MotherAnnualIncomeTextBox.Text <> String.Empty Then
            P.mot_AnnualIncome = CDbl(MotherAnnualIncomeTextBox.Text)
        End If

        P.gua_Name = GuardianNameTextBox.Text
        P.gua_Relationship = GuardianRelationshipTextBox.Text
        P.gua_Qualification = GuardianQualifiationTextBox.Text
        P.gua_Occupation = GuardianOccupationTextBox.Text
        P.gua_Phone = GuardianPhoneTextBox.Text
        P.gua_Mobile = GuardianMobileTextBox.Text

        ' A positive count means success; otherwise the label is left unchanged.
        Dim I As Integer = ParentInfoClass.Insert_Modify(P)
        If I > 0 Then
            MessageLabel.Text = "Parent Information Saved"
        End If

    End Sub

   
    Private Sub PhoneNoTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PhoneNoTextBox.KeyPress
        ' Lets through digits 0 to 9 (codes 48 to 57), backspace, space and comma, and swallows
        ' any other key by setting Handled. Example: "98765, 43210" can be typed, but "-" or "+"
        ' cannot.
        If (Not ((e.KeyChar >= Chr(48)) And (e.KeyChar <= Chr(57)))) And Not (e.KeyChar = Chr(Keys.Back)) And (e.KeyChar <> Chr(32)) Then
            If e.KeyChar <> Chr(44) Then e.Handled = True ' Also allow comma
        End If
    End Sub

    Private Sub MobileTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MobileTextBox.KeyPress
        ' Uses the same key filter as the phone box.
        If (Not ((e.KeyChar >= Chr(48)) And (e.KeyChar <= Chr(57)))) And Not (e.KeyChar = Chr(Keys.Back)) And (e.KeyChar <> Chr(32)) Then
            If e.KeyChar <> Chr(44) Then e.Handled = True ' Also allow comma
        End If
    End Sub

    Private Sub CategoryComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryComboBox.SelectionChangeCommitted
        ' The first list entry is treated as day scholar, which disables and clears the optional
        ' language box; any other choice enables it and moves focus there. FillStudentRecord also
        ' calls this with Nothing arguments.
        If CategoryComboBox.SelectedIndex = 0 Then 'Day Scholar
            HostlerLabel.Enabled = False
            OptionalLangTextBox.Enabled = False
            OptionalLangTextBox.Text = ""
        Else
            HostlerLabel.Enabled = True
            OptionalLangTextBox.Enabled = True
            OptionalLangTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the category box to the categories of the selected caste plus an NA row, and selects
    ''' NA. Load, RefreshControls and FillStudentRecord call it directly, since caste changes made
    ''' in code do not raise this event.
    ''' </summary>
    Private Sub CasteTextBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CasteTextBox.SelectionChangeCommitted

        Dim categories As DataTable = CasteCategoryClass.GetCategoryByCaste(CType(CasteTextBox.SelectedValue, String)).Tables(0)
        Dim category As DataRow = categories.NewRow()
        category("CasteCategoryName") = "NA"
        categories.Rows.Add(category)


        NationalityTextBox.DataSource = categories
        NationalityTextBox.DisplayMember = "CasteCategoryName"
        NationalityTextBox.ValueMember = "CasteCategoryName"

        NationalityTextBox.SelectedValue = "NA"
    End Sub

    Private Sub NewStudentRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewStudentRadioButton.CheckedChanged
        ' A new student joins in the class being admitted to, which is the same test
        ' FillStudentRecord uses, so the joined class is copied and locked.
        joinedclassComboBox.Enabled = False
        joinedclassComboBox.Text = AdmissionForComboBox.Text
    End Sub

    Private Sub OldStudentRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OldStudentRadioButton.CheckedChanged
        ' An old student's joined class is chosen by hand, so the box is unlocked and cleared.
        joinedclassComboBox.Enabled = True
        joinedclassComboBox.Text = ""
    End Sub

    Private Sub AdmissionForComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdmissionForComboBox.SelectionChangeCommitted
        ' Keeps the joined class in step with the admission class while New Student is checked.
        If NewStudentRadioButton.Checked Then
            joinedclassComboBox.Text = AdmissionForComboBox.Text
        End If
    End Sub

    Private Sub PickButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PickButton.Click
        ' Opens the picker with an empty ListViewItem for it to fill. On OK, the chosen item's
        ' text becomes the admission number and the record loads in edit mode, with glbimmclose
        ' set so that a successful edit closes the form.
        Dim frm As New PickStudentsForm()
        Dim LV As New ListViewItem
        frm.StudentsSelected = LV
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.IdNoTextBox.Text = frm.StudentsSelected.Text
            Mod_Main.glbimmclose = True
            FillStudentRecord()
            Mod_Main.glbadmin = ""
        Else
        End If

    End Sub


    Private Sub CasteNewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CasteNewButton.Click
        ' When a new caste is added in CasteForm, rebinds this box to a copy of that form's caste
        ' table plus an NA row and selects the new entry. Copying keeps the NA row out of the
        ' dialog's own table.
        Dim casteForm As New CasteForm()
        If casteForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not Me.CasteTextBox.Items.Contains(casteForm.LastAddedEntry) Then
                Dim castes As DataTable = casteForm.CastesData.Tables(0).Copy

                Dim cast As DataRow = castes.NewRow()
                cast("casteName") = "NA"
                castes.Rows.Add(cast)
                CasteTextBox.DataSource = castes
                CasteTextBox.DisplayMember = "casteName"
                CasteTextBox.ValueMember = "casteName"

                Me.CasteTextBox.Text = casteForm.LastAddedEntry
            End If
        End If
    End Sub

    Private Sub ReligionNewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReligionNewButton.Click
        ' Follows the same pattern as the caste button, for religions.
        Dim religionForm As New ReligionForm()
        If religionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not Me.ReligionTextBox.Items.Contains(religionForm.LastAddedEntry) Then
                Dim religions As DataTable = religionForm.ReligionsData.Tables(0).Copy
                Dim religion As DataRow = religions.NewRow()
                religion("religion") = "NA"
                religions.Rows.Add(religion)
                ReligionTextBox.DataSource = religions
                ReligionTextBox.DisplayMember = "religion"
                ReligionTextBox.ValueMember = "religion"


                Me.ReligionTextBox.Text = religionForm.LastAddedEntry
            End If
        End If
    End Sub

    Private Sub CasteCategoryNewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CasteCategoryNewButton.Click
        ' Passes the current caste to the category dialog, then rebinds the category box to a copy
        ' of the returned categories plus NA and selects the new entry.
        Dim casteCategory As New CasteCategoryForm()
        casteCategory.CasteName = Me.CasteTextBox.Text
        If casteCategory.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not Me.NationalityTextBox.Items.Contains(casteCategory.LastAddedEntry) Then
                Dim categories As DataTable = casteCategory.CategoriesData.Tables(0).Copy
                Dim category As DataRow = categories.NewRow()
                category("CasteCategoryName") = "NA"
                categories.Rows.Add(category)
                NationalityTextBox.DataSource = categories
                NationalityTextBox.DisplayMember = "CasteCategoryName"
                NationalityTextBox.ValueMember = "CasteCategoryName"

                Me.NationalityTextBox.Text = casteCategory.LastAddedEntry
            End If
        End If
    End Sub
End Class
