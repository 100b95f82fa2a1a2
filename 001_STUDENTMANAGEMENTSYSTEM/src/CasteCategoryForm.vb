''' <summary>
''' Lists the categories of the caste given in CasteName (every category for "NA") and adds new
''' ones under it. Closed after an addition, it answers OK, with the whole list in
''' CategoriesData.Tables(0) ("CasteCategoryName") and the category added last in LastChangedReligion.
''' </summary>
Public Class CasteCategoryForm
    Public CasteName As String
    Public CategoriesData As DataSet
    Public LastChangedReligion As String

    Private Sub CasteCategoryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListLabel.Text = "Categories of caste " & CasteName
        ShowList()
    End Sub

    Private Sub ShowList()
        CategoriesData = CasteCategoryClass.GetCategoryByCaste(CasteName)
        EntriesListBox.DataSource = CategoriesData.Tables(0)
        EntriesListBox.DisplayMember = "CasteCategoryName"
    End Sub

    ''' <summary>Adds the typed name unless it is blank or listed already, and selects it in the list.</summary>
    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim name As String = NameTextBox.Text.Trim
        If name = "" Then Exit Sub
        If EntriesListBox.FindStringExact(name) < 0 Then
            CasteCategoryClass.Insert(name, CasteName)
            LastChangedReligion = name
            ShowList()
        End If
        EntriesListBox.SelectedIndex = EntriesListBox.FindStringExact(name)
        NameTextBox.Clear()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub

    Private Sub CasteCategoryForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If LastChangedReligion IsNot Nothing Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
