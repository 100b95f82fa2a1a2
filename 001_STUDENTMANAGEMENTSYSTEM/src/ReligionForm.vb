''' <summary>
''' Lists the religions and adds new ones. Closed after an addition, it answers OK, with the whole
''' list in ReligionsData.Tables(0) ("religion") and the religion added last in LastChangedReligion.
''' </summary>
Public Class ReligionForm
    Public ReligionsData As DataSet
    Public LastChangedReligion As String

    Private Sub ReligionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowList()
    End Sub

    Private Sub ShowList()
        ReligionsData = ReligionClass.GetReligions()
        EntriesListBox.DataSource = ReligionsData.Tables(0)
        EntriesListBox.DisplayMember = "religion"
    End Sub

    ''' <summary>Adds the typed name unless it is blank or listed already, and selects it in the list.</summary>
    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim name As String = NameTextBox.Text.Trim
        If name = "" Then Exit Sub
        If EntriesListBox.FindStringExact(name) < 0 Then
            ReligionClass.Insert(name)
            LastChangedReligion = name
            ShowList()
        End If
        EntriesListBox.SelectedIndex = EntriesListBox.FindStringExact(name)
        NameTextBox.Clear()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub

    Private Sub ReligionForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If LastChangedReligion IsNot Nothing Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
