<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClassInfoExportForm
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
        Me.ClassDataGridView = New System.Windows.Forms.DataGridView()
        Me.Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClassName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClassStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClassDelete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ExportButton = New System.Windows.Forms.Button()
        CType(Me.ClassDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ClassDataGridView
        '
        Me.ClassDataGridView.AllowUserToAddRows = False
        Me.ClassDataGridView.AllowUserToDeleteRows = False
        Me.ClassDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ClassDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Id, Me.ClassName, Me.ClassStatus, Me.ClassDelete})
        Me.ClassDataGridView.Location = New System.Drawing.Point(12, 12)
        Me.ClassDataGridView.Name = "ClassDataGridView"
        Me.ClassDataGridView.Size = New System.Drawing.Size(337, 261)
        Me.ClassDataGridView.TabIndex = 0
        '
        'Id
        '
        Me.Id.DataPropertyName = "id"
        Me.Id.HeaderText = "Id"
        Me.Id.Name = "Id"
        Me.Id.ReadOnly = True
        Me.Id.Visible = False
        '
        'ClassName
        '
        Me.ClassName.DataPropertyName = "Cls"
        Me.ClassName.HeaderText = "Class"
        Me.ClassName.Name = "ClassName"
        Me.ClassName.ReadOnly = True
        Me.ClassName.Width = 140
        '
        'ClassStatus
        '
        Me.ClassStatus.DataPropertyName = "Status"
        Me.ClassStatus.HeaderText = "Status"
        Me.ClassStatus.Name = "ClassStatus"
        Me.ClassStatus.ReadOnly = True
        Me.ClassStatus.Width = 60
        '
        'ClassDelete
        '
        Me.ClassDelete.HeaderText = "Delete"
        Me.ClassDelete.Name = "ClassDelete"
        Me.ClassDelete.Text = "Delete"
        Me.ClassDelete.UseColumnTextForButtonValue = True
        Me.ClassDelete.Width = 70
        '
        'ExportButton
        '
        Me.ExportButton.Location = New System.Drawing.Point(12, 279)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(63, 23)
        Me.ExportButton.TabIndex = 1
        Me.ExportButton.Text = "Export"
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'ClassInfoExportForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(361, 310)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.ClassDataGridView)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ClassInfoExportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ClassInfo Export"
        CType(Me.ClassDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ClassDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClassName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClassStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClassDelete As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ExportButton As System.Windows.Forms.Button
End Class
