<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeeIntimationLettersForm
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
        Me.AcademicYearComboBox = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToMonthPicker = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.FromMonthPicker = New System.Windows.Forms.DateTimePicker
        Me.ClassListView = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ClassCheckBox = New System.Windows.Forms.CheckBox
        Me.SectionCheckBox = New System.Windows.Forms.CheckBox
        Me.SectionListView = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ReportHeaderTextBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Footer1TextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Footer2TextBox = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Footer3TextBox = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Footer4TextBox = New System.Windows.Forms.TextBox
        Me.ShowButton = New System.Windows.Forms.Button
        Me.PrintButton = New System.Windows.Forms.Button
        Me.EmailButton = New System.Windows.Forms.Button
        Me.SMSButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'AcademicYearComboBox
        '
        Me.AcademicYearComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AcademicYearComboBox.Enabled = False
        Me.AcademicYearComboBox.FormattingEnabled = True
        Me.AcademicYearComboBox.Location = New System.Drawing.Point(16, 32)
        Me.AcademicYearComboBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.AcademicYearComboBox.Name = "AcademicYearComboBox"
        Me.AcademicYearComboBox.Size = New System.Drawing.Size(121, 24)
        Me.AcademicYearComboBox.TabIndex = 33
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(13, 15)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Academic Year:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(149, 15)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 16)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "As On:"
        '
        'ToMonthPicker
        '
        Me.ToMonthPicker.CustomFormat = "MMM-yyyy"
        Me.ToMonthPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToMonthPicker.Location = New System.Drawing.Point(152, 32)
        Me.ToMonthPicker.Name = "ToMonthPicker"
        Me.ToMonthPicker.Size = New System.Drawing.Size(87, 22)
        Me.ToMonthPicker.TabIndex = 42
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(386, 102)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 16)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "From Month:"
        Me.Label1.Visible = False
        '
        'FromMonthPicker
        '
        Me.FromMonthPicker.CustomFormat = "MMM-yyyy"
        Me.FromMonthPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromMonthPicker.Location = New System.Drawing.Point(389, 119)
        Me.FromMonthPicker.Name = "FromMonthPicker"
        Me.FromMonthPicker.Size = New System.Drawing.Size(87, 22)
        Me.FromMonthPicker.TabIndex = 40
        Me.FromMonthPicker.Visible = False
        '
        'ClassListView
        '
        Me.ClassListView.CheckBoxes = True
        Me.ClassListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ClassListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ClassListView.Location = New System.Drawing.Point(16, 89)
        Me.ClassListView.Name = "ClassListView"
        Me.ClassListView.Size = New System.Drawing.Size(98, 184)
        Me.ClassListView.TabIndex = 46
        Me.ClassListView.UseCompatibleStateImageBehavior = False
        Me.ClassListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ClassName"
        Me.ColumnHeader2.Width = 76
        '
        'ClassCheckBox
        '
        Me.ClassCheckBox.AutoSize = True
        Me.ClassCheckBox.Location = New System.Drawing.Point(16, 67)
        Me.ClassCheckBox.Name = "ClassCheckBox"
        Me.ClassCheckBox.Size = New System.Drawing.Size(61, 20)
        Me.ClassCheckBox.TabIndex = 47
        Me.ClassCheckBox.Text = "Class"
        Me.ClassCheckBox.UseVisualStyleBackColor = True
        '
        'SectionCheckBox
        '
        Me.SectionCheckBox.AutoSize = True
        Me.SectionCheckBox.Location = New System.Drawing.Point(130, 67)
        Me.SectionCheckBox.Name = "SectionCheckBox"
        Me.SectionCheckBox.Size = New System.Drawing.Size(72, 20)
        Me.SectionCheckBox.TabIndex = 49
        Me.SectionCheckBox.Text = "Section"
        Me.SectionCheckBox.UseVisualStyleBackColor = True
        '
        'SectionListView
        '
        Me.SectionListView.CheckBoxes = True
        Me.SectionListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.SectionListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.SectionListView.Location = New System.Drawing.Point(130, 89)
        Me.SectionListView.Name = "SectionListView"
        Me.SectionListView.Size = New System.Drawing.Size(98, 184)
        Me.SectionListView.TabIndex = 48
        Me.SectionListView.UseCompatibleStateImageBehavior = False
        Me.SectionListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "SectionName"
        Me.ColumnHeader3.Width = 75
        '
        'ReportHeaderTextBox
        '
        Me.ReportHeaderTextBox.Location = New System.Drawing.Point(121, 297)
        Me.ReportHeaderTextBox.Name = "ReportHeaderTextBox"
        Me.ReportHeaderTextBox.Size = New System.Drawing.Size(355, 22)
        Me.ReportHeaderTextBox.TabIndex = 50
        Me.ReportHeaderTextBox.Text = "Non-Payment of Fees"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(13, 300)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 16)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Report Header:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(13, 328)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 16)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "Footer1:"
        '
        'Footer1TextBox
        '
        Me.Footer1TextBox.Location = New System.Drawing.Point(121, 325)
        Me.Footer1TextBox.Name = "Footer1TextBox"
        Me.Footer1TextBox.Size = New System.Drawing.Size(355, 22)
        Me.Footer1TextBox.TabIndex = 52
        Me.Footer1TextBox.Text = "1. Last Date for Payment by Cash 20th of the concerned month"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(13, 356)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 16)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "Footer2:"
        '
        'Footer2TextBox
        '
        Me.Footer2TextBox.Location = New System.Drawing.Point(121, 353)
        Me.Footer2TextBox.Name = "Footer2TextBox"
        Me.Footer2TextBox.Size = New System.Drawing.Size(355, 22)
        Me.Footer2TextBox.TabIndex = 54
        Me.Footer2TextBox.Text = "2. Fee once deposited will not be returned in any case."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(13, 384)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 16)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "Footer3:"
        '
        'Footer3TextBox
        '
        Me.Footer3TextBox.Location = New System.Drawing.Point(121, 381)
        Me.Footer3TextBox.Name = "Footer3TextBox"
        Me.Footer3TextBox.Size = New System.Drawing.Size(355, 22)
        Me.Footer3TextBox.TabIndex = 56
        Me.Footer3TextBox.Text = "3. Fee Timings 08:00 AM to 10:00 AM."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(13, 412)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 16)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "Footer4:"
        '
        'Footer4TextBox
        '
        Me.Footer4TextBox.Location = New System.Drawing.Point(121, 409)
        Me.Footer4TextBox.Name = "Footer4TextBox"
        Me.Footer4TextBox.Size = New System.Drawing.Size(355, 22)
        Me.Footer4TextBox.TabIndex = 58
        Me.Footer4TextBox.Text = "4. In case of Loss of Fee Receipt, Duplicate will be issued at a fine of Rs. 20/-" & _
            " only."
        '
        'ShowButton
        '
        Me.ShowButton.Location = New System.Drawing.Point(121, 437)
        Me.ShowButton.Name = "ShowButton"
        Me.ShowButton.Size = New System.Drawing.Size(59, 23)
        Me.ShowButton.TabIndex = 60
        Me.ShowButton.Text = "Show"
        Me.ShowButton.UseVisualStyleBackColor = True
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(186, 437)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(53, 23)
        Me.PrintButton.TabIndex = 61
        Me.PrintButton.Text = "Print"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'EmailButton
        '
        Me.EmailButton.Location = New System.Drawing.Point(300, 437)
        Me.EmailButton.Name = "EmailButton"
        Me.EmailButton.Size = New System.Drawing.Size(53, 23)
        Me.EmailButton.TabIndex = 63
        Me.EmailButton.Text = "Email"
        Me.EmailButton.UseVisualStyleBackColor = True
        '
        'SMSButton
        '
        Me.SMSButton.Location = New System.Drawing.Point(245, 437)
        Me.SMSButton.Name = "SMSButton"
        Me.SMSButton.Size = New System.Drawing.Size(49, 23)
        Me.SMSButton.TabIndex = 62
        Me.SMSButton.Text = "SMS"
        Me.SMSButton.UseVisualStyleBackColor = True
        '
        'FeeIntimationLettersForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(504, 479)
        Me.Controls.Add(Me.EmailButton)
        Me.Controls.Add(Me.SMSButton)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.ShowButton)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Footer4TextBox)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Footer3TextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Footer2TextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Footer1TextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ReportHeaderTextBox)
        Me.Controls.Add(Me.SectionCheckBox)
        Me.Controls.Add(Me.SectionListView)
        Me.Controls.Add(Me.ClassCheckBox)
        Me.Controls.Add(Me.ClassListView)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ToMonthPicker)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FromMonthPicker)
        Me.Controls.Add(Me.AcademicYearComboBox)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FeeIntimationLettersForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fee Intimation Letters"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents AcademicYearComboBox As System.Windows.Forms.ComboBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToMonthPicker As System.Windows.Forms.DateTimePicker
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FromMonthPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents ClassListView As System.Windows.Forms.ListView
    Friend WithEvents ClassCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SectionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SectionListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ReportHeaderTextBox As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Footer1TextBox As System.Windows.Forms.TextBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Footer2TextBox As System.Windows.Forms.TextBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Footer3TextBox As System.Windows.Forms.TextBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Footer4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ShowButton As System.Windows.Forms.Button
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents EmailButton As System.Windows.Forms.Button
    Friend WithEvents SMSButton As System.Windows.Forms.Button
End Class
