' Compares the local class list with the classes already on the server and lets the user export,
' or delete, them row by row. On load, three columns are added to the local table: each class
' found on the server by name gets that server Id and the status Exported. Every row gets a
' running order number. Export inserts only the rows whose Status is still null. A grid button
' deletes the server record by the row's Id.
Imports System.Data.OleDb
Public Class ClassInfoExportForm

    Private LocalClassData As New DataTable
    Private WebClassData As New DataTable
    Private FindRows As DataRow()
    Private Sub ClassInfoExportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalClassData = ClsClass.GetClasses().Tables(0)

        ''''' Import CLass info''''''''
        WebClassData = Class_InfoClass.GetClassInfoData()

        ' New columns start as DBNull in every row, so unmatched rows keep a null Id and Status.
        LocalClassData.Columns.Add("Id", GetType(Int32))
        LocalClassData.Columns.Add("Status", GetType(String))
        LocalClassData.Columns.Add("OrderNo", GetType(Int32))

        Dim i As Integer = 1

        For Each row As DataRow In LocalClassData.Rows
            ' Quotes are doubled for the filter syntax: a class named O'Neil becomes
            ' className='O''Neil'.
            FindRows = WebClassData.Select("className='" & row("Cls").ToString().Replace("'", "''") & "'")

            If FindRows.Length > 0 Then
                row("Id") = FindRows(0)("id")
                row("Status") = "Exported"
            End If
            ' OrderNo is the 1-based position in the local list, whether or not the row matched;
            ' the third row gets 3.
            row("OrderNo") = i
            i = i + 1
        Next


        ClassDataGridView.AutoGenerateColumns = False
        ClassDataGridView.DataSource = LocalClassData

        modCommon.FillReadOnlyColumnColor(ClassDataGridView)
    End Sub

    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        Dim exportedCount As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        ' Picks rows that neither matched on load nor were exported by an earlier click.
        Dim drs() As DataRow = LocalClassData.Select("Status is null")

        For i = 0 To drs.Length - 1
            Dim dr As DataRow = drs(i)
            Dim itm As New Class_Info_Properties
            itm.orderNo = Convert.ToInt32(dr("OrderNo"))
            itm.schoolCode = School_InfoClass.GetSchoolId
            itm.className = CType(dr("cls"), String)

            ' A failed insert leaves Status null, so the next click retries that row. The new
            ' server Id replaces any deleted one, so Delete reaches the new record.
            dr("Id") = Class_InfoClass.Insert(itm)
            If dr("Id") > 0 Then
                dr("Status") = "Exported"
                exportedCount += 1
            End If
        Next

        Me.Cursor = Cursors.Default

        ' No message is shown when nothing was exported, including when every row was already
        ' exported.
        If exportedCount > 0 Then
            MessageBox.Show("Classes information exported", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub ClassDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ClassDataGridView.CellContentClick
        ' Acts only on the fourth grid column, using the Id held in the row's first cell.
        If e.ColumnIndex = 3 Then
            If IsDBNull(ClassDataGridView.CurrentRow.Cells(0).Value) Then
                ' A row with no server Id has nothing to delete.
                Return
            End If
            Dim classId As Integer = CType(ClassDataGridView.CurrentRow.Cells(0).Value, Integer)
            Dim d As Integer = Class_InfoClass.Delete(classId)

            ' Any count other than 1 is reported as existing class data, and the row is left
            ' unchanged.
            If d = 1 Then
                ClassDataGridView.CurrentRow.Cells(2).Value = DBNull.Value
                MessageBox.Show("Class deleted", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Class Data Exists", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
End Class
