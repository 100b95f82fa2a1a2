''' <summary>
''' The categories of the caste given in CasteName (every category for "NA"), new ones added under it;
''' the whole list in CategoriesData.Tables(0) ("CasteCategoryName").
''' </summary>
Public Class CasteCategoryForm
    Inherits EntryListForm
    Public CasteName As String

    Public Sub New()
        Text = "CASTE CATEGORY"
        NameLabel.Text = "New category"
        DisplayColumn = "CasteCategoryName"
    End Sub

    Public ReadOnly Property CategoriesData As DataSet
        Get
            Return Data
        End Get
    End Property

    Protected Overrides Function Entries() As DataSet
        ListLabel.Text = "Categories of caste " & CasteName
        Return CasteCategoryClass.GetCategoryByCaste(CasteName)
    End Function

    Protected Overrides Sub AddEntry(ByVal name As String)
        CasteCategoryClass.Insert(name, CasteName)
    End Sub
End Class
