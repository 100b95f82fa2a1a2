' Shows each class's fee particulars for the current academic year in a grid. Load binds the data,
' sizes every column to its header and inserts a "..." button column next to fee columns. Clicking
' a button opens the fee master dialog for that row's class and the fee column to its left.
' Refresh reruns Load so the saved changes appear.
Imports System.Windows.Forms
Public Class SchoolFeeStructureForm
    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        Me.Close()
    End Sub
    Private myParticularsData As DataTable
    Private Sub SchoolFeeStructureForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing first lets Refresh rerun this method without leaving the button columns from
        ' the previous load.
        ParticularsDataGridView.Columns.Clear()
        myParticularsData = FeeParticularsClass.GetSchoolFeeParticulars(acadamicyear)
        myParticularsData.Columns("Cls").ColumnName = "Class Name"
        ParticularsDataGridView.DataSource = myParticularsData
        FillReadOnlyColumnColor(ParticularsDataGridView)
        
        Dim myGraph As Graphics
        myGraph = CreateGraphics()
        'Fit each column to its header
        For i As Integer = 0 To ParticularsDataGridView.Columns.Count - 1
            Dim mySize As SizeF
            mySize = myGraph.MeasureString(ParticularsDataGridView.Columns(i).HeaderText, Font)
            ParticularsDataGridView.Columns(i).Width = (Convert.ToInt32(mySize.Width) + 30)
            ' The Tag keeps the data column's caption, which the click handler later hands to the
            ' dialog as the fee id.
            ParticularsDataGridView.Columns(i).Tag = myParticularsData.Columns(i).Caption
        Next
        myGraph.Dispose()
        'Add a button column after each fee-head column
        Dim myColumnString As String = ""
        ' Positions run from 2 to Count-1, so the first and last columns get no button; with four
        ' columns the string is "2,3".
        For i As Integer = 1 To ParticularsDataGridView.Columns.Count - 2
            myColumnString &= Convert.ToString(i + 1) & ","
        Next
        ' With fewer than three grid columns (no fee head yet) no column takes a button.
        If myColumnString = "" Then Exit Sub
        ' Drops the trailing comma so Split yields no empty entry.
        myColumnString = myColumnString.Substring(0, myColumnString.Length - 1)
        Dim index As Integer = 0
        For Each myVal As String In myColumnString.Split(",")
            Dim myButtonColumn As New DataGridViewButtonColumn()
            myButtonColumn.Text = "..."
            myButtonColumn.UseColumnTextForButtonValue = True
            myButtonColumn.Width = 30
            ' The index offset counts earlier inserts, which shift later columns right:
            ' [C,F1,F2,F3] becomes [C,F1,B,F2,B,F3].
            ParticularsDataGridView.Columns.Insert(CDbl(myVal) + index, myButtonColumn)
            index += 1
        Next
    End Sub
    Private Sub ParticularsDataGridView_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ParticularsDataGridView.CellContentClick
        If ParticularsDataGridView.CurrentRow.Cells(e.ColumnIndex).Value.ToString = "..." Then
            Dim myClassName As String = ParticularsDataGridView.CurrentRow.Cells(0).Value
            ' The column just left of the clicked button is the fee column it was inserted after.
            Dim myFeeId As String = ParticularsDataGridView.Columns(e.ColumnIndex - 1).Tag
            Dim myForm As New frmClassFeeMaster
            myForm.myClassName = myClassName
            myForm.myFeeId = myFeeId
            If myForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                MessageBox.Show("Data saved successfully" & _
                      vbCrLf & "Click on Refresh Button to see the data", "", _
                      MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End If
    End Sub

    Private Sub RefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        ' Rebuilds the grid from fresh data.
        SchoolFeeStructureForm_Load(Nothing, Nothing)
    End Sub
End Class
