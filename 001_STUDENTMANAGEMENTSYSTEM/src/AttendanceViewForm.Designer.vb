Partial Class AttendanceViewForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FeesDataGridView = New System.Windows.Forms.DataGridView()
        Me.label1 = New System.Windows.Forms.Label()
        Me.tDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.tTimeComboBox = New System.Windows.Forms.ComboBox()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.ViewButton = New System.Windows.Forms.Button()
        Me.label2 = New System.Windows.Forms.Label()
        CType(Me.FeesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FeesDataGridView
        '
        Me.FeesDataGridView.AllowUserToAddRows = False
        Me.FeesDataGridView.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FeesDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.FeesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FeesDataGridView.DefaultCellStyle = DataGridViewCellStyle6
        Me.FeesDataGridView.Location = New System.Drawing.Point(12, 46)
        Me.FeesDataGridView.Name = "FeesDataGridView"
        Me.FeesDataGridView.ReadOnly = True
        Me.FeesDataGridView.RowHeadersWidth = 21
        Me.FeesDataGridView.Size = New System.Drawing.Size(955, 625)
        Me.FeesDataGridView.TabIndex = 16
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(191, 17)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(73, 13)
        Me.label1.TabIndex = 22
        Me.label1.Text = "Uploaded On:"
        '
        'tDateTimePicker
        '
        Me.tDateTimePicker.CustomFormat = "MMMM-yyyy"
        Me.tDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.tDateTimePicker.Location = New System.Drawing.Point(58, 14)
        Me.tDateTimePicker.Name = "tDateTimePicker"
        Me.tDateTimePicker.Size = New System.Drawing.Size(127, 20)
        Me.tDateTimePicker.TabIndex = 23
        '
        'tTimeComboBox
        '
        Me.tTimeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tTimeComboBox.FormattingEnabled = True
        Me.tTimeComboBox.Location = New System.Drawing.Point(270, 14)
        Me.tTimeComboBox.Name = "tTimeComboBox"
        Me.tTimeComboBox.Size = New System.Drawing.Size(178, 21)
        Me.tTimeComboBox.TabIndex = 25
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Location = New System.Drawing.Point(12, 683)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(0, 13)
        Me.MessageLabel.TabIndex = 27
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(521, 12)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(60, 23)
        Me.DeleteButton.TabIndex = 26
        Me.DeleteButton.Text = "&Delete"
        Me.DeleteButton.UseVisualStyleBackColor = True
        Me.DeleteButton.Visible = False
        '
        'ViewButton
        '
        Me.ViewButton.Location = New System.Drawing.Point(455, 12)
        Me.ViewButton.Name = "ViewButton"
        Me.ViewButton.Size = New System.Drawing.Size(60, 23)
        Me.ViewButton.TabIndex = 21
        Me.ViewButton.Text = "&Show"
        Me.ViewButton.UseVisualStyleBackColor = True
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 17)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(40, 13)
        Me.label2.TabIndex = 28
        Me.label2.Text = "Month:"
        '
        'AttendanceViewForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1018, 708)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.tTimeComboBox)
        Me.Controls.Add(Me.tDateTimePicker)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.ViewButton)
        Me.Controls.Add(Me.FeesDataGridView)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AttendanceViewForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attendance on Server"
        CType(Me.FeesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private FeesDataGridView As System.Windows.Forms.DataGridView
    Private WithEvents ViewButton As System.Windows.Forms.Button
    Private label1 As System.Windows.Forms.Label
    Private WithEvents tDateTimePicker As System.Windows.Forms.DateTimePicker
    Private tTimeComboBox As System.Windows.Forms.ComboBox
    Private WithEvents DeleteButton As System.Windows.Forms.Button
    Private MessageLabel As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
End Class
