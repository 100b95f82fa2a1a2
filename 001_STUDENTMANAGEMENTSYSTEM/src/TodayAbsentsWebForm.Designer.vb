<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TodayAbsentsWebForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TodayAbsentsWebForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.tDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.StudentsDataGridView = New System.Windows.Forms.DataGridView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ViewButton = New System.Windows.Forms.Button
        Me.ExportButton = New System.Windows.Forms.Button
        Me.UploadedAttendanceLabel = New System.Windows.Forms.Label
        Me.NoofRecordsAttendanceLabel = New System.Windows.Forms.Label
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.admin_no1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StudentName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PM = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.StudentsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Date"
        '
        'tDateTimePicker
        '
        Me.tDateTimePicker.Checked = False
        Me.tDateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tDateTimePicker.Location = New System.Drawing.Point(48, 16)
        Me.tDateTimePicker.Name = "tDateTimePicker"
        Me.tDateTimePicker.Size = New System.Drawing.Size(92, 20)
        Me.tDateTimePicker.TabIndex = 5
        '
        'StudentsDataGridView
        '
        Me.StudentsDataGridView.AllowUserToAddRows = False
        Me.StudentsDataGridView.AllowUserToDeleteRows = False
        Me.StudentsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.StudentsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.admin_no1, Me.StudentName, Me.AM, Me.PM})
        Me.StudentsDataGridView.Location = New System.Drawing.Point(15, 43)
        Me.StudentsDataGridView.Name = "StudentsDataGridView"
        Me.StudentsDataGridView.Size = New System.Drawing.Size(481, 364)
        Me.StudentsDataGridView.TabIndex = 10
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
        'ViewButton
        '
        Me.ViewButton.FlatAppearance.BorderSize = 0
        Me.ViewButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewButton.ForeColor = System.Drawing.Color.Black
        Me.ViewButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ViewButton.ImageIndex = 1
        Me.ViewButton.ImageList = Me.ImageList1
        Me.ViewButton.Location = New System.Drawing.Point(146, 15)
        Me.ViewButton.Name = "ViewButton"
        Me.ViewButton.Size = New System.Drawing.Size(69, 22)
        Me.ViewButton.TabIndex = 6
        Me.ViewButton.Text = "VIEW"
        Me.ViewButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ViewButton.UseVisualStyleBackColor = True
        '
        'ExportButton
        '
        Me.ExportButton.FlatAppearance.BorderSize = 0
        Me.ExportButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.ForeColor = System.Drawing.Color.Black
        Me.ExportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExportButton.ImageIndex = 1
        Me.ExportButton.ImageList = Me.ImageList1
        Me.ExportButton.Location = New System.Drawing.Point(221, 15)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(69, 22)
        Me.ExportButton.TabIndex = 11
        Me.ExportButton.Text = "Export"
        Me.ExportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'UploadedAttendanceLabel
        '
        Me.UploadedAttendanceLabel.AutoSize = True
        Me.UploadedAttendanceLabel.Location = New System.Drawing.Point(182, 417)
        Me.UploadedAttendanceLabel.Name = "UploadedAttendanceLabel"
        Me.UploadedAttendanceLabel.Size = New System.Drawing.Size(72, 16)
        Me.UploadedAttendanceLabel.TabIndex = 30
        Me.UploadedAttendanceLabel.Text = "Uploaded:"
        Me.UploadedAttendanceLabel.Visible = False
        '
        'NoofRecordsAttendanceLabel
        '
        Me.NoofRecordsAttendanceLabel.AutoSize = True
        Me.NoofRecordsAttendanceLabel.Location = New System.Drawing.Point(12, 417)
        Me.NoofRecordsAttendanceLabel.Name = "NoofRecordsAttendanceLabel"
        Me.NoofRecordsAttendanceLabel.Size = New System.Drawing.Size(98, 16)
        Me.NoofRecordsAttendanceLabel.TabIndex = 29
        Me.NoofRecordsAttendanceLabel.Text = "No of Records:"
        Me.NoofRecordsAttendanceLabel.Visible = False
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Location = New System.Drawing.Point(12, 443)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(0, 16)
        Me.MessageLabel.TabIndex = 31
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
        Me.StudentName.HeaderText = "StudentName"
        Me.StudentName.Name = "StudentName"
        Me.StudentName.ReadOnly = True
        Me.StudentName.Width = 250
        '
        'AM
        '
        Me.AM.DataPropertyName = "AM"
        Me.AM.HeaderText = "AM"
        Me.AM.Name = "AM"
        Me.AM.ReadOnly = True
        Me.AM.Width = 40
        '
        'PM
        '
        Me.PM.DataPropertyName = "PM"
        Me.PM.HeaderText = "PM"
        Me.PM.Name = "PM"
        Me.PM.ReadOnly = True
        Me.PM.Width = 40
        '
        'TodayAbsentsWebForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(515, 468)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.UploadedAttendanceLabel)
        Me.Controls.Add(Me.NoofRecordsAttendanceLabel)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.ViewButton)
        Me.Controls.Add(Me.StudentsDataGridView)
        Me.Controls.Add(Me.tDateTimePicker)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TodayAbsentsWebForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Today Absents"
        CType(Me.StudentsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StudentsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ViewButton As System.Windows.Forms.Button
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Private WithEvents UploadedAttendanceLabel As System.Windows.Forms.Label
    Private WithEvents NoofRecordsAttendanceLabel As System.Windows.Forms.Label
    Private WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents admin_no1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StudentName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PM As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
