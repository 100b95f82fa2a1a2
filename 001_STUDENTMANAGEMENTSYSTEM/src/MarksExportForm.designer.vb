<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MarksExportForm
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
        Me.ClassComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProfilesDataGridView = New System.Windows.Forms.DataGridView()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.ShowButton = New System.Windows.Forms.Button()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.UploadedLabel = New System.Windows.Forms.Label()
        Me.ExamComboBox = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MediumComboBox = New System.Windows.Forms.ComboBox()
        CType(Me.ProfilesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ClassComboBox
        '
        Me.ClassComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClassComboBox.FormattingEnabled = True
        Me.ClassComboBox.Location = New System.Drawing.Point(63, 6)
        Me.ClassComboBox.Name = "ClassComboBox"
        Me.ClassComboBox.Size = New System.Drawing.Size(101, 24)
        Me.ClassComboBox.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Class:"
        '
        'ProfilesDataGridView
        '
        Me.ProfilesDataGridView.AllowUserToAddRows = False
        Me.ProfilesDataGridView.AllowUserToDeleteRows = False
        Me.ProfilesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ProfilesDataGridView.Location = New System.Drawing.Point(15, 36)
        Me.ProfilesDataGridView.Name = "ProfilesDataGridView"
        Me.ProfilesDataGridView.ReadOnly = True
        Me.ProfilesDataGridView.Size = New System.Drawing.Size(861, 394)
        Me.ProfilesDataGridView.TabIndex = 4
        '
        'ExportButton
        '
        Me.ExportButton.Location = New System.Drawing.Point(15, 436)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(67, 23)
        Me.ExportButton.TabIndex = 5
        Me.ExportButton.Text = "&Export"
        Me.ExportButton.UseVisualStyleBackColor = True
        Me.ExportButton.Visible = False
        '
        'ShowButton
        '
        Me.ShowButton.Location = New System.Drawing.Point(410, 6)
        Me.ShowButton.Name = "ShowButton"
        Me.ShowButton.Size = New System.Drawing.Size(56, 23)
        Me.ShowButton.TabIndex = 6
        Me.ShowButton.Text = "&Show"
        Me.ShowButton.UseVisualStyleBackColor = True
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Location = New System.Drawing.Point(12, 466)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(0, 16)
        Me.MessageLabel.TabIndex = 7
        '
        'UploadedLabel
        '
        Me.UploadedLabel.AutoSize = True
        Me.UploadedLabel.Location = New System.Drawing.Point(88, 439)
        Me.UploadedLabel.Name = "UploadedLabel"
        Me.UploadedLabel.Size = New System.Drawing.Size(72, 16)
        Me.UploadedLabel.TabIndex = 18
        Me.UploadedLabel.Text = "Uploaded:"
        Me.UploadedLabel.Visible = False
        '
        'ExamComboBox
        '
        Me.ExamComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ExamComboBox.FormattingEnabled = True
        Me.ExamComboBox.Location = New System.Drawing.Point(223, 6)
        Me.ExamComboBox.Name = "ExamComboBox"
        Me.ExamComboBox.Size = New System.Drawing.Size(177, 24)
        Me.ExamComboBox.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(172, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Exam:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(726, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 15)
        Me.Label11.TabIndex = 80
        Me.Label11.Text = "Medium:"
        Me.Label11.Visible = False
        '
        'MediumComboBox
        '
        Me.MediumComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MediumComboBox.Items.AddRange(New Object() {"", "X", "IX", "VIII", "VII", "VI", "V", "IV", "III", "II", "I", "UKG", "LKG", "MEC1", "MEC2", "CEC1", "CEC2"})
        Me.MediumComboBox.Location = New System.Drawing.Point(785, 6)
        Me.MediumComboBox.Name = "MediumComboBox"
        Me.MediumComboBox.Size = New System.Drawing.Size(91, 24)
        Me.MediumComboBox.TabIndex = 79
        '
        'MarksExportForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(888, 488)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.MediumComboBox)
        Me.Controls.Add(Me.ExamComboBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.UploadedLabel)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.ShowButton)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.ProfilesDataGridView)
        Me.Controls.Add(Me.ClassComboBox)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MarksExportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Marks Export"
        CType(Me.ProfilesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ClassComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProfilesDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents ShowButton As System.Windows.Forms.Button
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Private WithEvents UploadedLabel As System.Windows.Forms.Label
    Friend WithEvents ExamComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MediumComboBox As System.Windows.Forms.ComboBox
End Class
