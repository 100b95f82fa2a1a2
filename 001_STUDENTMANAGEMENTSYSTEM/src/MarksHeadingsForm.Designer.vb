<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MarksHeadingsForm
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
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ProfileHeadingsDataGridView = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNameHead = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHeadCombo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.orderNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClassListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ClassComboBox = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SavedLabel = New System.Windows.Forms.Label()
        CType(Me.ProfileHeadingsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(7, 394)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(62, 23)
        Me.SaveButton.TabIndex = 3
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ProfileHeadingsDataGridView
        '
        Me.ProfileHeadingsDataGridView.AllowUserToAddRows = False
        Me.ProfileHeadingsDataGridView.AllowUserToDeleteRows = False
        Me.ProfileHeadingsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ProfileHeadingsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colNameHead, Me.colHeadCombo, Me.orderNo})
        Me.ProfileHeadingsDataGridView.Location = New System.Drawing.Point(7, 41)
        Me.ProfileHeadingsDataGridView.Name = "ProfileHeadingsDataGridView"
        Me.ProfileHeadingsDataGridView.Size = New System.Drawing.Size(502, 347)
        Me.ProfileHeadingsDataGridView.TabIndex = 2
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
        'ClassListView
        '
        Me.ClassListView.CheckBoxes = True
        Me.ClassListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ClassListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ClassListView.Location = New System.Drawing.Point(381, 394)
        Me.ClassListView.Name = "ClassListView"
        Me.ClassListView.Size = New System.Drawing.Size(128, 70)
        Me.ClassListView.TabIndex = 4
        Me.ClassListView.UseCompatibleStateImageBehavior = False
        Me.ClassListView.View = System.Windows.Forms.View.Details
        Me.ClassListView.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Id"
        Me.ColumnHeader2.Width = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Class:"
        '
        'ClassComboBox
        '
        Me.ClassComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClassComboBox.FormattingEnabled = True
        Me.ClassComboBox.Location = New System.Drawing.Point(55, 6)
        Me.ClassComboBox.Name = "ClassComboBox"
        Me.ClassComboBox.Size = New System.Drawing.Size(121, 24)
        Me.ClassComboBox.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(313, 397)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Save As:"
        Me.Label2.Visible = False
        '
        'SavedLabel
        '
        Me.SavedLabel.AutoSize = True
        Me.SavedLabel.Location = New System.Drawing.Point(75, 397)
        Me.SavedLabel.Name = "SavedLabel"
        Me.SavedLabel.Size = New System.Drawing.Size(0, 16)
        Me.SavedLabel.TabIndex = 20
        '
        'MarksHeadingsForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(516, 456)
        Me.Controls.Add(Me.SavedLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ClassComboBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ClassListView)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ProfileHeadingsDataGridView)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MarksHeadingsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Marks Headings"
        CType(Me.ProfileHeadingsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ProfileHeadingsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNameHead As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHeadCombo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents orderNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClassListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ClassComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents SavedLabel As System.Windows.Forms.Label
End Class
