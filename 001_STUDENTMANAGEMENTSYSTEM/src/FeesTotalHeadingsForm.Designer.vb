<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeesTotalHeadingsForm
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
        Me.SaveButton = New System.Windows.Forms.Button
        Me.FeeHeadingsDataGridView = New System.Windows.Forms.DataGridView
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colNameHead = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colHeadCombo = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.orderNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.totals = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.SavedLabel = New System.Windows.Forms.Label
        CType(Me.FeeHeadingsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(12, 423)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(62, 23)
        Me.SaveButton.TabIndex = 3
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'FeeHeadingsDataGridView
        '
        Me.FeeHeadingsDataGridView.AllowUserToAddRows = False
        Me.FeeHeadingsDataGridView.AllowUserToDeleteRows = False
        Me.FeeHeadingsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FeeHeadingsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colNameHead, Me.colHeadCombo, Me.orderNo, Me.totals})
        Me.FeeHeadingsDataGridView.Location = New System.Drawing.Point(12, 12)
        Me.FeeHeadingsDataGridView.Name = "FeeHeadingsDataGridView"
        Me.FeeHeadingsDataGridView.Size = New System.Drawing.Size(500, 405)
        Me.FeeHeadingsDataGridView.TabIndex = 2
        '
        'colName
        '
        Me.colName.DataPropertyName = "colName"
        Me.colName.HeaderText = "ColName"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Visible = False
        '
        'colNameHead
        '
        Me.colNameHead.DataPropertyName = "colNameHead"
        Me.colNameHead.HeaderText = "Name"
        Me.colNameHead.Name = "colNameHead"
        Me.colNameHead.ReadOnly = True
        Me.colNameHead.Width = 150
        '
        'colHeadCombo
        '
        Me.colHeadCombo.DataPropertyName = "colHead"
        Me.colHeadCombo.HeaderText = "Head"
        Me.colHeadCombo.Name = "colHeadCombo"
        Me.colHeadCombo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colHeadCombo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colHeadCombo.Width = 200
        '
        'orderNo
        '
        Me.orderNo.DataPropertyName = "orderNo"
        Me.orderNo.HeaderText = "OrderNo"
        Me.orderNo.Name = "orderNo"
        Me.orderNo.Width = 80
        '
        'totals
        '
        Me.totals.DataPropertyName = "totals"
        Me.totals.HeaderText = "Totals"
        Me.totals.Items.AddRange(New Object() {"Y", "N"})
        Me.totals.Name = "totals"
        Me.totals.Visible = False
        Me.totals.Width = 50
        '
        'SavedLabel
        '
        Me.SavedLabel.AutoSize = True
        Me.SavedLabel.Location = New System.Drawing.Point(80, 426)
        Me.SavedLabel.Name = "SavedLabel"
        Me.SavedLabel.Size = New System.Drawing.Size(0, 16)
        Me.SavedLabel.TabIndex = 20
        '
        'FeesTotalHeadingsForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(525, 455)
        Me.Controls.Add(Me.SavedLabel)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.FeeHeadingsDataGridView)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FeesTotalHeadingsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fees Headings"
        CType(Me.FeeHeadingsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents FeeHeadingsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNameHead As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHeadCombo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents orderNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totals As System.Windows.Forms.DataGridViewComboBoxColumn
    Private WithEvents SavedLabel As System.Windows.Forms.Label
End Class
