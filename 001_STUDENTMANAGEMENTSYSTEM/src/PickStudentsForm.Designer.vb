<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PickStudentsForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StudentsListView = New System.Windows.Forms.ListView
        Me.AdmNoColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.NameColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.AdminNoColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.GenderColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.ClassColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.SectionColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.RollNoColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.MediumColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.OKButton = New System.Windows.Forms.Button
        Me.CancelButton1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'StudentsListView
        '
        Me.StudentsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.AdmNoColumnHeader, Me.NameColumnHeader, Me.AdminNoColumnHeader, Me.GenderColumnHeader, Me.ClassColumnHeader, Me.SectionColumnHeader, Me.RollNoColumnHeader, Me.MediumColumnHeader})
        Me.StudentsListView.FullRowSelect = True
        Me.StudentsListView.HideSelection = False
        Me.StudentsListView.Location = New System.Drawing.Point(12, 12)
        Me.StudentsListView.MultiSelect = False
        Me.StudentsListView.Name = "StudentsListView"
        Me.StudentsListView.Size = New System.Drawing.Size(560, 400)
        Me.StudentsListView.TabIndex = 0
        Me.StudentsListView.UseCompatibleStateImageBehavior = False
        Me.StudentsListView.View = System.Windows.Forms.View.Details
        '
        'Column headers (the internal number is kept but not shown)
        '
        Me.AdmNoColumnHeader.Text = "Adm No"
        Me.AdmNoColumnHeader.Width = 80
        Me.NameColumnHeader.Text = "Student Name"
        Me.NameColumnHeader.Width = 200
        Me.AdminNoColumnHeader.Text = ""
        Me.AdminNoColumnHeader.Width = 0
        Me.GenderColumnHeader.Text = "Gender"
        Me.GenderColumnHeader.Width = 60
        Me.ClassColumnHeader.Text = "Class"
        Me.ClassColumnHeader.Width = 60
        Me.SectionColumnHeader.Text = "Sec"
        Me.SectionColumnHeader.Width = 40
        Me.RollNoColumnHeader.Text = "Roll No"
        Me.RollNoColumnHeader.Width = 50
        Me.MediumColumnHeader.Text = "Medium"
        Me.MediumColumnHeader.Width = 60
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(416, 422)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 26)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        '
        'CancelButton1
        '
        Me.CancelButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton1.Location = New System.Drawing.Point(497, 422)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Size = New System.Drawing.Size(75, 26)
        Me.CancelButton1.TabIndex = 2
        Me.CancelButton1.Text = "Cancel"
        '
        'PickStudentsForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.CancelButton = Me.CancelButton1
        Me.ClientSize = New System.Drawing.Size(584, 460)
        Me.Controls.Add(Me.StudentsListView)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CancelButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PickStudentsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PICK STUDENT"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StudentsListView As System.Windows.Forms.ListView
    Friend WithEvents AdmNoColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents NameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AdminNoColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents GenderColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ClassColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SectionColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents RollNoColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents MediumColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton1 As System.Windows.Forms.Button
End Class
