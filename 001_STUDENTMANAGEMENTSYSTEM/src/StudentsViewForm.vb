''' <summary>
''' Lets the user pick a class, shows that class's students in a grid, and deletes them on request.
''' Load fills the combo box from the class list and leaves nothing selected. Show loads the
''' selected class's rows and copies them into a string-only table laid out by the student column
''' list. It then sizes the grid columns and records ShownClassId. Delete sends ShownClassId with
''' the school id, so it acts on the class last shown even if the combo has changed since. Show
''' makes Delete visible only when rows came back.
''' </summary>
Public Class StudentsViewForm
    ' The class whose students the grid shows; Delete removes that class's students.
    Dim ShownClassId As Integer

    Private Sub StudentsViewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClassComboBox.DataSource = Class_InfoClass.GetClassInfo
        ClassComboBox.DisplayMember = "className"
        ClassComboBox.ValueMember = "id"
        ' With no class preselected, Show does nothing until the user picks one.
        ClassComboBox.SelectedIndex = -1
    End Sub


    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If StudentsDataGridView.RowCount > 0 Then
            If MessageBox.Show("Are you sure you want to delete", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                ' The grid is cleared and the button hidden only when more than zero rows are
                ' reported deleted; otherwise nothing changes and no message appears.
                If StudentsClass.Delete(School_InfoClass.GetSchoolId, ShownClassId) > 0 Then
                    DeleteButton.Visible = False
                    MessageLabel.Text = "Data deleted successfully"
                    StudentsDataGridView.DataSource = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        If ClassComboBox.SelectedIndex >= 0 Then

            Cursor = Cursors.WaitCursor
            ShowButton.Enabled = False
            ' Lets the wait cursor and the disabled button repaint before the blocking loads run.
            Application.DoEvents()

            Dim StudentCols As List(Of Students_Cols_Properties) = Students_ColsClass.GetStudentCols
            ShownClassId = Convert.ToInt32(ClassComboBox.SelectedValue)
            Dim StudentInfo As DataTable = StudentsClass.GetStudentsByClass(ShownClassId)


            '---------------------------------------------------------------------------
            Dim newTable As New DataTable
            ' ClassId is skipped because every row here belongs to the selected class.
            For Each column As Students_Cols_Properties In StudentCols
                If column.colName <> "ClassId" Then
                    Dim dCol As New DataColumn(column.colName, GetType(System.String))
                    dCol.Caption = column.colHead
                    newTable.Columns.Add(dCol)
                End If
            Next
            For Each row As DataRow In StudentInfo.Rows
                Dim rowR As DataRow = newTable.NewRow
                For Each column As Students_Cols_Properties In StudentCols
                    If column.colName <> "ClassId" Then
                        ' A column named in the column list but absent from StudentInfo would
                        ' throw here.
                        rowR(column.colName) = row(column.colName)
                    End If
                Next
                newTable.Rows.Add(rowR)
            Next
            For Each Column As DataColumn In newTable.Columns
                If Column.ColumnName <> "ClassId" Then
                    Dim columnName As String = Column.ColumnName
                    Dim heading As String = Column.Caption
                    Column.Caption = columnName
                    Column.ColumnName = heading

                End If
            Next

            StudentsDataGridView.DataSource = newTable

            '---------------------------------------------------------------------------
            Dim gr As Graphics = CreateGraphics()

            Dim sz As SizeF

            ' Width is the header text measured in the form's font plus 25 pixels, e.g. 80.4
            ' becomes 80 + 25 = 105; cell contents are not measured.
            For Each column As DataGridViewColumn In StudentsDataGridView.Columns
                sz = gr.MeasureString(column.HeaderText, Font)
                column.Width = Convert.ToInt32(sz.Width) + 25
            Next
            gr.Dispose()

            FillReportColumnColor(Me.StudentsDataGridView)
            '---------------------------------------------------------------------------

            Cursor = Cursors.Default
            ShowButton.Enabled = True
            Application.DoEvents()

            If StudentsDataGridView.RowCount > 0 Then
                DeleteButton.Visible = True
            Else
                DeleteButton.Visible = False
                MessageLabel.Text = "No data found"
            End If
        End If
    End Sub
End Class
