<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlogin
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.UserTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.AcademicYearComboBox = New System.Windows.Forms.ComboBox()
        Me.LoginButton = New System.Windows.Forms.Button()
        Me.CancelButton1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Text = "User"
        Me.Label2.Location = New System.Drawing.Point(20, 53)
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Text = "Password"
        Me.Label3.Location = New System.Drawing.Point(20, 83)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Text = "Academic Year"
        Me.UserTextBox.Location = New System.Drawing.Point(115, 20)
        Me.UserTextBox.Size = New System.Drawing.Size(160, 20)
        Me.PasswordTextBox.Location = New System.Drawing.Point(115, 50)
        Me.PasswordTextBox.Size = New System.Drawing.Size(160, 20)
        Me.PasswordTextBox.UseSystemPasswordChar = True
        Me.AcademicYearComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AcademicYearComboBox.Location = New System.Drawing.Point(115, 80)
        Me.AcademicYearComboBox.Size = New System.Drawing.Size(160, 21)
        Me.LoginButton.Location = New System.Drawing.Point(115, 115)
        Me.LoginButton.Size = New System.Drawing.Size(75, 25)
        Me.LoginButton.Text = "LOGIN"
        Me.CancelButton1.Location = New System.Drawing.Point(200, 115)
        Me.CancelButton1.Size = New System.Drawing.Size(75, 25)
        Me.CancelButton1.Text = "EXIT"
        Me.AcceptButton = Me.LoginButton
        Me.ClientSize = New System.Drawing.Size(300, 160)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.Label3, Me.UserTextBox, Me.PasswordTextBox, Me.AcademicYearComboBox, Me.LoginButton, Me.CancelButton1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmlogin"
        Me.Text = "Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UserTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AcademicYearComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LoginButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton1 As System.Windows.Forms.Button
End Class
