''' <summary>The castes ("casteName"); the whole list in CastesData.Tables(0).</summary>
Public Class CasteForm
    Inherits EntryListForm

    Public Sub New()
        Text = "CASTE"
        ListLabel.Text = "Castes"
        NameLabel.Text = "New caste"
        DisplayColumn = "casteName"
    End Sub

    Public ReadOnly Property CastesData As DataSet
        Get
            Return Data
        End Get
    End Property

    ''' <summary>
    ''' Reads every caste with no filter, unlike the category form, whose list depends on CasteName.
    ''' </summary>
    Protected Overrides Function Entries() As DataSet
        Return CasteClass.GetCastes()
    End Function

    Protected Overrides Sub AddEntry(ByVal name As String)
        ' The row count that Insert returns is not used here.
        CasteClass.Insert(name)
    End Sub
End Class
