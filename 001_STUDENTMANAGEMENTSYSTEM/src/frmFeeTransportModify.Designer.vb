<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeeTransportModify
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AdminNoTextBox = New System.Windows.Forms.TextBox()
        Me.StudentNameTextBox = New System.Windows.Forms.TextBox()
        Me.MonthTextBox = New System.Windows.Forms.TextBox()
        Me.RouteComboBox = New System.Windows.Forms.ComboBox()
        Me.PointComboBox = New System.Windows.Forms.ComboBox()
        Me.AmountTextBox = New NumericControl.NumericTextBox(Me.components)
        Me.StatusComboBox = New System.Windows.Forms.ComboBox()
        Me.ModifyButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Dim captions() As String = {"Admin No:", "Student Name:", "Month:", "Route:", "Point:", "Amount:", "Status:"}
        Dim fields() As System.Windows.Forms.Control = {Me.AdminNoTextBox, Me.StudentNameTextBox, Me.MonthTextBox, Me.RouteComboBox, Me.PointComboBox, Me.AmountTextBox, Me.StatusComboBox}
        For i As Integer = 0 To captions.Length - 1
            Dim aLabel As New System.Windows.Forms.Label()
            aLabel.AutoSize = True
            aLabel.Location = New System.Drawing.Point(13, 19 + i * 32)
            aLabel.Text = captions(i)
            Me.Controls.Add(aLabel)
            fields(i).Location = New System.Drawing.Point(116, 16 + i * 32)
            fields(i).Size = New System.Drawing.Size(205, 22)
            fields(i).TabIndex = i
            Me.Controls.Add(fields(i))
        Next
        Me.AdminNoTextBox.Name = "AdminNoTextBox"
        Me.AdminNoTextBox.Enabled = False
        Me.StudentNameTextBox.Name = "StudentNameTextBox"
        Me.StudentNameTextBox.Enabled = False
        Me.MonthTextBox.Name = "MonthTextBox"
        Me.MonthTextBox.Enabled = False
        Me.RouteComboBox.Name = "RouteComboBox"
        Me.RouteComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PointComboBox.Name = "PointComboBox"
        Me.PointComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AmountTextBox.Name = "AmountTextBox"
        Me.AmountTextBox.AllowDecimal = False
        Me.AmountTextBox.Size = New System.Drawing.Size(100, 22)
        Me.StatusComboBox.Name = "StatusComboBox"
        Me.StatusComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusComboBox.Items.AddRange(New Object() {"Running", "Stop"})
        Me.StatusComboBox.Size = New System.Drawing.Size(123, 24)
        '
        'ModifyButton
        '
        Me.ModifyButton.Location = New System.Drawing.Point(116, 242)
        Me.ModifyButton.Name = "ModifyButton"
        Me.ModifyButton.Size = New System.Drawing.Size(65, 23)
        Me.ModifyButton.TabIndex = 7
        Me.ModifyButton.Text = "Modify"
        Me.ModifyButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(187, 242)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(53, 23)
        Me.CloseButton.TabIndex = 8
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'frmFeeTransportModify
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(339, 280)
        Me.Controls.Add(Me.ModifyButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFeeTransportModify"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fee Transport Modify"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AdminNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StudentNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MonthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RouteComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PointComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AmountTextBox As NumericControl.NumericTextBox
    Friend WithEvents StatusComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ModifyButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
