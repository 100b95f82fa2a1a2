<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeeTransportEntry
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
        Me.RouteComboBox = New System.Windows.Forms.ComboBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.MonthComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PointComboBox = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ClassComboBox = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SectionComboBox = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ShowButton = New System.Windows.Forms.Button()
        Me.StudentsDataGridView = New System.Windows.Forms.DataGridView()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AllCheckBox = New System.Windows.Forms.CheckBox()
        Me.AcademicYearComboBox = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.admin_no = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.admin_Nos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.admin_no1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StudentName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.StudentsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RouteComboBox
        '
        Me.RouteComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RouteComboBox.FormattingEnabled = True
        Me.RouteComboBox.Location = New System.Drawing.Point(120, 27)
        Me.RouteComboBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.RouteComboBox.Name = "RouteComboBox"
        Me.RouteComboBox.Size = New System.Drawing.Size(183, 24)
        Me.RouteComboBox.TabIndex = 17
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.ForeColor = System.Drawing.Color.Black
        Me.label2.Location = New System.Drawing.Point(117, 9)
        Me.label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(47, 16)
        Me.label2.TabIndex = 16
        Me.label2.Text = "Route:"
        '
        'MonthComboBox
        '
        Me.MonthComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MonthComboBox.FormattingEnabled = True
        Me.MonthComboBox.Location = New System.Drawing.Point(12, 79)
        Me.MonthComboBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.MonthComboBox.Name = "MonthComboBox"
        Me.MonthComboBox.Size = New System.Drawing.Size(183, 24)
        Me.MonthComboBox.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(9, 61)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Starting Month:"
        '
        'PointComboBox
        '
        Me.PointComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PointComboBox.FormattingEnabled = True
        Me.PointComboBox.Location = New System.Drawing.Point(323, 27)
        Me.PointComboBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.PointComboBox.Name = "PointComboBox"
        Me.PointComboBox.Size = New System.Drawing.Size(183, 24)
        Me.PointComboBox.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(320, 9)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 16)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Point:"
        '
        'ClassComboBox
        '
        Me.ClassComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClassComboBox.FormattingEnabled = True
        Me.ClassComboBox.Location = New System.Drawing.Point(215, 79)
        Me.ClassComboBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.ClassComboBox.Name = "ClassComboBox"
        Me.ClassComboBox.Size = New System.Drawing.Size(101, 24)
        Me.ClassComboBox.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(213, 61)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 16)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Class:"
        '
        'SectionComboBox
        '
        Me.SectionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SectionComboBox.FormattingEnabled = True
        Me.SectionComboBox.Location = New System.Drawing.Point(322, 79)
        Me.SectionComboBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.SectionComboBox.Name = "SectionComboBox"
        Me.SectionComboBox.Size = New System.Drawing.Size(76, 24)
        Me.SectionComboBox.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(319, 61)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Section:"
        '
        'ShowButton
        '
        Me.ShowButton.Location = New System.Drawing.Point(418, 80)
        Me.ShowButton.Name = "ShowButton"
        Me.ShowButton.Size = New System.Drawing.Size(75, 23)
        Me.ShowButton.TabIndex = 26
        Me.ShowButton.Text = "Show"
        Me.ShowButton.UseVisualStyleBackColor = True
        '
        'StudentsDataGridView
        '
        Me.StudentsDataGridView.AllowUserToAddRows = False
        Me.StudentsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.StudentsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.admin_no, Me.admin_Nos, Me.admin_no1, Me.StudentName})
        Me.StudentsDataGridView.Location = New System.Drawing.Point(12, 127)
        Me.StudentsDataGridView.Name = "StudentsDataGridView"
        Me.StudentsDataGridView.Size = New System.Drawing.Size(531, 337)
        Me.StudentsDataGridView.TabIndex = 27
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(468, 470)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 30
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'AllCheckBox
        '
        Me.AllCheckBox.AutoSize = True
        Me.AllCheckBox.Location = New System.Drawing.Point(12, 109)
        Me.AllCheckBox.Name = "AllCheckBox"
        Me.AllCheckBox.Size = New System.Drawing.Size(83, 20)
        Me.AllCheckBox.TabIndex = 353
        Me.AllCheckBox.Text = "Check All"
        Me.AllCheckBox.UseVisualStyleBackColor = True
        '
        'AcademicYearComboBox
        '
        Me.AcademicYearComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AcademicYearComboBox.FormattingEnabled = True
        Me.AcademicYearComboBox.Location = New System.Drawing.Point(11, 27)
        Me.AcademicYearComboBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.AcademicYearComboBox.Name = "AcademicYearComboBox"
        Me.AcademicYearComboBox.Size = New System.Drawing.Size(93, 24)
        Me.AcademicYearComboBox.TabIndex = 355
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(9, 9)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 354
        Me.Label6.Text = "Academic Year:"
        '
        'admin_no
        '
        Me.admin_no.HeaderText = ""
        Me.admin_no.Name = "admin_no"
        Me.admin_no.Width = 30
        '
        'admin_Nos
        '
        Me.admin_Nos.DataPropertyName = "admin_no"
        Me.admin_Nos.HeaderText = "adminno"
        Me.admin_Nos.Name = "admin_Nos"
        Me.admin_Nos.Visible = False
        '
        'admin_no1
        '
        Me.admin_no1.DataPropertyName = "admin_no1"
        Me.admin_no1.HeaderText = "Admin_No"
        Me.admin_no1.Name = "admin_no1"
        Me.admin_no1.ReadOnly = True
        Me.admin_no1.Width = 80
        '
        'StudentName
        '
        Me.StudentName.DataPropertyName = "StudentName"
        Me.StudentName.HeaderText = "Student Name"
        Me.StudentName.Name = "StudentName"
        Me.StudentName.ReadOnly = True
        Me.StudentName.Width = 350
        '
        'frmFeeTransportEntry
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(560, 502)
        Me.Controls.Add(Me.AcademicYearComboBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.StudentsDataGridView)
        Me.Controls.Add(Me.AllCheckBox)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ShowButton)
        Me.Controls.Add(Me.SectionComboBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ClassComboBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PointComboBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MonthComboBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RouteComboBox)
        Me.Controls.Add(Me.label2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFeeTransportEntry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fee Transport Entry"
        CType(Me.StudentsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents RouteComboBox As System.Windows.Forms.ComboBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents MonthComboBox As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents PointComboBox As System.Windows.Forms.ComboBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents ClassComboBox As System.Windows.Forms.ComboBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents SectionComboBox As System.Windows.Forms.ComboBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ShowButton As System.Windows.Forms.Button
    Friend WithEvents StudentsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents AllCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents AcademicYearComboBox As System.Windows.Forms.ComboBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents admin_no As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents admin_Nos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents admin_no1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StudentName As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
