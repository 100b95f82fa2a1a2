''' <summary>
''' On load, binds the first table of the DataSet from EmailsClass.GetEmails to the grid; the save
''' button hands that same edited DataSet back to SaveEmails.
''' </summary>
Public Class EmailSettingsForm
    Dim Emails As DataSet

    Private Sub SavePhoneButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePhoneButton.Click

        ' A result of zero or less shows no message.
        If EmailsClass.SaveEmails(Emails) > 0 Then
            MessageBox.Show("Data Saved")
        End If
    End Sub

    Private Sub EmailSettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Emails = EmailsClass.GetEmails
        EmailsDataGridView.AutoGenerateColumns = False
        EmailsDataGridView.DataSource = Emails.Tables(0)

    End Sub

End Class
