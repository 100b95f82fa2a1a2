<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeeExtraEdit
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
        Me.components = New System.ComponentModel.Container()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.AdminNoTextBox = New System.Windows.Forms.TextBox()
        Me.ShowButton = New System.Windows.Forms.Button()
        Me.FeesDataGridView = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllButton = New System.Windows.Forms.Button()
        Me.PickButton = New System.Windows.Forms.Button()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tMonth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.routeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.FeesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(13, 15)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 16)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Admin No:"
        '
        'AdminNoTextBox
        '
        Me.AdminNoTextBox.Location = New System.Drawing.Point(90, 11)
        Me.AdminNoTextBox.Name = "AdminNoTextBox"
        Me.AdminNoTextBox.Size = New System.Drawing.Size(100, 22)
        Me.AdminNoTextBox.TabIndex = 35
        '
        'ShowButton
        '
        Me.ShowButton.Location = New System.Drawing.Point(225, 12)
        Me.ShowButton.Name = "ShowButton"
        Me.ShowButton.Size = New System.Drawing.Size(55, 23)
        Me.ShowButton.TabIndex = 36
        Me.ShowButton.Text = "Show"
        Me.ShowButton.UseVisualStyleBackColor = True
        '
        'FeesDataGridView
        '
        Me.FeesDataGridView.AllowUserToAddRows = False
        Me.FeesDataGridView.AllowUserToDeleteRows = False
        Me.FeesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FeesDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.tMonth, Me.routeName, Me.status, Me.amount})
        Me.FeesDataGridView.ContextMenuStrip = Me.ContextMenuStrip1
        Me.FeesDataGridView.Location = New System.Drawing.Point(16, 47)
        Me.FeesDataGridView.Name = "FeesDataGridView"
        Me.FeesDataGridView.ReadOnly = True
        Me.FeesDataGridView.Size = New System.Drawing.Size(616, 279)
        Me.FeesDataGridView.TabIndex = 37
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(95, 26)
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'DeleteAllButton
        '
        Me.DeleteAllButton.Location = New System.Drawing.Point(545, 332)
        Me.DeleteAllButton.Name = "DeleteAllButton"
        Me.DeleteAllButton.Size = New System.Drawing.Size(87, 23)
        Me.DeleteAllButton.TabIndex = 40
        Me.DeleteAllButton.Text = "Delete All"
        Me.DeleteAllButton.UseVisualStyleBackColor = True
        '
        'PickButton
        '
        Me.PickButton.Location = New System.Drawing.Point(194, 11)
        Me.PickButton.Name = "PickButton"
        Me.PickButton.Size = New System.Drawing.Size(25, 24)
        Me.PickButton.TabIndex = 41
        Me.PickButton.Text = "..."
        Me.PickButton.UseVisualStyleBackColor = True
        '
        'id
        '
        Me.id.DataPropertyName = "ID"
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'tMonth
        '
        Me.tMonth.DataPropertyName = "dueDate"
        Me.tMonth.HeaderText = "Fee Date"
        Me.tMonth.Name = "tMonth"
        Me.tMonth.ReadOnly = True
        '
        'routeName
        '
        Me.routeName.DataPropertyName = "particulars"
        Me.routeName.HeaderText = "Particulars"
        Me.routeName.Name = "routeName"
        Me.routeName.ReadOnly = True
        Me.routeName.Width = 250
        '
        'status
        '
        Me.status.DataPropertyName = "status"
        Me.status.HeaderText = "Status"
        Me.status.Name = "status"
        Me.status.ReadOnly = True
        Me.status.Width = 80
        '
        'amount
        '
        Me.amount.DataPropertyName = "amount"
        Me.amount.HeaderText = "Amount"
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        Me.amount.Width = 70
        '
        'frmFeeExtraEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(647, 372)
        Me.Controls.Add(Me.PickButton)
        Me.Controls.Add(Me.DeleteAllButton)
        Me.Controls.Add(Me.FeesDataGridView)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.AdminNoTextBox)
        Me.Controls.Add(Me.ShowButton)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFeeExtraEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Extra Fee Edit"
        CType(Me.FeesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents AdminNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ShowButton As System.Windows.Forms.Button
    Friend WithEvents FeesDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAllButton As System.Windows.Forms.Button
    Friend WithEvents PickButton As System.Windows.Forms.Button
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tMonth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents routeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amount As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
