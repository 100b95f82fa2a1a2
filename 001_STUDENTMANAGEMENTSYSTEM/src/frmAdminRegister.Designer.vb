<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminRegister
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminRegister))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.IdMarks1TextBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.AdmissionForComboBox = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.AdminDatePicker = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.AcademicYearComboBox = New System.Windows.Forms.ComboBox
        Me.PrevSchoolTextBox = New System.Windows.Forms.TextBox
        Me.IdNoTextBox = New System.Windows.Forms.TextBox
        Me.FirstNameTextBox = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.DOBDatePicker = New System.Windows.Forms.DateTimePicker
        Me.Label25 = New System.Windows.Forms.Label
        Me.PhotoLinkLabel = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GenderComboBox = New System.Windows.Forms.ComboBox
        Me.MediumComboBox = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PickButton = New System.Windows.Forms.Button
        Me.OldStudentRadioButton = New System.Windows.Forms.RadioButton
        Me.NewStudentRadioButton = New System.Windows.Forms.RadioButton
        Me.CasteTextBox = New System.Windows.Forms.ComboBox
        Me.ReligionTextBox = New System.Windows.Forms.ComboBox
        Me.NationalityTextBox = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.joinedclassComboBox = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.EmailTextBox = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.MobileTextBox = New System.Windows.Forms.TextBox
        Me.ButClear = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.ButSave = New System.Windows.Forms.Button
        Me.ButEdit = New System.Windows.Forms.Button
        Me.PhoneNoTextBox = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.CountryTextBox = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.StateTextBox = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.CityTextBox = New System.Windows.Forms.TextBox
        Me.AddressTextBox = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.HostlerLabel = New System.Windows.Forms.Label
        Me.OptionalLangTextBox = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.IdMarks2TextBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox
        Me.LastNameTextBox = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.MiddleNameTextBox = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.picPhoto = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.SaveParentButton = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.GuardianPhoneTextBox = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.GuardianMobileTextBox = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.GuardianQualifiationTextBox = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.GuardianOccupationTextBox = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.GuardianRelationshipTextBox = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.GuardianNameTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.MotherAnnualIncomeTextBox = New NumericControl.NumericTextBox(Me.components)
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.MotherNameTextBox = New System.Windows.Forms.TextBox
        Me.MotherEmailTextBox = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.MotherQualificationTextBox = New System.Windows.Forms.TextBox
        Me.MotherMobileTextBox = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.MotherOccupationTextBox = New System.Windows.Forms.TextBox
        Me.MotherPhoneTextBox = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.FatherAnnualIncomeTextBox = New NumericControl.NumericTextBox(Me.components)
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.FatherNameTextBox = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.FatherQualificationTextBox = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.FatherOccupationTextBox = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.FatherEmailTextBox = New System.Windows.Forms.TextBox
        Me.FatherPhoneTextBox = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.FatherMobileTextBox = New System.Windows.Forms.TextBox
        Me.CasteNewButton = New System.Windows.Forms.Button
        Me.ReligionNewButton = New System.Windows.Forms.Button
        Me.CasteCategoryNewButton = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        '
        'IdMarks1TextBox
        '
        Me.IdMarks1TextBox.Location = New System.Drawing.Point(90, 208)
        Me.IdMarks1TextBox.MaxLength = 75
        Me.IdMarks1TextBox.Name = "IdMarks1TextBox"
        Me.IdMarks1TextBox.Size = New System.Drawing.Size(563, 20)
        Me.IdMarks1TextBox.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(7, 210)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Id Marks1:"
        '
        'AdmissionForComboBox
        '
        Me.AdmissionForComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AdmissionForComboBox.Location = New System.Drawing.Point(316, 64)
        Me.AdmissionForComboBox.Name = "AdmissionForComboBox"
        Me.AdmissionForComboBox.Size = New System.Drawing.Size(130, 21)
        Me.AdmissionForComboBox.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(7, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Admission Class:"
        '
        'AdminDatePicker
        '
        Me.AdminDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.AdminDatePicker.Location = New System.Drawing.Point(316, 36)
        Me.AdminDatePicker.Name = "AdminDatePicker"
        Me.AdminDatePicker.Size = New System.Drawing.Size(130, 20)
        Me.AdminDatePicker.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(229, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Admission Date:"
        '
        'AcademicYearComboBox
        '
        Me.AcademicYearComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AcademicYearComboBox.Enabled = False
        Me.AcademicYearComboBox.Items.AddRange(New Object() {"2006-07", "2007-08", "2008-09", "2009-10", "2010-11", "", ""})
        Me.AcademicYearComboBox.Location = New System.Drawing.Point(90, 9)
        Me.AcademicYearComboBox.Name = "AcademicYearComboBox"
        Me.AcademicYearComboBox.Size = New System.Drawing.Size(130, 21)
        Me.AcademicYearComboBox.TabIndex = 55
        '
        'PrevSchoolTextBox
        '
        Me.PrevSchoolTextBox.Location = New System.Drawing.Point(90, 382)
        Me.PrevSchoolTextBox.MaxLength = 75
        Me.PrevSchoolTextBox.Multiline = True
        Me.PrevSchoolTextBox.Name = "PrevSchoolTextBox"
        Me.PrevSchoolTextBox.Size = New System.Drawing.Size(562, 20)
        Me.PrevSchoolTextBox.TabIndex = 49
        '
        'IdNoTextBox
        '
        Me.IdNoTextBox.Location = New System.Drawing.Point(90, 36)
        Me.IdNoTextBox.MaxLength = 75
        Me.IdNoTextBox.Name = "IdNoTextBox"
        Me.IdNoTextBox.Size = New System.Drawing.Size(130, 20)
        Me.IdNoTextBox.TabIndex = 1
        '
        'FirstNameTextBox
        '
        Me.FirstNameTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FirstNameTextBox.Location = New System.Drawing.Point(90, 90)
        Me.FirstNameTextBox.MaxLength = 75
        Me.FirstNameTextBox.Name = "FirstNameTextBox"
        Me.FirstNameTextBox.Size = New System.Drawing.Size(130, 20)
        Me.FirstNameTextBox.TabIndex = 9
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(7, 385)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(87, 13)
        Me.Label33.TabIndex = 48
        Me.Label33.Text = "Previous School:"
        '
        'DOBDatePicker
        '
        Me.DOBDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DOBDatePicker.Location = New System.Drawing.Point(90, 147)
        Me.DOBDatePicker.Name = "DOBDatePicker"
        Me.DOBDatePicker.Size = New System.Drawing.Size(130, 20)
        Me.DOBDatePicker.TabIndex = 17
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(7, 151)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 13)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "D.O.B:"
        '
        'PhotoLinkLabel
        '
        Me.PhotoLinkLabel.AutoSize = True
        Me.PhotoLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.PhotoLinkLabel.Location = New System.Drawing.Point(473, 178)
        Me.PhotoLinkLabel.Name = "PhotoLinkLabel"
        Me.PhotoLinkLabel.Size = New System.Drawing.Size(45, 13)
        Me.PhotoLinkLabel.TabIndex = 50
        Me.PhotoLinkLabel.TabStop = True
        Me.PhotoLinkLabel.Text = "PHOTO"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(7, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Admin.No:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(7, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "First Name:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(7, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Academic.Year:"
        '
        'GenderComboBox
        '
        Me.GenderComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GenderComboBox.Items.AddRange(New Object() {"", "Male", "Female"})
        Me.GenderComboBox.Location = New System.Drawing.Point(316, 118)
        Me.GenderComboBox.Name = "GenderComboBox"
        Me.GenderComboBox.Size = New System.Drawing.Size(130, 21)
        Me.GenderComboBox.TabIndex = 15
        '
        'MediumComboBox
        '
        Me.MediumComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MediumComboBox.Location = New System.Drawing.Point(315, 148)
        Me.MediumComboBox.Name = "MediumComboBox"
        Me.MediumComboBox.Size = New System.Drawing.Size(130, 21)
        Me.MediumComboBox.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(236, 121)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Gender:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(7, 269)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Caste:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(235, 151)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Medium:"
        '
        'MessageLabel
        '
        Me.MessageLabel.BackColor = System.Drawing.Color.Transparent
        Me.MessageLabel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MessageLabel.Location = New System.Drawing.Point(18, 536)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(679, 16)
        Me.MessageLabel.TabIndex = 54
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Bitmap Files|*.bmp|Jpg Files|*.jpg|Gif Files|*.gif"
        Me.OpenFileDialog1.FilterIndex = 2
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Location = New System.Drawing.Point(563, 176)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(47, 13)
        Me.LinkLabel1.TabIndex = 49
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Remove"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(17, 15)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(679, 500)
        Me.TabControl1.TabIndex = 290
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.CasteCategoryNewButton)
        Me.TabPage1.Controls.Add(Me.ReligionNewButton)
        Me.TabPage1.Controls.Add(Me.CasteNewButton)
        Me.TabPage1.Controls.Add(Me.PickButton)
        Me.TabPage1.Controls.Add(Me.OldStudentRadioButton)
        Me.TabPage1.Controls.Add(Me.NewStudentRadioButton)
        Me.TabPage1.Controls.Add(Me.CasteTextBox)
        Me.TabPage1.Controls.Add(Me.ReligionTextBox)
        Me.TabPage1.Controls.Add(Me.NationalityTextBox)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.joinedclassComboBox)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.EmailTextBox)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.MobileTextBox)
        Me.TabPage1.Controls.Add(Me.ButClear)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.ButSave)
        Me.TabPage1.Controls.Add(Me.ButEdit)
        Me.TabPage1.Controls.Add(Me.PhoneNoTextBox)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.CountryTextBox)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.PrevSchoolTextBox)
        Me.TabPage1.Controls.Add(Me.StateTextBox)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.CityTextBox)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.AddressTextBox)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.HostlerLabel)
        Me.TabPage1.Controls.Add(Me.OptionalLangTextBox)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.IdMarks2TextBox)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.CategoryComboBox)
        Me.TabPage1.Controls.Add(Me.LastNameTextBox)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.MiddleNameTextBox)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.IdMarks1TextBox)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.FirstNameTextBox)
        Me.TabPage1.Controls.Add(Me.IdNoTextBox)
        Me.TabPage1.Controls.Add(Me.PhotoLinkLabel)
        Me.TabPage1.Controls.Add(Me.picPhoto)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.AcademicYearComboBox)
        Me.TabPage1.Controls.Add(Me.MediumComboBox)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.AdminDatePicker)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.GenderComboBox)
        Me.TabPage1.Controls.Add(Me.AdmissionForComboBox)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.DOBDatePicker)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(671, 474)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "STUDENT"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PickButton
        '
        Me.PickButton.FlatAppearance.BorderSize = 0
        Me.PickButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PickButton.ForeColor = System.Drawing.Color.Black
        Me.PickButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PickButton.ImageIndex = 6
        Me.PickButton.ImageList = Me.ImageList1
        Me.PickButton.Location = New System.Drawing.Point(308, 414)
        Me.PickButton.Name = "PickButton"
        Me.PickButton.Size = New System.Drawing.Size(63, 22)
        Me.PickButton.TabIndex = 292
        Me.PickButton.Text = "&PICK"
        Me.PickButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PickButton.UseVisualStyleBackColor = True
        '
        'OldStudentRadioButton
        '
        Me.OldStudentRadioButton.AutoSize = True
        Me.OldStudentRadioButton.Location = New System.Drawing.Point(325, 12)
        Me.OldStudentRadioButton.Name = "OldStudentRadioButton"
        Me.OldStudentRadioButton.Size = New System.Drawing.Size(81, 17)
        Me.OldStudentRadioButton.TabIndex = 291
        Me.OldStudentRadioButton.TabStop = True
        Me.OldStudentRadioButton.Text = "Old Student"
        Me.OldStudentRadioButton.UseVisualStyleBackColor = True
        '
        'NewStudentRadioButton
        '
        Me.NewStudentRadioButton.AutoSize = True
        Me.NewStudentRadioButton.Location = New System.Drawing.Point(232, 12)
        Me.NewStudentRadioButton.Name = "NewStudentRadioButton"
        Me.NewStudentRadioButton.Size = New System.Drawing.Size(87, 17)
        Me.NewStudentRadioButton.TabIndex = 290
        Me.NewStudentRadioButton.TabStop = True
        Me.NewStudentRadioButton.Text = "New Student"
        Me.NewStudentRadioButton.UseVisualStyleBackColor = True
        '
        'CasteTextBox
        '
        Me.CasteTextBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CasteTextBox.FormattingEnabled = True
        Me.CasteTextBox.Location = New System.Drawing.Point(90, 266)
        Me.CasteTextBox.Name = "CasteTextBox"
        Me.CasteTextBox.Size = New System.Drawing.Size(118, 21)
        Me.CasteTextBox.TabIndex = 29
        '
        'ReligionTextBox
        '
        Me.ReligionTextBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReligionTextBox.FormattingEnabled = True
        Me.ReligionTextBox.Location = New System.Drawing.Point(316, 265)
        Me.ReligionTextBox.Name = "ReligionTextBox"
        Me.ReligionTextBox.Size = New System.Drawing.Size(108, 21)
        Me.ReligionTextBox.TabIndex = 31
        '
        'NationalityTextBox
        '
        Me.NationalityTextBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NationalityTextBox.FormattingEnabled = True
        Me.NationalityTextBox.Location = New System.Drawing.Point(528, 265)
        Me.NationalityTextBox.Name = "NationalityTextBox"
        Me.NationalityTextBox.Size = New System.Drawing.Size(100, 21)
        Me.NationalityTextBox.TabIndex = 33
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(234, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Present Class:"
        '
        'joinedclassComboBox
        '
        Me.joinedclassComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.joinedclassComboBox.Location = New System.Drawing.Point(90, 64)
        Me.joinedclassComboBox.Name = "joinedclassComboBox"
        Me.joinedclassComboBox.Size = New System.Drawing.Size(130, 21)
        Me.joinedclassComboBox.TabIndex = 5
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(236, 358)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(35, 13)
        Me.Label36.TabIndex = 46
        Me.Label36.Text = "Email:"
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(316, 355)
        Me.EmailTextBox.MaxLength = 200
        Me.EmailTextBox.Name = "EmailTextBox"
        Me.EmailTextBox.Size = New System.Drawing.Size(337, 20)
        Me.EmailTextBox.TabIndex = 47
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(7, 358)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(41, 13)
        Me.Label35.TabIndex = 44
        Me.Label35.Text = "Mobile:"
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.ImageIndex = 4
        Me.Button1.ImageList = Me.ImageList1
        Me.Button1.Location = New System.Drawing.Point(236, 414)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(66, 22)
        Me.Button1.TabIndex = 53
        Me.Button1.Text = "E&XIT"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MobileTextBox
        '
        Me.MobileTextBox.Location = New System.Drawing.Point(90, 355)
        Me.MobileTextBox.MaxLength = 200
        Me.MobileTextBox.Name = "MobileTextBox"
        Me.MobileTextBox.Size = New System.Drawing.Size(130, 20)
        Me.MobileTextBox.TabIndex = 45
        '
        'ButClear
        '
        Me.ButClear.FlatAppearance.BorderSize = 0
        Me.ButClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButClear.ForeColor = System.Drawing.Color.Black
        Me.ButClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButClear.ImageIndex = 6
        Me.ButClear.ImageList = Me.ImageList1
        Me.ButClear.Location = New System.Drawing.Point(159, 414)
        Me.ButClear.Name = "ButClear"
        Me.ButClear.Size = New System.Drawing.Size(73, 22)
        Me.ButClear.TabIndex = 52
        Me.ButClear.Text = "&CLEAR"
        Me.ButClear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButClear.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(462, 328)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(41, 13)
        Me.Label34.TabIndex = 42
        Me.Label34.Text = "Phone:"
        '
        'ButSave
        '
        Me.ButSave.FlatAppearance.BorderSize = 0
        Me.ButSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSave.ForeColor = System.Drawing.Color.Black
        Me.ButSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButSave.ImageIndex = 0
        Me.ButSave.ImageList = Me.ImageList1
        Me.ButSave.Location = New System.Drawing.Point(91, 414)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(64, 22)
        Me.ButSave.TabIndex = 51
        Me.ButSave.Text = "&SAVE"
        Me.ButSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButSave.UseVisualStyleBackColor = True
        '
        'ButEdit
        '
        Me.ButEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButEdit.ForeColor = System.Drawing.Color.Black
        Me.ButEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButEdit.ImageIndex = 7
        Me.ButEdit.ImageList = Me.ImageList1
        Me.ButEdit.Location = New System.Drawing.Point(91, 415)
        Me.ButEdit.Name = "ButEdit"
        Me.ButEdit.Size = New System.Drawing.Size(64, 19)
        Me.ButEdit.TabIndex = 51
        Me.ButEdit.Text = "&EDIT"
        Me.ButEdit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PhoneNoTextBox
        '
        Me.PhoneNoTextBox.Location = New System.Drawing.Point(523, 326)
        Me.PhoneNoTextBox.MaxLength = 200
        Me.PhoneNoTextBox.Name = "PhoneNoTextBox"
        Me.PhoneNoTextBox.Size = New System.Drawing.Size(130, 20)
        Me.PhoneNoTextBox.TabIndex = 43
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(235, 327)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(46, 13)
        Me.Label31.TabIndex = 40
        Me.Label31.Text = "Country:"
        '
        'CountryTextBox
        '
        Me.CountryTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CountryTextBox.Location = New System.Drawing.Point(316, 325)
        Me.CountryTextBox.MaxLength = 200
        Me.CountryTextBox.Name = "CountryTextBox"
        Me.CountryTextBox.Size = New System.Drawing.Size(130, 20)
        Me.CountryTextBox.TabIndex = 41
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(7, 327)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(35, 13)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "State:"
        '
        'StateTextBox
        '
        Me.StateTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.StateTextBox.Location = New System.Drawing.Point(90, 325)
        Me.StateTextBox.MaxLength = 200
        Me.StateTextBox.Name = "StateTextBox"
        Me.StateTextBox.Size = New System.Drawing.Size(130, 20)
        Me.StateTextBox.TabIndex = 39
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(462, 299)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(27, 13)
        Me.Label29.TabIndex = 36
        Me.Label29.Text = "City:"
        '
        'CityTextBox
        '
        Me.CityTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CityTextBox.Location = New System.Drawing.Point(523, 297)
        Me.CityTextBox.MaxLength = 200
        Me.CityTextBox.Name = "CityTextBox"
        Me.CityTextBox.Size = New System.Drawing.Size(130, 20)
        Me.CityTextBox.TabIndex = 37
        '
        'AddressTextBox
        '
        Me.AddressTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AddressTextBox.Location = New System.Drawing.Point(90, 296)
        Me.AddressTextBox.MaxLength = 75
        Me.AddressTextBox.Name = "AddressTextBox"
        Me.AddressTextBox.Size = New System.Drawing.Size(355, 20)
        Me.AddressTextBox.TabIndex = 35
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(7, 298)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(48, 13)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "Address:"
        '
        'HostlerLabel
        '
        Me.HostlerLabel.AutoSize = True
        Me.HostlerLabel.BackColor = System.Drawing.Color.Transparent
        Me.HostlerLabel.Enabled = False
        Me.HostlerLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HostlerLabel.ForeColor = System.Drawing.Color.Black
        Me.HostlerLabel.Location = New System.Drawing.Point(235, 182)
        Me.HostlerLabel.Name = "HostlerLabel"
        Me.HostlerLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HostlerLabel.Size = New System.Drawing.Size(55, 13)
        Me.HostlerLabel.TabIndex = 22
        Me.HostlerLabel.Text = "Hostler Id:"
        '
        'OptionalLangTextBox
        '
        Me.OptionalLangTextBox.Enabled = False
        Me.OptionalLangTextBox.Location = New System.Drawing.Point(316, 180)
        Me.OptionalLangTextBox.MaxLength = 200
        Me.OptionalLangTextBox.Name = "OptionalLangTextBox"
        Me.OptionalLangTextBox.Size = New System.Drawing.Size(130, 20)
        Me.OptionalLangTextBox.TabIndex = 23
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(449, 270)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(82, 13)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "Caste Category:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(235, 269)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "Religion:"
        '
        'IdMarks2TextBox
        '
        Me.IdMarks2TextBox.Location = New System.Drawing.Point(90, 237)
        Me.IdMarks2TextBox.MaxLength = 75
        Me.IdMarks2TextBox.Name = "IdMarks2TextBox"
        Me.IdMarks2TextBox.Size = New System.Drawing.Size(563, 20)
        Me.IdMarks2TextBox.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(7, 239)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Id Marks2:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(7, 180)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "Category:"
        '
        'CategoryComboBox
        '
        Me.CategoryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryComboBox.Items.AddRange(New Object() {"DayScholar", "Residential"})
        Me.CategoryComboBox.Location = New System.Drawing.Point(91, 177)
        Me.CategoryComboBox.Name = "CategoryComboBox"
        Me.CategoryComboBox.Size = New System.Drawing.Size(130, 21)
        Me.CategoryComboBox.TabIndex = 21
        '
        'LastNameTextBox
        '
        Me.LastNameTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LastNameTextBox.Location = New System.Drawing.Point(90, 118)
        Me.LastNameTextBox.MaxLength = 75
        Me.LastNameTextBox.Name = "LastNameTextBox"
        Me.LastNameTextBox.Size = New System.Drawing.Size(130, 20)
        Me.LastNameTextBox.TabIndex = 13
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(7, 121)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(61, 13)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Last Name:"
        '
        'MiddleNameTextBox
        '
        Me.MiddleNameTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.MiddleNameTextBox.Location = New System.Drawing.Point(316, 90)
        Me.MiddleNameTextBox.MaxLength = 75
        Me.MiddleNameTextBox.Name = "MiddleNameTextBox"
        Me.MiddleNameTextBox.Size = New System.Drawing.Size(130, 20)
        Me.MiddleNameTextBox.TabIndex = 11
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(235, 92)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Middle Name:"
        '
        'picPhoto
        '
        Me.picPhoto.BackColor = System.Drawing.Color.Transparent
        Me.picPhoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPhoto.Location = New System.Drawing.Point(471, 39)
        Me.picPhoto.Name = "picPhoto"
        Me.picPhoto.Size = New System.Drawing.Size(137, 128)
        Me.picPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPhoto.TabIndex = 289
        Me.picPhoto.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SaveParentButton)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(671, 474)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "PARENT"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SaveParentButton
        '
        Me.SaveParentButton.FlatAppearance.BorderSize = 0
        Me.SaveParentButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveParentButton.ForeColor = System.Drawing.Color.Black
        Me.SaveParentButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveParentButton.ImageIndex = 0
        Me.SaveParentButton.ImageList = Me.ImageList1
        Me.SaveParentButton.Location = New System.Drawing.Point(35, 442)
        Me.SaveParentButton.Name = "SaveParentButton"
        Me.SaveParentButton.Size = New System.Drawing.Size(64, 22)
        Me.SaveParentButton.TabIndex = 0
        Me.SaveParentButton.Text = "&SAVE"
        Me.SaveParentButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveParentButton.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.GuardianPhoneTextBox)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.GuardianMobileTextBox)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.GuardianQualifiationTextBox)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.GuardianOccupationTextBox)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.GuardianRelationshipTextBox)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.GuardianNameTextBox)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 239)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(307, 197)
        Me.GroupBox3.TabIndex = 320
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Guardian"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(6, 139)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(41, 13)
        Me.Label51.TabIndex = 8
        Me.Label51.Text = "Phone:"
        '
        'GuardianPhoneTextBox
        '
        Me.GuardianPhoneTextBox.Location = New System.Drawing.Point(89, 136)
        Me.GuardianPhoneTextBox.MaxLength = 75
        Me.GuardianPhoneTextBox.Name = "GuardianPhoneTextBox"
        Me.GuardianPhoneTextBox.Size = New System.Drawing.Size(184, 20)
        Me.GuardianPhoneTextBox.TabIndex = 9
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(6, 169)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(41, 13)
        Me.Label52.TabIndex = 10
        Me.Label52.Text = "Mobile:"
        '
        'GuardianMobileTextBox
        '
        Me.GuardianMobileTextBox.Location = New System.Drawing.Point(89, 166)
        Me.GuardianMobileTextBox.MaxLength = 75
        Me.GuardianMobileTextBox.Name = "GuardianMobileTextBox"
        Me.GuardianMobileTextBox.Size = New System.Drawing.Size(184, 20)
        Me.GuardianMobileTextBox.TabIndex = 11
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(6, 79)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(68, 13)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "Qualification:"
        '
        'GuardianQualifiationTextBox
        '
        Me.GuardianQualifiationTextBox.Location = New System.Drawing.Point(89, 76)
        Me.GuardianQualifiationTextBox.MaxLength = 75
        Me.GuardianQualifiationTextBox.Name = "GuardianQualifiationTextBox"
        Me.GuardianQualifiationTextBox.Size = New System.Drawing.Size(184, 20)
        Me.GuardianQualifiationTextBox.TabIndex = 5
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(6, 109)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(65, 13)
        Me.Label50.TabIndex = 6
        Me.Label50.Text = "Occupation:"
        '
        'GuardianOccupationTextBox
        '
        Me.GuardianOccupationTextBox.Location = New System.Drawing.Point(89, 106)
        Me.GuardianOccupationTextBox.MaxLength = 75
        Me.GuardianOccupationTextBox.Name = "GuardianOccupationTextBox"
        Me.GuardianOccupationTextBox.Size = New System.Drawing.Size(184, 20)
        Me.GuardianOccupationTextBox.TabIndex = 7
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(6, 49)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(68, 13)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "Relationship:"
        '
        'GuardianRelationshipTextBox
        '
        Me.GuardianRelationshipTextBox.Location = New System.Drawing.Point(89, 46)
        Me.GuardianRelationshipTextBox.MaxLength = 75
        Me.GuardianRelationshipTextBox.Name = "GuardianRelationshipTextBox"
        Me.GuardianRelationshipTextBox.Size = New System.Drawing.Size(184, 20)
        Me.GuardianRelationshipTextBox.TabIndex = 3
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(6, 18)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(38, 13)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Name:"
        '
        'GuardianNameTextBox
        '
        Me.GuardianNameTextBox.Location = New System.Drawing.Point(89, 15)
        Me.GuardianNameTextBox.MaxLength = 75
        Me.GuardianNameTextBox.Name = "GuardianNameTextBox"
        Me.GuardianNameTextBox.Size = New System.Drawing.Size(184, 20)
        Me.GuardianNameTextBox.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.MotherAnnualIncomeTextBox)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.MotherNameTextBox)
        Me.GroupBox2.Controls.Add(Me.MotherEmailTextBox)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.MotherQualificationTextBox)
        Me.GroupBox2.Controls.Add(Me.MotherMobileTextBox)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.MotherOccupationTextBox)
        Me.GroupBox2.Controls.Add(Me.MotherPhoneTextBox)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Location = New System.Drawing.Point(325, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(307, 226)
        Me.GroupBox2.TabIndex = 319
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Mother"
        '
        'MotherAnnualIncomeTextBox
        '
        Me.MotherAnnualIncomeTextBox.AllowDecimal = False
        Me.MotherAnnualIncomeTextBox.Location = New System.Drawing.Point(89, 194)
        Me.MotherAnnualIncomeTextBox.Name = "MotherAnnualIncomeTextBox"
        Me.MotherAnnualIncomeTextBox.Size = New System.Drawing.Size(184, 20)
        Me.MotherAnnualIncomeTextBox.TabIndex = 13
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(6, 197)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(81, 13)
        Me.Label45.TabIndex = 12
        Me.Label45.Text = "Annual Income:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(6, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(38, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Name:"
        '
        'MotherNameTextBox
        '
        Me.MotherNameTextBox.Location = New System.Drawing.Point(89, 16)
        Me.MotherNameTextBox.MaxLength = 75
        Me.MotherNameTextBox.Name = "MotherNameTextBox"
        Me.MotherNameTextBox.Size = New System.Drawing.Size(184, 20)
        Me.MotherNameTextBox.TabIndex = 1
        '
        'MotherEmailTextBox
        '
        Me.MotherEmailTextBox.Location = New System.Drawing.Point(89, 166)
        Me.MotherEmailTextBox.MaxLength = 75
        Me.MotherEmailTextBox.Name = "MotherEmailTextBox"
        Me.MotherEmailTextBox.Size = New System.Drawing.Size(184, 20)
        Me.MotherEmailTextBox.TabIndex = 11
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(6, 49)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(68, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Qualification:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(6, 169)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(35, 13)
        Me.Label40.TabIndex = 10
        Me.Label40.Text = "Email:"
        '
        'MotherQualificationTextBox
        '
        Me.MotherQualificationTextBox.Location = New System.Drawing.Point(89, 46)
        Me.MotherQualificationTextBox.MaxLength = 75
        Me.MotherQualificationTextBox.Name = "MotherQualificationTextBox"
        Me.MotherQualificationTextBox.Size = New System.Drawing.Size(184, 20)
        Me.MotherQualificationTextBox.TabIndex = 3
        '
        'MotherMobileTextBox
        '
        Me.MotherMobileTextBox.Location = New System.Drawing.Point(89, 136)
        Me.MotherMobileTextBox.MaxLength = 75
        Me.MotherMobileTextBox.Name = "MotherMobileTextBox"
        Me.MotherMobileTextBox.Size = New System.Drawing.Size(184, 20)
        Me.MotherMobileTextBox.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(6, 79)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(65, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Occupation:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(6, 139)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(41, 13)
        Me.Label41.TabIndex = 8
        Me.Label41.Text = "Mobile:"
        '
        'MotherOccupationTextBox
        '
        Me.MotherOccupationTextBox.Location = New System.Drawing.Point(89, 76)
        Me.MotherOccupationTextBox.MaxLength = 75
        Me.MotherOccupationTextBox.Name = "MotherOccupationTextBox"
        Me.MotherOccupationTextBox.Size = New System.Drawing.Size(184, 20)
        Me.MotherOccupationTextBox.TabIndex = 5
        '
        'MotherPhoneTextBox
        '
        Me.MotherPhoneTextBox.Location = New System.Drawing.Point(89, 106)
        Me.MotherPhoneTextBox.MaxLength = 75
        Me.MotherPhoneTextBox.Name = "MotherPhoneTextBox"
        Me.MotherPhoneTextBox.Size = New System.Drawing.Size(184, 20)
        Me.MotherPhoneTextBox.TabIndex = 7
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(6, 109)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(41, 13)
        Me.Label42.TabIndex = 6
        Me.Label42.Text = "Phone:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FatherAnnualIncomeTextBox)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.FatherNameTextBox)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.FatherQualificationTextBox)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.FatherOccupationTextBox)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.FatherEmailTextBox)
        Me.GroupBox1.Controls.Add(Me.FatherPhoneTextBox)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.FatherMobileTextBox)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(307, 226)
        Me.GroupBox1.TabIndex = 318
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Father"
        '
        'FatherAnnualIncomeTextBox
        '
        Me.FatherAnnualIncomeTextBox.AllowDecimal = False
        Me.FatherAnnualIncomeTextBox.Location = New System.Drawing.Point(89, 194)
        Me.FatherAnnualIncomeTextBox.Name = "FatherAnnualIncomeTextBox"
        Me.FatherAnnualIncomeTextBox.Size = New System.Drawing.Size(184, 20)
        Me.FatherAnnualIncomeTextBox.TabIndex = 13
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(6, 197)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(81, 13)
        Me.Label43.TabIndex = 12
        Me.Label43.Text = "Annual Income:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(6, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(38, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Name:"
        '
        'FatherNameTextBox
        '
        Me.FatherNameTextBox.Location = New System.Drawing.Point(89, 15)
        Me.FatherNameTextBox.MaxLength = 75
        Me.FatherNameTextBox.Name = "FatherNameTextBox"
        Me.FatherNameTextBox.Size = New System.Drawing.Size(184, 20)
        Me.FatherNameTextBox.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(6, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(68, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Qualification:"
        '
        'FatherQualificationTextBox
        '
        Me.FatherQualificationTextBox.Location = New System.Drawing.Point(89, 45)
        Me.FatherQualificationTextBox.MaxLength = 75
        Me.FatherQualificationTextBox.Name = "FatherQualificationTextBox"
        Me.FatherQualificationTextBox.Size = New System.Drawing.Size(184, 20)
        Me.FatherQualificationTextBox.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(6, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Occupation:"
        '
        'FatherOccupationTextBox
        '
        Me.FatherOccupationTextBox.Location = New System.Drawing.Point(89, 75)
        Me.FatherOccupationTextBox.MaxLength = 75
        Me.FatherOccupationTextBox.Name = "FatherOccupationTextBox"
        Me.FatherOccupationTextBox.Size = New System.Drawing.Size(184, 20)
        Me.FatherOccupationTextBox.TabIndex = 5
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(6, 108)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(41, 13)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "Phone:"
        '
        'FatherEmailTextBox
        '
        Me.FatherEmailTextBox.Location = New System.Drawing.Point(89, 165)
        Me.FatherEmailTextBox.MaxLength = 75
        Me.FatherEmailTextBox.Name = "FatherEmailTextBox"
        Me.FatherEmailTextBox.Size = New System.Drawing.Size(184, 20)
        Me.FatherEmailTextBox.TabIndex = 11
        '
        'FatherPhoneTextBox
        '
        Me.FatherPhoneTextBox.Location = New System.Drawing.Point(89, 105)
        Me.FatherPhoneTextBox.MaxLength = 75
        Me.FatherPhoneTextBox.Name = "FatherPhoneTextBox"
        Me.FatherPhoneTextBox.Size = New System.Drawing.Size(184, 20)
        Me.FatherPhoneTextBox.TabIndex = 7
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(6, 168)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(35, 13)
        Me.Label37.TabIndex = 10
        Me.Label37.Text = "Email:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(6, 138)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(41, 13)
        Me.Label38.TabIndex = 8
        Me.Label38.Text = "Mobile:"
        '
        'FatherMobileTextBox
        '
        Me.FatherMobileTextBox.Location = New System.Drawing.Point(89, 135)
        Me.FatherMobileTextBox.MaxLength = 75
        Me.FatherMobileTextBox.Name = "FatherMobileTextBox"
        Me.FatherMobileTextBox.Size = New System.Drawing.Size(184, 20)
        Me.FatherMobileTextBox.TabIndex = 9
        '
        'CasteNewButton
        '
        Me.CasteNewButton.Location = New System.Drawing.Point(208, 265)
        Me.CasteNewButton.Name = "CasteNewButton"
        Me.CasteNewButton.Size = New System.Drawing.Size(24, 23)
        Me.CasteNewButton.TabIndex = 30
        Me.CasteNewButton.Text = "..."
        Me.CasteNewButton.UseVisualStyleBackColor = True
        '
        'ReligionNewButton
        '
        Me.ReligionNewButton.Location = New System.Drawing.Point(425, 264)
        Me.ReligionNewButton.Name = "ReligionNewButton"
        Me.ReligionNewButton.Size = New System.Drawing.Size(24, 23)
        Me.ReligionNewButton.TabIndex = 32
        Me.ReligionNewButton.Text = "..."
        Me.ReligionNewButton.UseVisualStyleBackColor = True
        '
        'CasteCategoryNewButton
        '
        Me.CasteCategoryNewButton.Location = New System.Drawing.Point(629, 263)
        Me.CasteCategoryNewButton.Name = "CasteCategoryNewButton"
        Me.CasteCategoryNewButton.Size = New System.Drawing.Size(24, 23)
        Me.CasteCategoryNewButton.TabIndex = 34
        Me.CasteCategoryNewButton.Text = "..."
        Me.CasteCategoryNewButton.UseVisualStyleBackColor = True
        '
        'frmAdminRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(715, 564)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MessageLabel)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminRegister"
        Me.Padding = New System.Windows.Forms.Padding(18, 0, 18, 12)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ADMISSION REGISTER"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ButClear As System.Windows.Forms.Button
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PrevSchoolTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IdNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents DOBDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents PhotoLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents picPhoto As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GenderComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MediumComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents AcademicYearComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AdminDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents AdmissionForComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents IdMarks1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents MiddleNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LastNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents IdMarks2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents HostlerLabel As System.Windows.Forms.Label
    Friend WithEvents OptionalLangTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents PhoneNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents CountryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents StateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents MobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MotherOccupationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents MotherQualificationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents MotherNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents FatherOccupationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents FatherQualificationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents FatherNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents FatherEmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents FatherMobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents FatherPhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents MotherEmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents MotherMobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents MotherPhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents GuardianQualifiationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents GuardianOccupationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents GuardianRelationshipTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents GuardianNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MotherAnnualIncomeTextBox As NumericControl.NumericTextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents FatherAnnualIncomeTextBox As NumericControl.NumericTextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents SaveParentButton As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents GuardianPhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents GuardianMobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ButEdit As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents joinedclassComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents NationalityTextBox As System.Windows.Forms.ComboBox
    Friend WithEvents ReligionTextBox As System.Windows.Forms.ComboBox
    Friend WithEvents CasteTextBox As System.Windows.Forms.ComboBox
    Friend WithEvents OldStudentRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents NewStudentRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PickButton As System.Windows.Forms.Button
    Friend WithEvents CasteNewButton As System.Windows.Forms.Button
    Friend WithEvents ReligionNewButton As System.Windows.Forms.Button
    Friend WithEvents CasteCategoryNewButton As System.Windows.Forms.Button
End Class
