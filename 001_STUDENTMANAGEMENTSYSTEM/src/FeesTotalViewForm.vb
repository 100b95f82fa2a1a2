''' <summary>
''' Lets the user pick a class and shows that class's fees in a grid, then optionally delete them.
''' Load binds the class list to the combo with nothing selected, so View must run before Delete has
''' anything to act on. View copies only the columns named by the fee column list, relabels them for
''' display and sizes them to their headers. It stores the class in ShownClassId, and Delete reads
''' it, so Delete acts on the class last viewed even if the combo has changed since.
''' </summary>
Public Class FeesTotalViewForm
    ' The class whose fees the grid shows; Delete removes that class's fees.
    Dim ShownClassId As Integer
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub tDateTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewButton.Click
        Dim cols As List(Of Fees_Cols_Properties)
        ' Stays at -1 after Load until the user picks a class.
        If ClassComboBox.SelectedIndex < 0 Then
            MessageLabel.Text = "Time is required"
            Exit Sub
        Else
            MessageLabel.Text = ""


        End If
        ' The wait cursor, the disabled button and DoEvents let the form repaint before the query
        ' blocks the UI thread.
        Me.Cursor = Cursors.WaitCursor
        ViewButton.Enabled = False
        Windows.Forms.Application.DoEvents()

        Dim dt As DataTable
        Dim dc As DataColumn
        Dim g As Graphics

        cols = Fees_ColsClass.GetFeesCols
        ' Kept so Delete removes the fees of the class the grid shows.
        ShownClassId = Convert.ToInt32(ClassComboBox.SelectedValue)
        dt = FeesClass.GetFeeByClass(ShownClassId)
        Dim tempFeeDataTable As New DataTable
        ' Builds one string column per listed entry, named colName with colHead as caption, so
        ' only listed columns appear, in list order.
        For Each col As Fees_Cols_Properties In cols
            dc = New DataColumn(col.colName, GetType(String))
            dc.Caption = col.colHead
            tempFeeDataTable.Columns.Add(dc)
        Next
        For Each dr As DataRow In dt.Rows
            Dim tempDataRow As DataRow
            tempDataRow = tempFeeDataTable.NewRow
            For Each col As Fees_Cols_Properties In cols
                ' Throws if the fetched table lacks a column named in the list.
                tempDataRow.Item(col.colName) = dr.Item(col.colName)
            Next
            tempFeeDataTable.Rows.Add(tempDataRow)
        Next
        Dim column As DataColumn

        ' Swaps name and caption because the grid builds its headers from ColumnName. A column
        ' named by colName then carries its colHead as the name. Two entries with the same colHead
        ' would clash here, because column names must be unique within a table.
        For Each column In tempFeeDataTable.Columns
            Dim tempHead, tempName As String
            tempName = column.ColumnName
            tempHead = column.Caption
            column.Caption = tempName
            column.ColumnName = tempHead
        Next
        FeesDataGridView.DataSource = tempFeeDataTable
        ' Each width is the measured header text plus 25 pixels of padding. A header measuring
        ' 60.4 becomes 60 + 25 = 85.
        g = Me.CreateGraphics
        For Each col As DataGridViewColumn In FeesDataGridView.Columns
            Dim s As System.Drawing.SizeF
            s = g.MeasureString(col.HeaderText, Me.Font)
            col.Width = Convert.ToInt32(s.Width) + 25
        Next
        g.Dispose()
        modCommon.FillReportColumnColor(FeesDataGridView)
        Me.Cursor = Cursors.Default
        ViewButton.Enabled = True
        Windows.Forms.Application.DoEvents()
        ' Delete is offered only when rows came back.
        If FeesDataGridView.RowCount > 0 Then
            DeleteButton.Visible = True
        Else
            DeleteButton.Visible = False
            MessageLabel.Text = "No data found"
        End If

        Exit Sub
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If FeesDataGridView.RowCount > 0 Then
            If MessageBox.Show("Are you sure you want to delete", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                ' Uses the class the grid shows. The change is reported only when the server
                ' returns more than zero.
                If FeesClass.DeleteByClass(School_InfoClass.GetSchoolId, ShownClassId) > 0 Then
                    MessageLabel.Text = "Data deleted successfully"
                    DeleteButton.Visible = False
                    ' Clearing the grid also makes RowCount zero, so a second Delete click does
                    ' nothing until View runs again.
                    FeesDataGridView.DataSource = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub FeesTotalViewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo shows className and yields id, which View converts to the class number.
        ClassComboBox.DataSource = Class_InfoClass.GetClassInfo
        ClassComboBox.DisplayMember = "className"
        ClassComboBox.ValueMember = "id"
        ClassComboBox.SelectedIndex = -1
    End Sub
End Class
