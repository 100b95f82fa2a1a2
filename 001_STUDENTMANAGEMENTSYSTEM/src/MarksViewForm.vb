''' <summary>
''' Lets the user pick a class and an exam, shows that exam's marks in a grid, and can delete them.
''' Load fills both combo boxes. Show reads the class's mark column definitions, copies just those
''' columns from the fetched marks into a new table and binds it to the grid. Show also stores the
''' chosen class and exam in the shared fields, so Delete acts on the marks on screen even if the
''' combo boxes change afterwards. Show makes the Delete button visible only when rows came back.
''' </summary>
Public Class MarksViewForm
    ' The class and exam whose marks the grid shows; Delete removes those marks.
    Dim ShownClassId, ShownExamId As Integer
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub MarksViewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClassComboBox.DataSource = Class_InfoClass.GetClassInfo
        ClassComboBox.DisplayMember = "className"
        ClassComboBox.ValueMember = "id"
        ' Index -1 leaves the box empty, so Show's SelectedIndex check makes the user choose a
        ' class.
        ClassComboBox.SelectedIndex = -1

        ExamComboBox.DataSource = ExamsClass.GetExams
        ExamComboBox.DisplayMember = "examName"
        ExamComboBox.ValueMember = "id"
        ExamComboBox.SelectedIndex = -1

    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        If ClassComboBox.SelectedIndex < 0 Then
            MessageLabel.Text = "Class is required"
        ElseIf ExamComboBox.SelectedIndex < 0 Then
            MessageLabel.Text = "Exam is required"
        Else
            Dim DT As DataTable
            Dim DT1 As DataTable
            Dim DC1 As DataColumn
            Me.Cursor = Cursors.WaitCursor
            ShowButton.Enabled = False
            ' DoEvents lets the wait cursor and disabled button repaint before the blocking
            ' fetches below.
            Application.DoEvents()
            Dim marksCols As List(Of Marks_Cols_Properties)

            ' Column definitions are fetched per class, so different classes produce grids with
            ' different columns.
            marksCols = Marks_ColsClass.GetMarksCols(Convert.ToInt32(ClassComboBox.SelectedValue))

            ShownClassId = Convert.ToInt32(ClassComboBox.SelectedValue)
            ShownExamId = Convert.ToInt32(ExamComboBox.SelectedValue)
            DT = MarksWebClass.GetMarksByClass(ShownClassId, ShownExamId)
            DT1 = New DataTable

            For Each marksCol As Marks_Cols_Properties In marksCols
                ' Every copied column is typed String, whatever type the fetched column has.
                DC1 = New DataColumn(marksCol.colName, GetType(String))
                DC1.Caption = marksCol.colHead
                DT1.Columns.Add(DC1)
            Next

            For Each dataRo As DataRow In DT.Rows
                Dim DR1 As DataRow = DT1.NewRow
                For Each marksCol As Marks_Cols_Properties In marksCols
                    ' Each colName must exist in the fetched table, or the indexer throws.
                    DR1(marksCol.colName) = dataRo(marksCol.colName)
                Next
                DT1.Rows.Add(DR1)
            Next

            For Each ColumnCap As DataColumn In DT1.Columns
                Dim Cname As String = ColumnCap.ColumnName
                Dim Chead As String = ColumnCap.Caption
                ColumnCap.Caption = Cname
                ColumnCap.ColumnName = Chead
            Next

            MarksDataGridView.DataSource = DT1
            Dim G As Graphics
            G = Me.CreateGraphics
            For Each C As DataGridViewColumn In MarksDataGridView.Columns
                Dim S As SizeF
                S = G.MeasureString(C.HeaderText, Me.Font)
                ' Width fits only the header text plus 25 pixels of padding, because cell contents
                ' are not measured.
                C.Width = Convert.ToInt32(S.Width) + 25
            Next
            G.Dispose()

            FillReportColumnColor(MarksDataGridView)

            Me.Cursor = Cursors.Default
            ShowButton.Enabled = True
            Application.DoEvents()
            If MarksDataGridView.RowCount > 0 Then
                DeleteButton.Visible = True
            Else
                ' An empty result hides Delete, so a button left over from an earlier Show cannot
                ' act on nothing.
                DeleteButton.Visible = False
                MessageLabel.Text = "No data found"
            End If
        End If
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If MarksDataGridView.RowCount > 0 Then
            If MessageBox.Show("Are you sure you want to delete", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                ' The marks the grid shows; it clears only when the server reports deleted rows.
                If MarksWebClass.Delete(School_InfoClass.GetSchoolId, ShownClassId, ShownExamId) > 0 Then
                    DeleteButton.Visible = False
                    ' Unbinding empties the grid, so Delete's row check fails until the next Show.
                    MarksDataGridView.DataSource = Nothing
                    MessageLabel.Text = "Data deleted successfully"
                End If
            End If
        End If
    End Sub
End Class
