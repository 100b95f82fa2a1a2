Partial Class frmschoolname
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip7 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubjectsContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaxMarksContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClassSubjectsContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSCHOOL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtadd = New System.Windows.Forms.TextBox()
        Me.txtadd1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtplace = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtphone = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.WebsiteTextBox = New System.Windows.Forms.TextBox()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.BrowseLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.DeleteLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShortName1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubjectListDataGridView = New System.Windows.Forms.DataGridView()
        Me.SaveSubjectButton = New System.Windows.Forms.Button()
        Me.SubjectTextBox = New System.Windows.Forms.TextBox()
        Me.ShortNameTextBox = New System.Windows.Forms.TextBox()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.SubjectsListView = New System.Windows.Forms.ListView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClassDataGridView = New System.Windows.Forms.DataGridView()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SectionDataGridView = New System.Windows.Forms.DataGridView()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtmedium = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ListView7 = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.txtgrp = New System.Windows.Forms.TextBox()
        Me.txtyear = New System.Windows.Forms.TextBox()
        Me.txtsec = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbmedium = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbyear = New System.Windows.Forms.ComboBox()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.ClassSubjectsListView = New System.Windows.Forms.ListView()
        Me.ClassSubjectCheckAllLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.MoveCheckedButton = New System.Windows.Forms.Button()
        Me.MoveAllButton = New System.Windows.Forms.Button()
        Me.cls_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShortName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PassMarks = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxMarks = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.orderNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IncInPer = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.nopweek = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.priority = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubjectsDataGridView = New System.Windows.Forms.DataGridView()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.ButSubject = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.SaveAsClassesListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ListView5 = New System.Windows.Forms.ListView()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ClassSubejctsListView = New System.Windows.Forms.ListView()
        Me.txtsubject = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtacdyr = New System.Windows.Forms.ComboBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ListView6 = New System.Windows.Forms.ListView()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.MediumComboBox = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ClassComboBox = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ExamNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MaxMarksTextBox = New NumericControl.NumericTextBox(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.OrderNoTextBox = New NumericControl.NumericTextBox(Me.components)
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GradesDataGridView = New System.Windows.Forms.DataGridView()
        Me.SaveExamTypesButton = New System.Windows.Forms.Button()
        Me.ClearExamNamesButton = New System.Windows.Forms.Button()
        Me.ExamsDeleteButton = New System.Windows.Forms.Button()
        Me.CopyToLabel = New System.Windows.Forms.Label()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.SaveAsClasses2ListView = New System.Windows.Forms.ListView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.examName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxMarks1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.orderNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EditBut = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ExamsDataGridView = New System.Windows.Forms.DataGridView()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.YearETComboBox = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ExamTypeTextBox = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ExamTypesListView = New System.Windows.Forms.ListView()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ClassETComboBox = New System.Windows.Forms.ComboBox()
        Me.MediumETComboBox = New System.Windows.Forms.ComboBox()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.SubjectListDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClassDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SectionDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubjectsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GradesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExamsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.ContextMenuStrip6.SuspendLayout()
        Me.ContextMenuStrip7.SuspendLayout()
        Me.SubjectsContextMenuStrip.SuspendLayout()
        Me.MaxMarksContextMenuStrip.SuspendLayout()
        Me.ClassSubjectsContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(860, 575)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtSCHOOL)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtadd)
        Me.TabPage1.Controls.Add(Me.txtadd1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtplace)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtphone)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtemail)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.WebsiteTextBox)
        Me.TabPage1.Controls.Add(Me.LogoPictureBox)
        Me.TabPage1.Controls.Add(Me.BrowseLinkLabel)
        Me.TabPage1.Controls.Add(Me.DeleteLinkLabel)
        Me.TabPage1.Controls.Add(Me.ButSave)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(852, 549)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "School"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "School Name:"
        '
        'txtSCHOOL
        '
        Me.txtSCHOOL.Location = New System.Drawing.Point(130, 15)
        Me.txtSCHOOL.Name = "txtSCHOOL"
        Me.txtSCHOOL.Size = New System.Drawing.Size(400, 20)
        Me.txtSCHOOL.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Address:"
        '
        'txtadd
        '
        Me.txtadd.Location = New System.Drawing.Point(130, 45)
        Me.txtadd.Name = "txtadd"
        Me.txtadd.Size = New System.Drawing.Size(400, 20)
        Me.txtadd.TabIndex = 3
        '
        'txtadd1
        '
        Me.txtadd1.Location = New System.Drawing.Point(130, 75)
        Me.txtadd1.Name = "txtadd1"
        Me.txtadd1.Size = New System.Drawing.Size(400, 20)
        Me.txtadd1.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "City/Town:"
        '
        'txtplace
        '
        Me.txtplace.Location = New System.Drawing.Point(130, 105)
        Me.txtplace.Name = "txtplace"
        Me.txtplace.Size = New System.Drawing.Size(250, 20)
        Me.txtplace.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Phone:"
        '
        'txtphone
        '
        Me.txtphone.Location = New System.Drawing.Point(130, 135)
        Me.txtphone.Name = "txtphone"
        Me.txtphone.Size = New System.Drawing.Size(250, 20)
        Me.txtphone.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "E-mail:"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(130, 165)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(250, 20)
        Me.txtemail.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 198)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Website:"
        '
        'WebsiteTextBox
        '
        Me.WebsiteTextBox.Location = New System.Drawing.Point(130, 195)
        Me.WebsiteTextBox.Name = "WebsiteTextBox"
        Me.WebsiteTextBox.Size = New System.Drawing.Size(250, 20)
        Me.WebsiteTextBox.TabIndex = 12
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LogoPictureBox.Location = New System.Drawing.Point(560, 15)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(150, 150)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoPictureBox.TabIndex = 13
        Me.LogoPictureBox.TabStop = False
        '
        'BrowseLinkLabel
        '
        Me.BrowseLinkLabel.AutoSize = True
        Me.BrowseLinkLabel.Location = New System.Drawing.Point(560, 172)
        Me.BrowseLinkLabel.Name = "BrowseLinkLabel"
        Me.BrowseLinkLabel.TabIndex = 14
        Me.BrowseLinkLabel.TabStop = True
        Me.BrowseLinkLabel.Text = "Browse"
        '
        'DeleteLinkLabel
        '
        Me.DeleteLinkLabel.AutoSize = True
        Me.DeleteLinkLabel.Location = New System.Drawing.Point(640, 172)
        Me.DeleteLinkLabel.Name = "DeleteLinkLabel"
        Me.DeleteLinkLabel.TabIndex = 15
        Me.DeleteLinkLabel.TabStop = True
        Me.DeleteLinkLabel.Text = "Delete"
        '
        'ButSave
        '
        Me.ButSave.Location = New System.Drawing.Point(130, 235)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(75, 23)
        Me.ButSave.TabIndex = 16
        Me.ButSave.Text = "Save"
        Me.ButSave.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(215, 235)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.SubjectListDataGridView)
        Me.TabPage8.Controls.Add(Me.SaveSubjectButton)
        Me.TabPage8.Controls.Add(Me.SubjectTextBox)
        Me.TabPage8.Controls.Add(Me.ShortNameTextBox)
        Me.TabPage8.Controls.Add(Me.SubjectsListView)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(852, 549)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "Subjects"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'SubjectListDataGridView
        '
        Me.SubjectListDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SubjectListDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.ShortName1})
        Me.SubjectListDataGridView.ContextMenuStrip = Me.SubjectsContextMenuStrip
        Me.SubjectListDataGridView.Location = New System.Drawing.Point(12, 12)
        Me.SubjectListDataGridView.Name = "SubjectListDataGridView"
        Me.SubjectListDataGridView.Size = New System.Drawing.Size(420, 450)
        Me.SubjectListDataGridView.TabIndex = 0
        '
        'SaveSubjectButton
        '
        Me.SaveSubjectButton.Location = New System.Drawing.Point(12, 470)
        Me.SaveSubjectButton.Name = "SaveSubjectButton"
        Me.SaveSubjectButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveSubjectButton.TabIndex = 1
        Me.SaveSubjectButton.Text = "Save"
        Me.SaveSubjectButton.UseVisualStyleBackColor = True
        '
        'SubjectTextBox
        '
        Me.SubjectTextBox.Location = New System.Drawing.Point(460, 12)
        Me.SubjectTextBox.Name = "SubjectTextBox"
        Me.SubjectTextBox.Size = New System.Drawing.Size(200, 20)
        Me.SubjectTextBox.TabIndex = 2
        Me.SubjectTextBox.Visible = False
        '
        'ShortNameTextBox
        '
        Me.ShortNameTextBox.Location = New System.Drawing.Point(460, 40)
        Me.ShortNameTextBox.Name = "ShortNameTextBox"
        Me.ShortNameTextBox.Size = New System.Drawing.Size(200, 20)
        Me.ShortNameTextBox.TabIndex = 3
        Me.ShortNameTextBox.Visible = False
        '
        'SubjectsListView
        '
        Me.SubjectsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader15})
        Me.SubjectsListView.FullRowSelect = True
        Me.SubjectsListView.HideSelection = False
        Me.SubjectsListView.Location = New System.Drawing.Point(460, 70)
        Me.SubjectsListView.Name = "SubjectsListView"
        Me.SubjectsListView.Size = New System.Drawing.Size(240, 150)
        Me.SubjectsListView.TabIndex = 4
        Me.SubjectsListView.UseCompatibleStateImageBehavior = False
        Me.SubjectsListView.View = System.Windows.Forms.View.Details
        Me.SubjectsListView.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ClassDataGridView)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.SectionDataGridView)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.txtmedium)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.ListView7)
        Me.TabPage2.Controls.Add(Me.ListView1)
        Me.TabPage2.Controls.Add(Me.txtgrp)
        Me.TabPage2.Controls.Add(Me.txtyear)
        Me.TabPage2.Controls.Add(Me.txtsec)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.ListView2)
        Me.TabPage2.Controls.Add(Me.ListView3)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(852, 549)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Classes and Sections"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ClassDataGridView
        '
        Me.ClassDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ClassDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        Me.ClassDataGridView.ContextMenuStrip = Me.ContextMenuStrip2
        Me.ClassDataGridView.Location = New System.Drawing.Point(12, 12)
        Me.ClassDataGridView.Name = "ClassDataGridView"
        Me.ClassDataGridView.Size = New System.Drawing.Size(200, 400)
        Me.ClassDataGridView.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 420)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 23)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Save Classes"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'SectionDataGridView
        '
        Me.SectionDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SectionDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5})
        Me.SectionDataGridView.ContextMenuStrip = Me.ContextMenuStrip3
        Me.SectionDataGridView.Location = New System.Drawing.Point(230, 12)
        Me.SectionDataGridView.Name = "SectionDataGridView"
        Me.SectionDataGridView.Size = New System.Drawing.Size(200, 400)
        Me.SectionDataGridView.TabIndex = 2
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(230, 420)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Save Sections"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtmedium
        '
        Me.txtmedium.Location = New System.Drawing.Point(450, 12)
        Me.txtmedium.Name = "txtmedium"
        Me.txtmedium.Size = New System.Drawing.Size(150, 20)
        Me.txtmedium.TabIndex = 4
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(610, 10)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Add"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'ListView7
        '
        Me.ListView7.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8})
        Me.ListView7.ContextMenuStrip = Me.ContextMenuStrip5
        Me.ListView7.FullRowSelect = True
        Me.ListView7.HideSelection = False
        Me.ListView7.Location = New System.Drawing.Point(450, 40)
        Me.ListView7.Name = "ListView7"
        Me.ListView7.Size = New System.Drawing.Size(235, 372)
        Me.ListView7.TabIndex = 6
        Me.ListView7.UseCompatibleStateImageBehavior = False
        Me.ListView7.View = System.Windows.Forms.View.Details
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(700, 40)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(140, 372)
        Me.ListView1.TabIndex = 7
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'txtgrp
        '
        Me.txtgrp.Location = New System.Drawing.Point(700, 12)
        Me.txtgrp.Name = "txtgrp"
        Me.txtgrp.Size = New System.Drawing.Size(140, 20)
        Me.txtgrp.TabIndex = 8
        Me.txtgrp.Visible = False
        '
        'txtyear
        '
        Me.txtyear.Location = New System.Drawing.Point(12, 455)
        Me.txtyear.Name = "txtyear"
        Me.txtyear.Size = New System.Drawing.Size(200, 20)
        Me.txtyear.TabIndex = 9
        Me.txtyear.Visible = False
        '
        'txtsec
        '
        Me.txtsec.Location = New System.Drawing.Point(230, 455)
        Me.txtsec.Name = "txtsec"
        Me.txtsec.Size = New System.Drawing.Size(200, 20)
        Me.txtsec.TabIndex = 10
        Me.txtsec.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(340, 420)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Add"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(450, 420)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(110, 60)
        Me.ListView2.TabIndex = 12
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.Visible = False
        '
        'ListView3
        '
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListView3.FullRowSelect = True
        Me.ListView3.HideSelection = False
        Me.ListView3.Location = New System.Drawing.Point(575, 420)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(110, 60)
        Me.ListView3.TabIndex = 13
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        Me.ListView3.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(765, 499)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 14
        Me.Button5.Text = "Close"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.cmbmedium)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.cmbyear)
        Me.TabPage3.Controls.Add(Me.ClassSubjectsListView)
        Me.TabPage3.Controls.Add(Me.ClassSubjectCheckAllLinkLabel)
        Me.TabPage3.Controls.Add(Me.MoveCheckedButton)
        Me.TabPage3.Controls.Add(Me.MoveAllButton)
        Me.TabPage3.Controls.Add(Me.SubjectsDataGridView)
        Me.TabPage3.Controls.Add(Me.Button8)
        Me.TabPage3.Controls.Add(Me.ButSubject)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.SaveAsClassesListView)
        Me.TabPage3.Controls.Add(Me.ListView5)
        Me.TabPage3.Controls.Add(Me.ClassSubejctsListView)
        Me.TabPage3.Controls.Add(Me.txtsubject)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Button9)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(852, 549)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Class Subjects"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Medium:"
        '
        'cmbmedium
        '
        Me.cmbmedium.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmedium.FormattingEnabled = True
        Me.cmbmedium.Location = New System.Drawing.Point(70, 12)
        Me.cmbmedium.Name = "cmbmedium"
        Me.cmbmedium.Size = New System.Drawing.Size(150, 21)
        Me.cmbmedium.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(240, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Class:"
        '
        'cmbyear
        '
        Me.cmbyear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbyear.FormattingEnabled = True
        Me.cmbyear.Location = New System.Drawing.Point(285, 12)
        Me.cmbyear.Name = "cmbyear"
        Me.cmbyear.Size = New System.Drawing.Size(150, 21)
        Me.cmbyear.TabIndex = 3
        '
        'ClassSubjectsListView
        '
        Me.ClassSubjectsListView.CheckBoxes = True
        Me.ClassSubjectsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader20, Me.ColumnHeader21})
        Me.ClassSubjectsListView.FullRowSelect = True
        Me.ClassSubjectsListView.HideSelection = False
        Me.ClassSubjectsListView.Location = New System.Drawing.Point(12, 45)
        Me.ClassSubjectsListView.Name = "ClassSubjectsListView"
        Me.ClassSubjectsListView.Size = New System.Drawing.Size(250, 290)
        Me.ClassSubjectsListView.TabIndex = 4
        Me.ClassSubjectsListView.UseCompatibleStateImageBehavior = False
        Me.ClassSubjectsListView.View = System.Windows.Forms.View.Details
        '
        'ClassSubjectCheckAllLinkLabel
        '
        Me.ClassSubjectCheckAllLinkLabel.AutoSize = True
        Me.ClassSubjectCheckAllLinkLabel.Location = New System.Drawing.Point(12, 340)
        Me.ClassSubjectCheckAllLinkLabel.Name = "ClassSubjectCheckAllLinkLabel"
        Me.ClassSubjectCheckAllLinkLabel.TabIndex = 5
        Me.ClassSubjectCheckAllLinkLabel.TabStop = True
        Me.ClassSubjectCheckAllLinkLabel.Text = "Check All"
        '
        'MoveCheckedButton
        '
        Me.MoveCheckedButton.Location = New System.Drawing.Point(272, 130)
        Me.MoveCheckedButton.Name = "MoveCheckedButton"
        Me.MoveCheckedButton.Size = New System.Drawing.Size(70, 23)
        Me.MoveCheckedButton.TabIndex = 6
        Me.MoveCheckedButton.Text = "Move >"
        Me.MoveCheckedButton.UseVisualStyleBackColor = True
        '
        'MoveAllButton
        '
        Me.MoveAllButton.Location = New System.Drawing.Point(272, 160)
        Me.MoveAllButton.Name = "MoveAllButton"
        Me.MoveAllButton.Size = New System.Drawing.Size(70, 23)
        Me.MoveAllButton.TabIndex = 7
        Me.MoveAllButton.Text = "All >>"
        Me.MoveAllButton.UseVisualStyleBackColor = True
        '
        'SubjectsDataGridView
        '
        Me.SubjectsDataGridView.AllowUserToAddRows = False
        Me.SubjectsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SubjectsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cls_id, Me.subject, Me.ShortName, Me.PassMarks, Me.MaxMarks, Me.orderNo, Me.IncInPer, Me.nopweek, Me.priority, Me.id1})
        Me.SubjectsDataGridView.ContextMenuStrip = Me.ClassSubjectsContextMenuStrip
        Me.SubjectsDataGridView.Location = New System.Drawing.Point(352, 45)
        Me.SubjectsDataGridView.Name = "SubjectsDataGridView"
        Me.SubjectsDataGridView.Size = New System.Drawing.Size(490, 290)
        Me.SubjectsDataGridView.TabIndex = 8
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(352, 340)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 9
        Me.Button8.Text = "Remove"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'ButSubject
        '
        Me.ButSubject.Location = New System.Drawing.Point(437, 340)
        Me.ButSubject.Name = "ButSubject"
        Me.ButSubject.Size = New System.Drawing.Size(75, 23)
        Me.ButSubject.TabIndex = 10
        Me.ButSubject.Text = "Save"
        Me.ButSubject.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(352, 375)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Save also for classes:"
        '
        'SaveAsClassesListView
        '
        Me.SaveAsClassesListView.CheckBoxes = True
        Me.SaveAsClassesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16})
        Me.SaveAsClassesListView.FullRowSelect = True
        Me.SaveAsClassesListView.HideSelection = False
        Me.SaveAsClassesListView.Location = New System.Drawing.Point(352, 392)
        Me.SaveAsClassesListView.Name = "SaveAsClassesListView"
        Me.SaveAsClassesListView.Size = New System.Drawing.Size(200, 130)
        Me.SaveAsClassesListView.TabIndex = 12
        Me.SaveAsClassesListView.UseCompatibleStateImageBehavior = False
        Me.SaveAsClassesListView.View = System.Windows.Forms.View.Details
        '
        'ListView5
        '
        Me.ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView5.ContextMenuStrip = Me.ContextMenuStrip4
        Me.ListView5.FullRowSelect = True
        Me.ListView5.HideSelection = False
        Me.ListView5.Location = New System.Drawing.Point(12, 375)
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(250, 147)
        Me.ListView5.TabIndex = 13
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'ClassSubejctsListView
        '
        Me.ClassSubejctsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14})
        Me.ClassSubejctsListView.ContextMenuStrip = Me.MaxMarksContextMenuStrip
        Me.ClassSubejctsListView.FullRowSelect = True
        Me.ClassSubejctsListView.HideSelection = False
        Me.ClassSubejctsListView.Location = New System.Drawing.Point(570, 392)
        Me.ClassSubejctsListView.Name = "ClassSubejctsListView"
        Me.ClassSubejctsListView.Size = New System.Drawing.Size(170, 130)
        Me.ClassSubejctsListView.TabIndex = 14
        Me.ClassSubejctsListView.UseCompatibleStateImageBehavior = False
        Me.ClassSubejctsListView.View = System.Windows.Forms.View.Details
        '
        'txtsubject
        '
        Me.txtsubject.Location = New System.Drawing.Point(570, 360)
        Me.txtsubject.Name = "txtsubject"
        Me.txtsubject.Size = New System.Drawing.Size(170, 20)
        Me.txtsubject.TabIndex = 15
        Me.txtsubject.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(500, 363)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Subject:"
        Me.Label7.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(765, 499)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.TabIndex = 17
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.txtacdyr)
        Me.TabPage4.Controls.Add(Me.DateTimePicker1)
        Me.TabPage4.Controls.Add(Me.DateTimePicker2)
        Me.TabPage4.Controls.Add(Me.Button7)
        Me.TabPage4.Controls.Add(Me.ListView6)
        Me.TabPage4.Controls.Add(Me.Button10)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(852, 549)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Academic Years"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Academic Year:"
        '
        'txtacdyr
        '
        Me.txtacdyr.FormattingEnabled = True
        Me.txtacdyr.Items.AddRange(New Object() {"2020-21", "2021-22", "2022-23", "2023-24", "2024-25", "2025-26", "2026-27", "2027-28", "2028-29", "2029-30", "2030-31"})
        Me.txtacdyr.Location = New System.Drawing.Point(110, 12)
        Me.txtacdyr.Name = "txtacdyr"
        Me.txtacdyr.Size = New System.Drawing.Size(90, 21)
        Me.txtacdyr.TabIndex = 1
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(210, 12)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker1.TabIndex = 2
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Location = New System.Drawing.Point(320, 12)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker2.TabIndex = 3
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(430, 10)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "Add"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'ListView6
        '
        Me.ListView6.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader9})
        Me.ListView6.ContextMenuStrip = Me.ContextMenuStrip6
        Me.ListView6.FullRowSelect = True
        Me.ListView6.HideSelection = False
        Me.ListView6.Location = New System.Drawing.Point(12, 45)
        Me.ListView6.Name = "ListView6"
        Me.ListView6.Size = New System.Drawing.Size(490, 400)
        Me.ListView6.TabIndex = 5
        Me.ListView6.UseCompatibleStateImageBehavior = False
        Me.ListView6.View = System.Windows.Forms.View.Details
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(765, 499)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 6
        Me.Button10.Text = "Close"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label17)
        Me.TabPage5.Controls.Add(Me.MediumComboBox)
        Me.TabPage5.Controls.Add(Me.Label20)
        Me.TabPage5.Controls.Add(Me.ClassComboBox)
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.TabPage5.Controls.Add(Me.ExamNameTextBox)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.MaxMarksTextBox)
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Controls.Add(Me.OrderNoTextBox)
        Me.TabPage5.Controls.Add(Me.GradesDataGridView)
        Me.TabPage5.Controls.Add(Me.SaveExamTypesButton)
        Me.TabPage5.Controls.Add(Me.ClearExamNamesButton)
        Me.TabPage5.Controls.Add(Me.ExamsDeleteButton)
        Me.TabPage5.Controls.Add(Me.CopyToLabel)
        Me.TabPage5.Controls.Add(Me.SaveAsClasses2ListView)
        Me.TabPage5.Controls.Add(Me.ExamsDataGridView)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(852, 549)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Exam Names"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Medium:"
        '
        'MediumComboBox
        '
        Me.MediumComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MediumComboBox.FormattingEnabled = True
        Me.MediumComboBox.Location = New System.Drawing.Point(90, 12)
        Me.MediumComboBox.Name = "MediumComboBox"
        Me.MediumComboBox.Size = New System.Drawing.Size(130, 21)
        Me.MediumComboBox.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(235, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Class:"
        '
        'ClassComboBox
        '
        Me.ClassComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClassComboBox.FormattingEnabled = True
        Me.ClassComboBox.Location = New System.Drawing.Point(280, 12)
        Me.ClassComboBox.Name = "ClassComboBox"
        Me.ClassComboBox.Size = New System.Drawing.Size(130, 21)
        Me.ClassComboBox.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Exam Name:"
        '
        'ExamNameTextBox
        '
        Me.ExamNameTextBox.Location = New System.Drawing.Point(90, 42)
        Me.ExamNameTextBox.Name = "ExamNameTextBox"
        Me.ExamNameTextBox.Size = New System.Drawing.Size(320, 20)
        Me.ExamNameTextBox.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Max. Marks:"
        '
        'MaxMarksTextBox
        '
        Me.MaxMarksTextBox.Location = New System.Drawing.Point(90, 72)
        Me.MaxMarksTextBox.Name = "MaxMarksTextBox"
        Me.MaxMarksTextBox.Size = New System.Drawing.Size(80, 20)
        Me.MaxMarksTextBox.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(235, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Order No:"
        '
        'OrderNoTextBox
        '
        Me.OrderNoTextBox.AllowDecimal = False
        Me.OrderNoTextBox.Location = New System.Drawing.Point(310, 72)
        Me.OrderNoTextBox.Name = "OrderNoTextBox"
        Me.OrderNoTextBox.Size = New System.Drawing.Size(100, 20)
        Me.OrderNoTextBox.TabIndex = 9
        '
        'GradesDataGridView
        '
        Me.GradesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GradesDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn4})
        Me.GradesDataGridView.Location = New System.Drawing.Point(12, 102)
        Me.GradesDataGridView.Name = "GradesDataGridView"
        Me.GradesDataGridView.Size = New System.Drawing.Size(398, 200)
        Me.GradesDataGridView.TabIndex = 10
        '
        'SaveExamTypesButton
        '
        Me.SaveExamTypesButton.Location = New System.Drawing.Point(12, 310)
        Me.SaveExamTypesButton.Name = "SaveExamTypesButton"
        Me.SaveExamTypesButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveExamTypesButton.TabIndex = 11
        Me.SaveExamTypesButton.Text = "&Save"
        Me.SaveExamTypesButton.UseVisualStyleBackColor = True
        '
        'ClearExamNamesButton
        '
        Me.ClearExamNamesButton.Location = New System.Drawing.Point(97, 310)
        Me.ClearExamNamesButton.Name = "ClearExamNamesButton"
        Me.ClearExamNamesButton.Size = New System.Drawing.Size(75, 23)
        Me.ClearExamNamesButton.TabIndex = 12
        Me.ClearExamNamesButton.Text = "Clear"
        Me.ClearExamNamesButton.UseVisualStyleBackColor = True
        '
        'ExamsDeleteButton
        '
        Me.ExamsDeleteButton.Location = New System.Drawing.Point(182, 310)
        Me.ExamsDeleteButton.Name = "ExamsDeleteButton"
        Me.ExamsDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.ExamsDeleteButton.TabIndex = 13
        Me.ExamsDeleteButton.Text = "Delete"
        Me.ExamsDeleteButton.UseVisualStyleBackColor = True
        Me.ExamsDeleteButton.Visible = False
        '
        'CopyToLabel
        '
        Me.CopyToLabel.AutoSize = True
        Me.CopyToLabel.Location = New System.Drawing.Point(12, 345)
        Me.CopyToLabel.Name = "CopyToLabel"
        Me.CopyToLabel.TabIndex = 14
        Me.CopyToLabel.Text = "Copy to classes:"
        '
        'SaveAsClasses2ListView
        '
        Me.SaveAsClasses2ListView.CheckBoxes = True
        Me.SaveAsClasses2ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17})
        Me.SaveAsClasses2ListView.FullRowSelect = True
        Me.SaveAsClasses2ListView.HideSelection = False
        Me.SaveAsClasses2ListView.Location = New System.Drawing.Point(12, 362)
        Me.SaveAsClasses2ListView.Name = "SaveAsClasses2ListView"
        Me.SaveAsClasses2ListView.Size = New System.Drawing.Size(398, 160)
        Me.SaveAsClasses2ListView.TabIndex = 15
        Me.SaveAsClasses2ListView.UseCompatibleStateImageBehavior = False
        Me.SaveAsClasses2ListView.View = System.Windows.Forms.View.Details
        '
        'ExamsDataGridView
        '
        Me.ExamsDataGridView.AllowUserToAddRows = False
        Me.ExamsDataGridView.AutoGenerateColumns = False
        Me.ExamsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ExamsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.examName, Me.MaxMarks1, Me.orderNo1, Me.EditBut})
        Me.ExamsDataGridView.Location = New System.Drawing.Point(425, 12)
        Me.ExamsDataGridView.Name = "ExamsDataGridView"
        Me.ExamsDataGridView.Size = New System.Drawing.Size(415, 510)
        Me.ExamsDataGridView.TabIndex = 16
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label18)
        Me.TabPage7.Controls.Add(Me.YearETComboBox)
        Me.TabPage7.Controls.Add(Me.Label19)
        Me.TabPage7.Controls.Add(Me.ExamTypeTextBox)
        Me.TabPage7.Controls.Add(Me.Button12)
        Me.TabPage7.Controls.Add(Me.Button13)
        Me.TabPage7.Controls.Add(Me.Button14)
        Me.TabPage7.Controls.Add(Me.ExamTypesListView)
        Me.TabPage7.Controls.Add(Me.Label16)
        Me.TabPage7.Controls.Add(Me.ClassETComboBox)
        Me.TabPage7.Controls.Add(Me.MediumETComboBox)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(852, 549)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Exam Types"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Academic Year:"
        '
        'YearETComboBox
        '
        Me.YearETComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.YearETComboBox.FormattingEnabled = True
        Me.YearETComboBox.Location = New System.Drawing.Point(110, 12)
        Me.YearETComboBox.Name = "YearETComboBox"
        Me.YearETComboBox.Size = New System.Drawing.Size(120, 21)
        Me.YearETComboBox.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(12, 45)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Exam Type:"
        '
        'ExamTypeTextBox
        '
        Me.ExamTypeTextBox.Location = New System.Drawing.Point(110, 42)
        Me.ExamTypeTextBox.Name = "ExamTypeTextBox"
        Me.ExamTypeTextBox.Size = New System.Drawing.Size(200, 20)
        Me.ExamTypeTextBox.TabIndex = 3
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(320, 40)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 23)
        Me.Button12.TabIndex = 4
        Me.Button12.Text = "Save"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(405, 40)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 23)
        Me.Button13.TabIndex = 5
        Me.Button13.Text = "New"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(490, 40)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 23)
        Me.Button14.TabIndex = 6
        Me.Button14.Text = "Refresh"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'ExamTypesListView
        '
        Me.ExamTypesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.ExamTypesListView.ContextMenuStrip = Me.ContextMenuStrip7
        Me.ExamTypesListView.FullRowSelect = True
        Me.ExamTypesListView.HideSelection = False
        Me.ExamTypesListView.Location = New System.Drawing.Point(12, 75)
        Me.ExamTypesListView.Name = "ExamTypesListView"
        Me.ExamTypesListView.Size = New System.Drawing.Size(400, 400)
        Me.ExamTypesListView.TabIndex = 7
        Me.ExamTypesListView.UseCompatibleStateImageBehavior = False
        Me.ExamTypesListView.View = System.Windows.Forms.View.Details
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(600, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Class:"
        Me.Label16.Visible = False
        '
        'ClassETComboBox
        '
        Me.ClassETComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClassETComboBox.FormattingEnabled = True
        Me.ClassETComboBox.Location = New System.Drawing.Point(650, 12)
        Me.ClassETComboBox.Name = "ClassETComboBox"
        Me.ClassETComboBox.Size = New System.Drawing.Size(120, 21)
        Me.ClassETComboBox.TabIndex = 9
        Me.ClassETComboBox.Visible = False
        '
        'MediumETComboBox
        '
        Me.MediumETComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MediumETComboBox.FormattingEnabled = True
        Me.MediumETComboBox.Location = New System.Drawing.Point(650, 42)
        Me.MediumETComboBox.Name = "MediumETComboBox"
        Me.MediumETComboBox.Size = New System.Drawing.Size(120, 21)
        Me.MediumETComboBox.TabIndex = 10
        Me.MediumETComboBox.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(108, 26)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(108, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripMenuItem1.Text = "Delete"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(108, 26)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripMenuItem2.Text = "Delete"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(108, 26)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripMenuItem3.Text = "Delete"
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(108, 26)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripMenuItem4.Text = "Delete"
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip6"
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(108, 26)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripMenuItem5.Text = "Delete"
        '
        'ContextMenuStrip7
        '
        Me.ContextMenuStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem1})
        Me.ContextMenuStrip7.Name = "ContextMenuStrip7"
        Me.ContextMenuStrip7.Size = New System.Drawing.Size(108, 26)
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem1.Text = "Delete"
        '
        'SubjectsContextMenuStrip
        '
        Me.SubjectsContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem2})
        Me.SubjectsContextMenuStrip.Name = "SubjectsContextMenuStrip"
        Me.SubjectsContextMenuStrip.Size = New System.Drawing.Size(108, 26)
        '
        'DeleteToolStripMenuItem2
        '
        Me.DeleteToolStripMenuItem2.Name = "DeleteToolStripMenuItem2"
        Me.DeleteToolStripMenuItem2.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem2.Text = "Delete"
        '
        'MaxMarksContextMenuStrip
        '
        Me.MaxMarksContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem3})
        Me.MaxMarksContextMenuStrip.Name = "MaxMarksContextMenuStrip"
        Me.MaxMarksContextMenuStrip.Size = New System.Drawing.Size(108, 26)
        '
        'DeleteToolStripMenuItem3
        '
        Me.DeleteToolStripMenuItem3.Name = "DeleteToolStripMenuItem3"
        Me.DeleteToolStripMenuItem3.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem3.Text = "Delete"
        '
        'ClassSubjectsContextMenuStrip
        '
        Me.ClassSubjectsContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem4})
        Me.ClassSubjectsContextMenuStrip.Name = "ClassSubjectsContextMenuStrip"
        Me.ClassSubjectsContextMenuStrip.Size = New System.Drawing.Size(108, 26)
        '
        'DeleteToolStripMenuItem4
        '
        Me.DeleteToolStripMenuItem4.Name = "DeleteToolStripMenuItem4"
        Me.DeleteToolStripMenuItem4.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem4.Text = "Delete"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "SubjectName"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Subject"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 200
        '
        'ShortName1
        '
        Me.ShortName1.DataPropertyName = "ShortName"
        Me.ShortName1.HeaderText = "Short Name"
        Me.ShortName1.Name = "ShortName1"
        Me.ShortName1.Width = 120
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Subject"
        Me.ColumnHeader13.Width = 140
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Short Name"
        Me.ColumnHeader15.Width = 80
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "cls"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Class"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 120
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "sec"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Section"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 120
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Medium"
        Me.ColumnHeader8.Width = 200
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Group"
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Class"
        Me.ColumnHeader1.Width = 120
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Section"
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Subject"
        Me.ColumnHeader20.Width = 140
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Short Name"
        Me.ColumnHeader21.Width = 80
        '
        'cls_id
        '
        Me.cls_id.HeaderText = "cls_id"
        Me.cls_id.Name = "cls_id"
        Me.cls_id.Visible = False
        Me.cls_id.Width = 60
        '
        'subject
        '
        Me.subject.DataPropertyName = "SUBJECT"
        Me.subject.HeaderText = "Subject"
        Me.subject.Name = "subject"
        Me.subject.ReadOnly = True
        Me.subject.Width = 120
        '
        'ShortName
        '
        Me.ShortName.DataPropertyName = "ShortName"
        Me.ShortName.HeaderText = "Short Name"
        Me.ShortName.Name = "ShortName"
        Me.ShortName.Width = 70
        '
        'PassMarks
        '
        Me.PassMarks.DataPropertyName = "passMarks"
        Me.PassMarks.HeaderText = "Pass Marks"
        Me.PassMarks.Name = "PassMarks"
        Me.PassMarks.Width = 70
        '
        'MaxMarks
        '
        Me.MaxMarks.DataPropertyName = "MaxMarks"
        Me.MaxMarks.HeaderText = "Max Marks"
        Me.MaxMarks.Name = "MaxMarks"
        Me.MaxMarks.Width = 70
        '
        'orderNo
        '
        Me.orderNo.DataPropertyName = "orderNo"
        Me.orderNo.HeaderText = "Order No"
        Me.orderNo.Name = "orderNo"
        Me.orderNo.Width = 60
        '
        'IncInPer
        '
        Me.IncInPer.DataPropertyName = "IncInPer"
        Me.IncInPer.HeaderText = "In %"
        Me.IncInPer.Items.AddRange(New Object() {"Y", "N"})
        Me.IncInPer.Name = "IncInPer"
        Me.IncInPer.Width = 50
        '
        'nopweek
        '
        Me.nopweek.HeaderText = "nopweek"
        Me.nopweek.Name = "nopweek"
        Me.nopweek.Visible = False
        Me.nopweek.Width = 60
        '
        'priority
        '
        Me.priority.HeaderText = "priority"
        Me.priority.Name = "priority"
        Me.priority.Visible = False
        Me.priority.Width = 60
        '
        'id1
        '
        Me.id1.DataPropertyName = "ID"
        Me.id1.HeaderText = "ID"
        Me.id1.Name = "id1"
        Me.id1.Visible = False
        Me.id1.Width = 50
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Class"
        Me.ColumnHeader16.Width = 150
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "ID"
        Me.ColumnHeader4.Width = 40
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Assigned Subject"
        Me.ColumnHeader5.Width = 180
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Not Assigned"
        Me.ColumnHeader14.Width = 140
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Academic Year"
        Me.ColumnHeader6.Width = 120
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Start Date"
        Me.ColumnHeader7.Width = 120
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "End Date"
        Me.ColumnHeader9.Width = 120
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "PerFrom"
        Me.DataGridViewTextBoxColumn1.HeaderText = "From %"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "PerTo"
        Me.DataGridViewTextBoxColumn2.HeaderText = "To %"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "gra"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Grade"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 80
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Class"
        Me.ColumnHeader17.Width = 150
        '
        'id
        '
        Me.id.DataPropertyName = "id"
        Me.id.HeaderText = "ID"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Width = 40
        '
        'examName
        '
        Me.examName.DataPropertyName = "examName"
        Me.examName.HeaderText = "Exam Name"
        Me.examName.Name = "examName"
        Me.examName.ReadOnly = True
        Me.examName.Width = 130
        '
        'MaxMarks1
        '
        Me.MaxMarks1.DataPropertyName = "maxmarks"
        Me.MaxMarks1.HeaderText = "Max Marks"
        Me.MaxMarks1.Name = "MaxMarks1"
        Me.MaxMarks1.ReadOnly = True
        Me.MaxMarks1.Width = 70
        '
        'orderNo1
        '
        Me.orderNo1.DataPropertyName = "orderNo"
        Me.orderNo1.HeaderText = "Order No"
        Me.orderNo1.Name = "orderNo1"
        Me.orderNo1.Width = 60
        '
        'EditBut
        '
        Me.EditBut.HeaderText = ""
        Me.EditBut.Name = "EditBut"
        Me.EditBut.Text = "Edit"
        Me.EditBut.UseColumnTextForButtonValue = True
        Me.EditBut.Width = 50
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "ID"
        Me.ColumnHeader10.Width = 50
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Exam Type"
        Me.ColumnHeader11.Width = 250
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = ""
        Me.ColumnHeader12.Width = 60
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Location = New System.Drawing.Point(12, 595)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(0, 13)
        Me.MessageLabel.TabIndex = 1
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Image Files|*.bmp;*.jpg;*.jpeg;*.gif;*.png"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmschoolname
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 621)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmschoolname"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "School Information"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.ContextMenuStrip6.ResumeLayout(False)
        Me.ContextMenuStrip7.ResumeLayout(False)
        Me.SubjectsContextMenuStrip.ResumeLayout(False)
        Me.MaxMarksContextMenuStrip.ResumeLayout(False)
        Me.ClassSubjectsContextMenuStrip.ResumeLayout(False)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubjectListDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClassDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SectionDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubjectsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GradesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExamsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents ExamTypeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ClassETComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents MediumETComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents YearETComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents ExamTypesListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip7 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BrowseLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents SubjectTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SubjectsListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SaveSubjectButton As System.Windows.Forms.Button
    Friend WithEvents SubjectsContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ClassSubejctsListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MaxMarksContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClassSubjectCheckAllLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents ExamNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ClassComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents SaveExamTypesButton As System.Windows.Forms.Button
    Friend WithEvents GradesDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClearExamNamesButton As System.Windows.Forms.Button
    Friend WithEvents ExamsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ExamsDeleteButton As System.Windows.Forms.Button
    Private WithEvents ClassSubjectsListView As System.Windows.Forms.ListView
    Private WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Private WithEvents SubjectsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents MoveAllButton As System.Windows.Forms.Button
    Friend WithEvents MoveCheckedButton As System.Windows.Forms.Button
    Friend WithEvents ClassSubjectsContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MediumComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
End Class
