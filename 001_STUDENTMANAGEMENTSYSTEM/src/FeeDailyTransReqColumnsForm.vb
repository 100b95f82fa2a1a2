''' <summary>
''' Lets the user tick the columns of the between-dates fee collection. AllColumns and
''' SelectedColumns come in as comma-terminated lists ("A,B,"); an empty selection ticks every
''' column. OK hands back the ticked ones in ChangedSelColumns; Cancel leaves it "".
''' </summary>
Public Class FeeDailyTransReqColumnsForm
    Inherits Form
    Public AllColumns As String = ""
    Public SelectedColumns As String = ""
    Public ChangedSelColumns As String = ""

    Friend ColumnsCheckedListBox As New CheckedListBox With {.Location = New Point(12, 12), .Size = New Size(220, 260), .CheckOnClick = True}
    Friend WithEvents OKButton As New Button With {.Text = "OK", .Location = New Point(76, 282)}
    Friend WithEvents CancelButton1 As New Button With {.Text = "Cancel", .Location = New Point(157, 282), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Required Columns"
        ClientSize = New Size(244, 317)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        Controls.AddRange({ColumnsCheckedListBox, OKButton, CancelButton1})
        AcceptButton = OKButton
        CancelButton = CancelButton1
    End Sub

    Private Sub FeeDailyTransReqColumnsForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ChangedSelColumns = ""
        ' Before the report is shown the caller has no columns yet: the list is then empty.
        Dim selected As String = SelectedColumns & ""
        For Each c As String In (AllColumns & "").Split(","c)
            If c <> "" Then ColumnsCheckedListBox.Items.Add(c, selected = "" OrElse selected.Contains(c & ","))
        Next
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        ChangedSelColumns = String.Concat(From c In ColumnsCheckedListBox.CheckedItems.Cast(Of String) Select c & ",")
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
