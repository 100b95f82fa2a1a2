''' <summary>
''' Lists entries and adds new ones; CasteForm, ReligionForm and CasteCategoryForm are this dialog over
''' their tables. Closed after an addition, it answers OK, with the whole list in Data.Tables(0) and the
''' entry added last in LastAddedEntry.
''' </summary>
Public MustInherit Class EntryListForm
    Public LastAddedEntry As String
    Protected Data As DataSet
    Protected DisplayColumn As String

    Protected MustOverride Function Entries() As DataSet

    Protected MustOverride Sub AddEntry(ByVal name As String)

    Private Sub EntryListForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowList()
    End Sub

    Private Sub ShowList()
        Data = Entries()
        EntriesListBox.DataSource = Data.Tables(0)
        EntriesListBox.DisplayMember = DisplayColumn
    End Sub

    ''' <summary>Adds the typed name unless it is blank or listed already, and selects it in the list.</summary>
    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim name As String = NameTextBox.Text.Trim
        If name = "" Then Exit Sub
        If EntriesListBox.FindStringExact(name) < 0 Then
            AddEntry(name)
            LastAddedEntry = name
            ShowList()
        End If
        EntriesListBox.SelectedIndex = EntriesListBox.FindStringExact(name)
        NameTextBox.Clear()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub

    Private Sub EntryListForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If LastAddedEntry IsNot Nothing Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
