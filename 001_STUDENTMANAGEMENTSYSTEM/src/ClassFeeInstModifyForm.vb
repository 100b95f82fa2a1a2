''' <summary>
''' Edits one instalment of a class fee structure: its due date and amount. The caller sets Id,
''' InstNo and tDate (the due date shown first); OK stores the change and closes with OK. Concession
''' is set by the caller and not used here.
''' </summary>
Public Class ClassFeeInstModifyForm
    Inherits Form
    ''' <summary>
    ''' The caller sets these before showing the form: Id selects the instalment that Load reads and
    ''' OK updates, and InstNo is shown and written back unchanged.
    ''' </summary>
    Public Id As Integer
    Public InstNo As Integer
    Public tDate As Date
    Public Concession As Boolean

    Friend InstNoLabel As New Label With {.Location = New Point(12, 15), .AutoSize = True}
    Friend DueDatePicker As New DateTimePicker With {.Location = New Point(110, 40), .Width = 130, .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy"}
    Friend AmountTextBox As New TextBox With {.Location = New Point(110, 70), .Width = 130}
    Friend MessageLabel As New Label With {.Location = New Point(12, 100), .AutoSize = True, .ForeColor = Color.Red}
    Friend WithEvents OKButton As New Button With {.Text = "OK", .Location = New Point(84, 125)}
    ''' <summary>
    ''' Its DialogResult makes a click close the dialog with Cancel, with no handler needed; OK has
    ''' none, so its handler decides when to close.
    ''' </summary>
    Friend WithEvents CancelButton1 As New Button With {.Text = "Cancel", .Location = New Point(165, 125), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Modify Installment"
        ClientSize = New Size(260, 160)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        Controls.AddRange({InstNoLabel, New Label With {.Text = "Fee Date", .Location = New Point(12, 43), .AutoSize = True}, DueDatePicker,
                           New Label With {.Text = "Amount", .Location = New Point(12, 73), .AutoSize = True}, AmountTextBox, MessageLabel, OKButton, CancelButton1})
        AcceptButton = OKButton
        CancelButton = CancelButton1
    End Sub

    Private Sub ClassFeeInstModifyForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        InstNoLabel.Text = "Inst.No: " & InstNo
        ' tDate must lie within the picker's MinDate to MaxDate range, and an unset Date would
        ' make this assignment throw.
        DueDatePicker.Value = tDate
        Dim p As FeeParticularsClass_Properties = FeeParticularsClass.GetInstallmentById(Id)
        ' If no instalment is found, the amount stays blank, so OK refuses to save.
        If p IsNot Nothing Then AmountTextBox.Text = p.amt
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        If AmountTextBox.Text = "" Then
            MessageLabel.Text = "Amount is required."
            Exit Sub
        End If
        ' Val reads the leading number, so "1500abc" gives 1500 and "abc" gives 0, and only empty
        ' text is refused; the picker's time part is dropped.
        Dim p As New FeeParticularsClass_Properties With {.Id = Id, .instno = InstNo, .duedt = DueDatePicker.Value.Date, .amt = Val(AmountTextBox.Text)}
        ' A zero result keeps the dialog open with the message, and only a changed row closes it
        ' with OK.
        If FeeParticularsClass.ModifyInstallment(p) > 0 Then
            DialogResult = DialogResult.OK
            Close()
        Else
            MessageLabel.Text = "Transaction data exists"
        End If
    End Sub
End Class
