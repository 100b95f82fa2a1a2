<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeesTotalExportForm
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
        Me.FeesDataGridView = New System.Windows.Forms.DataGridView
        Me.ExportButton = New System.Windows.Forms.Button
        Me.ShowButton = New System.Windows.Forms.Button
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.UploadedLabel = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.ClassComboBox = New SkinComboBox
        Me.Label4 = New System.Windows.Forms.Label
        CType(Me.FeesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FeesDataGridView
        '
        Me.FeesDataGridView.AllowUserToAddRows = False
        Me.FeesDataGridView.AllowUserToDeleteRows = False
        Me.FeesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FeesDataGridView.Location = New System.Drawing.Point(15, 36)
        Me.FeesDataGridView.Name = "FeesDataGridView"
        Me.FeesDataGridView.ReadOnly = True
        Me.FeesDataGridView.Size = New System.Drawing.Size(861, 394)
        Me.FeesDataGridView.TabIndex = 4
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
        Me.ShowButton.Location = New System.Drawing.Point(190, 6)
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
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(186, 466)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(968, 23)
        Me.ProgressBar1.TabIndex = 53
        Me.ProgressBar1.Visible = False
        '
        'ClassComboBox
        '
        Me.ClassComboBox.BackColorGradient1 = System.Drawing.Color.Blue
        Me.ClassComboBox.BackColorGradient2 = System.Drawing.Color.LightBlue
        Me.ClassComboBox.BackColors = System.Drawing.SystemColors.Window
        Me.ClassComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClassComboBox.FocusBackColor = System.Drawing.Color.LightGray
        Me.ClassComboBox.FocusBackColorGradient1 = System.Drawing.Color.Red
        Me.ClassComboBox.FocusBackColorGradient2 = System.Drawing.Color.LightCoral
        Me.ClassComboBox.FocusGradient = False
        Me.ClassComboBox.Gradient = False
        Me.ClassComboBox.Items.AddRange(New Object() {"", "X", "IX", "VIII", "VII", "VI", "V", "IV", "III", "II", "I", "UKG", "LKG", "MEC1", "MEC2", "CEC1", "CEC2"})
        Me.ClassComboBox.Location = New System.Drawing.Point(63, 6)
        Me.ClassComboBox.Name = "ClassComboBox"
        Me.ClassComboBox.Size = New System.Drawing.Size(121, 24)
        Me.ClassComboBox.TabIndex = 55
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(45, 16)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Class:"
        '
        'FeesTotalExportForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(888, 488)
        Me.Controls.Add(Me.ClassComboBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.UploadedLabel)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.ShowButton)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.FeesDataGridView)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FeesTotalExportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fees Export"
        CType(Me.FeesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FeesDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents ShowButton As System.Windows.Forms.Button
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Private WithEvents UploadedLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ClassComboBox As SkinComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label


End Class
