<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConcessionAddForm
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
        Me.ConcessionRemarksTextBox = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ConcessionTextBox = New NumericControl.NumericTextBox(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ShowButton = New System.Windows.Forms.Button()
        Me.ViewButton = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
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
        Me.Label6.Size = New System.Drawing.Size(70, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Admin.No:"
        '
        'AdminNoTextBox
        '
        Me.AdminNoTextBox.Enabled = False
        Me.AdminNoTextBox.Location = New System.Drawing.Point(119, 6)
        Me.AdminNoTextBox.MaxLength = 75
        Me.AdminNoTextBox.Name = "AdminNoTextBox"
        Me.AdminNoTextBox.Size = New System.Drawing.Size(111, 22)
        Me.AdminNoTextBox.TabIndex = 9
        '
        'ConcessionRemarksTextBox
        '
        Me.ConcessionRemarksTextBox.Location = New System.Drawing.Point(119, 70)
        Me.ConcessionRemarksTextBox.Name = "ConcessionRemarksTextBox"
        Me.ConcessionRemarksTextBox.Size = New System.Drawing.Size(218, 22)
        Me.ConcessionRemarksTextBox.TabIndex = 827
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(12, 73)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(66, 16)
        Me.Label18.TabIndex = 826
        Me.Label18.Text = "Remarks:"
        '
        'ConcessionTextBox
        '
        Me.ConcessionTextBox.AllowDecimal = False
        Me.ConcessionTextBox.Location = New System.Drawing.Point(119, 38)
        Me.ConcessionTextBox.Name = "ConcessionTextBox"
        Me.ConcessionTextBox.Size = New System.Drawing.Size(111, 22)
        Me.ConcessionTextBox.TabIndex = 825
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(12, 41)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(82, 16)
        Me.Label17.TabIndex = 824
        Me.Label17.Text = "Concession:"
        '
        'ShowButton
        '
        Me.ShowButton.Location = New System.Drawing.Point(119, 101)
        Me.ShowButton.Name = "ShowButton"
        Me.ShowButton.Size = New System.Drawing.Size(63, 25)
        Me.ShowButton.TabIndex = 828
        Me.ShowButton.Text = "Save"
        Me.ShowButton.UseVisualStyleBackColor = True
        '
        'ViewButton
        '
        Me.ViewButton.Location = New System.Drawing.Point(188, 101)
        Me.ViewButton.Name = "ViewButton"
        Me.ViewButton.Size = New System.Drawing.Size(63, 25)
        Me.ViewButton.TabIndex = 829
        Me.ViewButton.Text = "View"
        Me.ViewButton.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(257, 101)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 25)
        Me.Button1.TabIndex = 830
        Me.Button1.Text = "Clear"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ConcessionAddForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(362, 145)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ViewButton)
        Me.Controls.Add(Me.ShowButton)
        Me.Controls.Add(Me.ConcessionRemarksTextBox)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.ConcessionTextBox)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.AdminNoTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConcessionAddForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Concession Add"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents AdminNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConcessionRemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ConcessionTextBox As NumericControl.NumericTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ShowButton As System.Windows.Forms.Button
    Friend WithEvents ViewButton As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
