<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpProfilesForm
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
        Me.ReportFieldsDataGridView = New System.Windows.Forms.DataGridView
        Me.Id_Col = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Selected_Col = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ColumnName_Col = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnHead_Col = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrderNo_Col = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ShowButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.TypeComboBox = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.ShowCheckBox = New System.Windows.Forms.CheckBox
        CType(Me.ReportFieldsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportFieldsDataGridView
        '
        Me.ReportFieldsDataGridView.AllowUserToAddRows = False
        Me.ReportFieldsDataGridView.AllowUserToDeleteRows = False
        Me.ReportFieldsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReportFieldsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Id_Col, Me.Selected_Col, Me.ColumnName_Col, Me.ColumnHead_Col, Me.OrderNo_Col})
        Me.ReportFieldsDataGridView.Location = New System.Drawing.Point(16, 70)
        Me.ReportFieldsDataGridView.Name = "ReportFieldsDataGridView"
        Me.ReportFieldsDataGridView.RowHeadersWidth = 21
        Me.ReportFieldsDataGridView.Size = New System.Drawing.Size(442, 280)
        Me.ReportFieldsDataGridView.TabIndex = 12
        '
        'Id_Col
        '
        Me.Id_Col.DataPropertyName = "Id"
        Me.Id_Col.HeaderText = "Id"
        Me.Id_Col.Name = "Id_Col"
        Me.Id_Col.ReadOnly = True
        Me.Id_Col.Visible = False
        '
        'Selected_Col
        '
        Me.Selected_Col.DataPropertyName = "Selected"
        Me.Selected_Col.HeaderText = ""
        Me.Selected_Col.Name = "Selected_Col"
        Me.Selected_Col.Width = 40
        '
        'ColumnName_Col
        '
        Me.ColumnName_Col.DataPropertyName = "ColumnName"
        Me.ColumnName_Col.HeaderText = "Column Name"
        Me.ColumnName_Col.Name = "ColumnName_Col"
        Me.ColumnName_Col.ReadOnly = True
        Me.ColumnName_Col.Width = 150
        '
        'ColumnHead_Col
        '
        Me.ColumnHead_Col.DataPropertyName = "ColumnHead"
        Me.ColumnHead_Col.HeaderText = "Column Head"
        Me.ColumnHead_Col.Name = "ColumnHead_Col"
        Me.ColumnHead_Col.Width = 150
        '
        'OrderNo_Col
        '
        Me.OrderNo_Col.DataPropertyName = "OrderNo"
        Me.OrderNo_Col.HeaderText = "Order"
        Me.OrderNo_Col.Name = "OrderNo_Col"
        Me.OrderNo_Col.Width = 50
        '
        'ShowButton
        '
        Me.ShowButton.Location = New System.Drawing.Point(16, 356)
        Me.ShowButton.Name = "ShowButton"
        Me.ShowButton.Size = New System.Drawing.Size(61, 23)
        Me.ShowButton.TabIndex = 11
        Me.ShowButton.Text = "Show"
        Me.ShowButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Report Fields:"
        '
        'TypeComboBox
        '
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Location = New System.Drawing.Point(61, 10)
        Me.TypeComboBox.Name = "TypeComboBox"
        Me.TypeComboBox.Size = New System.Drawing.Size(141, 24)
        Me.TypeComboBox.TabIndex = 78
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(12, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(43, 16)
        Me.Label30.TabIndex = 77
        Me.Label30.Text = "Type:"
        '
        'ShowCheckBox
        '
        Me.ShowCheckBox.AutoSize = True
        Me.ShowCheckBox.Location = New System.Drawing.Point(325, 356)
        Me.ShowCheckBox.Name = "ShowCheckBox"
        Me.ShowCheckBox.Size = New System.Drawing.Size(133, 20)
        Me.ShowCheckBox.TabIndex = 79
        Me.ShowCheckBox.Text = "Show Field Name"
        Me.ShowCheckBox.UseVisualStyleBackColor = True
        '
        'EmpProfilesForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(471, 391)
        Me.Controls.Add(Me.ShowCheckBox)
        Me.Controls.Add(Me.TypeComboBox)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.ReportFieldsDataGridView)
        Me.Controls.Add(Me.ShowButton)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmpProfilesForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employee Profiles"
        CType(Me.ReportFieldsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportFieldsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents Id_Col As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Selected_Col As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnName_Col As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnHead_Col As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderNo_Col As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ShowButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ShowCheckBox As System.Windows.Forms.CheckBox

End Class
