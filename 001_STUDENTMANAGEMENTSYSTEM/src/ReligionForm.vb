''' <summary>The religions ("religion"); the whole list in ReligionsData.Tables(0).</summary>
Public Class ReligionForm
    Inherits EntryListForm

    ''' <summary>
    ''' DisplayColumn must match the column GetReligions returns, "religion".
    ''' </summary>
    Public Sub New()
        Text = "RELIGION"
        ListLabel.Text = "Religions"
        NameLabel.Text = "New religion"
        DisplayColumn = "religion"
    End Sub

    Public ReadOnly Property ReligionsData As DataSet
        Get
            Return Data
        End Get
    End Property

    ''' <summary>
    ''' These overrides tie the base form to table religion: it reads through GetReligions and adds
    ''' through Insert.
    ''' </summary>
    Protected Overrides Function Entries() As DataSet
        Return ReligionClass.GetReligions()
    End Function

    Protected Overrides Sub AddEntry(ByVal name As String)
        ReligionClass.Insert(name)
    End Sub
End Class
