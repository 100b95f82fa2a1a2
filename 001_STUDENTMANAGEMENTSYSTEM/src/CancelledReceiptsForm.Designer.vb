<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CancelledReceiptsForm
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FromDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.ShowButton = New System.Windows.Forms.Button()
        Me.DailyFeesDataGridView = New System.Windows.Forms.DataGridView()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.ToDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AdminNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StudentName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CancelledDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CancelledBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DailyFeesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(12, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(74, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "From Date:"
        '
        'FromDateTimePicker
        '
        Me.FromDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FromDateTimePicker.Location = New System.Drawing.Point(92, 5)
        Me.FromDateTimePicker.Name = "FromDateTimePicker"
        Me.FromDateTimePicker.Size = New System.Drawing.Size(101, 22)
        Me.FromDateTimePicker.TabIndex = 8
        '
        'ShowButton
        '
        Me.ShowButton.Location = New System.Drawing.Point(378, 5)
        Me.ShowButton.Name = "ShowButton"
        Me.ShowButton.Size = New System.Drawing.Size(63, 25)
        Me.ShowButton.TabIndex = 9
        Me.ShowButton.Text = "Show"
        Me.ShowButton.UseVisualStyleBackColor = True
        '
        'DailyFeesDataGridView
        '
        Me.DailyFeesDataGridView.AllowUserToAddRows = False
        Me.DailyFeesDataGridView.AllowUserToDeleteRows = False
        Me.DailyFeesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DailyFeesDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Id, Me.AdminNo, Me.StudentName, Me.ReceiptNo, Me.ReceiptDate, Me.ReceiptAmount, Me.CancelledDate, Me.CancelledBy})
        Me.DailyFeesDataGridView.Location = New System.Drawing.Point(14, 38)
        Me.DailyFeesDataGridView.Name = "DailyFeesDataGridView"
        Me.DailyFeesDataGridView.ReadOnly = True
        Me.DailyFeesDataGridView.Size = New System.Drawing.Size(934, 484)
        Me.DailyFeesDataGridView.TabIndex = 10
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(447, 5)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(63, 25)
        Me.PrintButton.TabIndex = 34
        Me.PrintButton.Text = "Print"
        Me.PrintButton.UseVisualStyleBackColor = True
        Me.PrintButton.Visible = False
        '
        'ToDateTimePicker
        '
        Me.ToDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.ToDateTimePicker.Location = New System.Drawing.Point(268, 5)
        Me.ToDateTimePicker.Name = "ToDateTimePicker"
        Me.ToDateTimePicker.Size = New System.Drawing.Size(101, 22)
        Me.ToDateTimePicker.TabIndex = 37
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(205, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "To Date:"
        '
        'Id
        '
        Me.Id.DataPropertyName = "Id"
        Me.Id.HeaderText = "Id"
        Me.Id.Name = "Id"
        Me.Id.ReadOnly = True
        Me.Id.Visible = False
        '
        'AdminNo
        '
        Me.AdminNo.DataPropertyName = "AdminNo"
        Me.AdminNo.HeaderText = "Admin No"
        Me.AdminNo.Name = "AdminNo"
        Me.AdminNo.ReadOnly = True
        '
        'StudentName
        '
        Me.StudentName.DataPropertyName = "StudentName"
        Me.StudentName.HeaderText = "Student Name"
        Me.StudentName.Name = "StudentName"
        Me.StudentName.ReadOnly = True
        Me.StudentName.Width = 150
        '
        'ReceiptNo
        '
        Me.ReceiptNo.DataPropertyName = "ReceiptNo"
        Me.ReceiptNo.HeaderText = "Receipt No"
        Me.ReceiptNo.Name = "ReceiptNo"
        Me.ReceiptNo.ReadOnly = True
        Me.ReceiptNo.Width = 110
        '
        'ReceiptDate
        '
        Me.ReceiptDate.DataPropertyName = "ReceiptDate"
        Me.ReceiptDate.HeaderText = "Receipt Date"
        Me.ReceiptDate.Name = "ReceiptDate"
        Me.ReceiptDate.ReadOnly = True
        Me.ReceiptDate.Width = 120
        '
        'ReceiptAmount
        '
        Me.ReceiptAmount.DataPropertyName = "ReceiptAmount"
        Me.ReceiptAmount.HeaderText = "Receipt Amount"
        Me.ReceiptAmount.Name = "ReceiptAmount"
        Me.ReceiptAmount.ReadOnly = True
        Me.ReceiptAmount.Width = 130
        '
        'CancelledDate
        '
        Me.CancelledDate.DataPropertyName = "CancelledDate"
        Me.CancelledDate.HeaderText = "Cancelled Date"
        Me.CancelledDate.Name = "CancelledDate"
        Me.CancelledDate.ReadOnly = True
        Me.CancelledDate.Width = 140
        '
        'CancelledBy
        '
        Me.CancelledBy.DataPropertyName = "CancelledBy"
        Me.CancelledBy.HeaderText = "Cancelled By"
        Me.CancelledBy.Name = "CancelledBy"
        Me.CancelledBy.ReadOnly = True
        Me.CancelledBy.Width = 120
        '
        'CancelledReceiptsForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(960, 537)
        Me.Controls.Add(Me.ToDateTimePicker)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.DailyFeesDataGridView)
        Me.Controls.Add(Me.ShowButton)
        Me.Controls.Add(Me.FromDateTimePicker)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(200, 0)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CancelledReceiptsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CANCELLED RECEIPTS"
        CType(Me.DailyFeesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FromDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents ShowButton As System.Windows.Forms.Button
    Friend WithEvents DailyFeesDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents ToDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AdminNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StudentName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CancelledDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CancelledBy As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
