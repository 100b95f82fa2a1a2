<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryListForm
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
        Me.ListLabel = New System.Windows.Forms.Label
        Me.EntriesListBox = New System.Windows.Forms.ListBox
        Me.NameLabel = New System.Windows.Forms.Label
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.AddButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ListLabel
        '
        Me.ListLabel.AutoSize = True
        Me.ListLabel.Location = New System.Drawing.Point(12, 9)
        Me.ListLabel.Name = "ListLabel"
        '
        'EntriesListBox
        '
        Me.EntriesListBox.Location = New System.Drawing.Point(12, 28)
        Me.EntriesListBox.Name = "EntriesListBox"
        Me.EntriesListBox.Size = New System.Drawing.Size(260, 225)
        Me.EntriesListBox.TabIndex = 2
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(12, 265)
        Me.NameLabel.Name = "NameLabel"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(12, 284)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(179, 20)
        Me.NameTextBox.TabIndex = 0
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(197, 282)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(75, 24)
        Me.AddButton.TabIndex = 1
        Me.AddButton.Text = "ADD"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(197, 316)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 24)
        Me.CloseButton.TabIndex = 3
        Me.CloseButton.Text = "CLOSE"
        '
        'EntryListForm
        '
        Me.AcceptButton = Me.AddButton
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(284, 352)
        Me.Controls.Add(Me.ListLabel)
        Me.Controls.Add(Me.EntriesListBox)
        Me.Controls.Add(Me.NameLabel)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EntryListForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListLabel As System.Windows.Forms.Label
    Friend WithEvents EntriesListBox As System.Windows.Forms.ListBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
