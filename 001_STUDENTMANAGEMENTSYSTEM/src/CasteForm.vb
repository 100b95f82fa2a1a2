''' <summary>
''' Lists the castes and adds new ones. Closed after an addition, it answers OK, with the whole
''' list in CastesData.Tables(0) ("casteName") and the caste added last in LastChangedReligion.
''' </summary>
Public Class CasteForm
    Public CastesData As DataSet
    Public LastChangedReligion As String

    Private Sub CasteForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowList()
    End Sub

    Private Sub ShowList()
        CastesData = CasteClass.GetCastes()
        EntriesListBox.DataSource = CastesData.Tables(0)
        EntriesListBox.DisplayMember = "casteName"
    End Sub

    ''' <summary>Adds the typed name unless it is blank or listed already, and selects it in the list.</summary>
    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim name As String = NameTextBox.Text.Trim
        If name = "" Then Exit Sub
        If EntriesListBox.FindStringExact(name) < 0 Then
            CasteClass.Insert(name)
            LastChangedReligion = name
            ShowList()
        End If
        EntriesListBox.SelectedIndex = EntriesListBox.FindStringExact(name)
        NameTextBox.Clear()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub

    Private Sub CasteForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If LastChangedReligion IsNot Nothing Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
