''' <summary>
''' Loads the stored fee receipt settings into the form and saves the user's changes. On load it
''' puts the starting receipt number in the text box and selects the list view item whose text
''' matches the stored receipt format. The save button checks that a format is selected and a number
''' is entered, writes both back, and closes the form only when the update returns a positive
''' result.
''' </summary>
Public Class FeeSettingsForm

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ReceiptFormatListView.SelectedItems.Count = 0 Then
            MessageBox.Show("Receipt Format should be selected")
        ElseIf ReceiptNoTextBox.Text = String.Empty Then
            MessageBox.Show("Starting Receipt No should be filled")
        Else
            Dim myReceiptNo As New ReceiptNoClass_Properties
            ' Only emptiness is checked above, so non-numeric text makes Convert.ToInt32 throw a
            ' FormatException.
            myReceiptNo.feereceiptype = Convert.ToInt32(ReceiptNoTextBox.Text)
            myReceiptNo.receiptFormat = ReceiptFormatListView.SelectedItems(0).Text
            ' A result of 0 or less leaves the form open without any message.
            If ReceiptNoClass.Modify(myReceiptNo) > 0 Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub FeeSettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myReceiptNo As ReceiptNoClass_Properties = ReceiptNoClass.GetReceipt
        ReceiptNoTextBox.Text = CStr(myReceiptNo.feereceiptype)
        Dim item As ListViewItem
        For Each item In ReceiptFormatListView.Items
            If item.Text = myReceiptNo.receiptFormat Then
                item.Selected = True
                ReceiptFormatListView.Focus()
                item.Focused = True
            End If
        Next
    End Sub
End Class
