<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MarksViewForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ExamComboBox = New System.Windows.Forms.ComboBox
        Me.label3 = New System.Windows.Forms.Label
        Me.ClassComboBox = New System.Windows.Forms.ComboBox
        Me.label2 = New System.Windows.Forms.Label
        Me.MarksDataGridView = New System.Windows.Forms.DataGridView
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.ShowButton = New System.Windows.Forms.Button
        Me.DeleteButton = New System.Windows.Forms.Button
        CType(Me.MarksDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExamComboBox
        '
        Me.ExamComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ExamComboBox.FormattingEnabled = True
        Me.ExamComboBox.Location = New System.Drawing.Point(93, 40)
        Me.ExamComboBox.Name = "ExamComboBox"
        Me.ExamComboBox.Size = New System.Drawing.Size(222, 21)
        Me.ExamComboBox.TabIndex = 18
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(12, 43)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(67, 13)
        Me.label3.TabIndex = 17
        Me.label3.Text = "Exam Name:"
        '
        'ClassComboBox
        '
        Me.ClassComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClassComboBox.FormattingEnabled = True
        Me.ClassComboBox.Location = New System.Drawing.Point(93, 9)
        Me.ClassComboBox.Name = "ClassComboBox"
        Me.ClassComboBox.Size = New System.Drawing.Size(106, 21)
        Me.ClassComboBox.TabIndex = 16
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 12)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(35, 13)
        Me.label2.TabIndex = 15
        Me.label2.Text = "Class:"
        '
        'MarksDataGridView
        '
        Me.MarksDataGridView.AllowUserToAddRows = False
        Me.MarksDataGridView.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MarksDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.MarksDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MarksDataGridView.DefaultCellStyle = DataGridViewCellStyle2
        Me.MarksDataGridView.Location = New System.Drawing.Point(15, 77)
        Me.MarksDataGridView.Name = "MarksDataGridView"
        Me.MarksDataGridView.ReadOnly = True
        Me.MarksDataGridView.RowHeadersWidth = 21
        Me.MarksDataGridView.Size = New System.Drawing.Size(956, 594)
        Me.MarksDataGridView.TabIndex = 21
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Location = New System.Drawing.Point(12, 683)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(0, 13)
        Me.MessageLabel.TabIndex = 22
        '
        'ShowButton
        '
        Me.ShowButton.Location = New System.Drawing.Point(321, 40)
        Me.ShowButton.Name = "ShowButton"
        Me.ShowButton.Size = New System.Drawing.Size(60, 23)
        Me.ShowButton.TabIndex = 20
        Me.ShowButton.Text = "&Show"
        Me.ShowButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(387, 40)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(60, 23)
        Me.DeleteButton.TabIndex = 23
        Me.DeleteButton.Text = "&Delete"
        Me.DeleteButton.UseVisualStyleBackColor = True
        Me.DeleteButton.Visible = False
        '
        'MarksViewForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1018, 708)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.MarksDataGridView)
        Me.Controls.Add(Me.ShowButton)
        Me.Controls.Add(Me.ExamComboBox)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.ClassComboBox)
        Me.Controls.Add(Me.label2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MarksViewForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Marks Details on Server"
        CType(Me.MarksDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private ExamComboBox As System.Windows.Forms.ComboBox
    Private label3 As System.Windows.Forms.Label
    Private ClassComboBox As System.Windows.Forms.ComboBox
    Private label2 As System.Windows.Forms.Label
    Private WithEvents ShowButton As System.Windows.Forms.Button
    Private MarksDataGridView As System.Windows.Forms.DataGridView
    Private MessageLabel As System.Windows.Forms.Label
    Private WithEvents DeleteButton As System.Windows.Forms.Button
End Class
