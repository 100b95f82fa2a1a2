' Edits one extra-fee record: the caller fills the public fields, Load copies them into the
' controls and looks up the student's name by admin number, and ModifyButton sends status,
' particulars and amount to Extra_FeeClass.Modify_SingleRecord. The dialog closes with
' DialogResult.OK only when that call returns more than zero.
Imports SMS_ClassLibrary

Public Class frmFeeExtraModify

    ''' <summary>
    ''' These fields are read once, in Load, so they must be assigned before the form is shown.
    ''' </summary>
    Public myExtraFeeId As Integer    ' To be set
    Public myParticulars As String  ' To be set
    Public myAdminNo As String      ' To be set
    Public myStatus As String       ' To be set
    Public myDueDate As Date        ' To be set
    Public myAmount As Double       ' To be set


    Private Sub frmFeeExtraModify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AmountTextBox.Text = CStr(Me.myAmount)

        Me.StatusComboBox.Text = Me.myStatus
        Me.DueDateTimePicker.Value = Me.myDueDate
        Me.ParticularsTextBox.Text = Me.myParticulars

        Dim aStudentName As String = ""
        Dim aClass As String = ""

        ' CInt needs myAdminNo to hold a number; the returned class name is not used.
        Call StudentAdminClass.GetStudentNameByAdminNo(CInt(Me.myAdminNo), aStudentName, aClass)

        Me.AdminNoTextBox.Text = Me.myAdminNo
        Me.AdminNoTextBox.Tag = aStudentName
        Me.StudentNameTextBox.Text = aStudentName
    End Sub

    Private Sub ModifyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyButton.Click

        If Not IsNumeric(AmountTextBox.Text) Then
            MessageBox.Show("Amount is required")
            Return
        End If
        Dim extraProperties As New Extra_FeeClass_Properties

        ' Only ID, status, particulars and amount are copied into the record.
        extraProperties.ID = myExtraFeeId
        extraProperties.status = Me.StatusComboBox.Text
        extraProperties.particulars = Me.ParticularsTextBox.Text
        extraProperties.amount = Convert.ToDouble(AmountTextBox.Text)

        ' A result of zero leaves the dialog open without a message.
        If Extra_FeeClass.Modify_SingleRecord(extraProperties) > 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
End Class
