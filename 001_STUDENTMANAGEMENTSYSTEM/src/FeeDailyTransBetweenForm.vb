' Lists fee payments collected between two dates for the chosen academic year, shows them in a
' grid, and prints them either as a text report or as an A4 PDF. Show fetches the table, colours
' the grid, loads the column choice saved under ReportName and hides grid columns that are not in
' it. The checkbox opens a column picker fed from AllColumns and SelectedColumns, which Show
' fills; it saves any new choice and refetches. Print fetches its own copy, trims it to the
' selected columns, prints it, then calls Show again to rebuild the grid. Column lists are
' comma-terminated name strings matched with "name,".
Imports System.Data.SqlClient
Public Class FeeDailyTransBetweenForm
    ''' <summary>
    ''' Holds the table from the latest fetch. Print removes columns and rows from it, so Show
    ''' fetches a fresh one afterwards.
    ''' </summary>
    Dim myDailyFees As DataTable
    Dim ReportName As String = "Between Dates Fee Collection"
    Dim ReportColumns As String
    Dim AllColumns As String
    ''' <summary>
    ''' A comma-terminated list such as "A,B,". When it is empty, Show and Print both skip
    ''' filtering, so every column stays.
    ''' </summary>
    Dim SelectedColumns As String = ""

    ''' <summary>
    ''' Builds AllColumns from the current table, with a comma after each name, then loads the saved
    ''' choice for ReportName. myDailyFees must already be fetched. If no choice is saved,
    ''' SelectedColumns stays empty.
    ''' </summary>
    Private Sub FillColumns()
        ReportColumns = ""
        AllColumns = ""

        For Each myDataColumn As DataColumn In myDailyFees.Columns
            AllColumns = AllColumns & myDataColumn.ColumnName & ","
        Next

        SelectedColumns = ""
        ' Length is read directly, so an empty string means nothing is saved.
        ReportColumns = ColumnsClass.GetColumns(ReportName)
        If (ReportColumns.Length > 0) Then
            SelectedColumns = ReportColumns
        End If
    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        Dim i As Integer
        myDailyFees = Fee_TransactionClass.GetDailyPaidListBetweenDates(FromDateTimePicker.Value, ToDateTimePicker.Value, Me.AcademicYearComboBox.Text, ProgressBar1)
        DailyFeesDataGridView.DataSource = myDailyFees

        ' Colouring is applied before visibility is set, so hidden columns are coloured as well.
        FillReportColumnColor(DailyFeesDataGridView)
        FillTotalsRowColor(DailyFeesDataGridView)
        ProgressBar1.Value = 0
        ReportColumns = ""
        ' Runs after the new table is bound, so AllColumns matches the columns just fetched.
        FillColumns()
        If SelectedColumns.Length > 0 Then
            For i = 0 To DailyFeesDataGridView.Columns.Count - 1
                ' The trailing comma stops a prefix match. For example, a header "Roll" does not
                ' match "RollNo,".
                If SelectedColumns.Contains(DailyFeesDataGridView.Columns(i).HeaderText & ",") = True Then
                    DailyFeesDataGridView.Columns(i).Visible = True
                Else
                    DailyFeesDataGridView.Columns(i).Visible() = False
                End If
            Next
        End If

    End Sub

    ' Save columns in database
    Private Sub SaveColumns()
        Dim ColumnsRecord As Columns_Properties

        ' Only a non-empty selection is written, so an empty one never replaces a saved choice.
        ReportColumns = SelectedColumns
        If ReportColumns.Length > 0 Then
            ColumnsRecord = New Columns_Properties
            ColumnsRecord.ReportName = ReportName
            ColumnsRecord.Columns = ReportColumns
            ColumnsClass.Insert_Modify(ColumnsRecord)
        End If
    End Sub

    ''' <summary>
    ''' The list holds only the current academic year, and its text is the year the query uses.
    ''' </summary>
    Private Sub FeeDailyTransBetweenForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AcademicYearComboBox.Items.Add(acadamicyear)
        AcademicYearComboBox.Text = acadamicyear
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        Dim printWidths() As Integer
        Dim i, j As Integer
        Dim ColWidth() As Single
        Dim dtHeaderData As DataTable
        Dim columnShare As Single
        Dim Titles As String()
        Dim headerWidths() As Single

        myDailyFees = Fee_TransactionClass.GetDailyPaidListBetweenDates(FromDateTimePicker.Value, ToDateTimePicker.Value, Me.AcademicYearComboBox.Text, ProgressBar1)
        ProgressBar1.Value = 0
        If myDailyFees IsNot Nothing Then
            ' The last row is the totals row. The column is dropped when every other row has no
            ' transport value. For example, with 5 rows and 4 nulls, 4 = 5 - 1, so the column
            ' goes.
            If myDailyFees.Select("Transport is null").Length = myDailyFees.Rows.Count - 1 Then
                myDailyFees.Columns.Remove("Transport")
            End If
            ' AutoIncrementSeed carries each column's print width: 10, 10 and 30 for the first
            ' three, caption length for the rest. It stays with its column through the removals
            ' below, so printWidths lines up with whatever columns survive. Needs at least three
            ' columns.
            myDailyFees.Columns(0).AutoIncrementSeed = 10
            myDailyFees.Columns(1).AutoIncrementSeed = 10
            myDailyFees.Columns(2).AutoIncrementSeed = 30
            For i = 3 To myDailyFees.Columns.Count - 1
                myDailyFees.Columns(i).AutoIncrementSeed = myDailyFees.Columns(i).Caption.Length
            Next
            If SelectedColumns.Length > 0 Then
                Dim ColumnRemoved As Boolean
                ' The scan restarts after each removal because removing a column inside For Each
                ' breaks the enumeration. It ends on the first full pass with nothing removed.
                Do
                    ColumnRemoved = False
                    For Each myColumn As DataColumn In myDailyFees.Columns
                        If SelectedColumns.Contains(myColumn.ColumnName & ",") = False Then
                            myDailyFees.Columns.Remove(myColumn)
                            ColumnRemoved = True
                            Exit For
                        End If
                    Next
                Loop While ColumnRemoved
                ' Commits the changes made to the table.
                myDailyFees.AcceptChanges()
            End If
            ' Renamed after filtering: the saved selection holds the name "ExtraFee" that Show
            ' lists.
            If myDailyFees.Columns.Contains("ExtraFee") Then myDailyFees.Columns("ExtraFee").ColumnName = "Extra Fee"

            If LaserPrint = False Then
                ' Widths are read after filtering, so there is one width per column that is left.
                ReDim printWidths(myDailyFees.Columns.Count - 1)
                For i = 0 To myDailyFees.Columns.Count - 1
                    printWidths(i) = myDailyFees.Columns(i).AutoIncrementSeed
                Next
                ' Commits first so the following Delete marks the totals row as deleted.
                myDailyFees.AcceptChanges()

                ' The text report adds its own totals line, so the table's totals row is left out.
                myDailyFees.Rows(myDailyFees.Rows.Count - 1).Delete()
                ' Totals are requested for every column from index 3 on. The first three get none.
                For j = 3 To myDailyFees.Columns.Count - 1
                    DataTablePrint.Col_Total(j)
                Next
                Titles = New String() {"From Date: " & FromDateTimePicker.Value.ToString("dd/MM/yyyy") & "     To Date: " & ToDateTimePicker.Value.ToString("dd/MM/yyyy")}
                DataTablePrint.FilePrint(myDailyFees, SchoolInfo.SchoolName, printWidths, DataTablePrint.Align.Left, "Daily Fee Collection", Titles, 60, 2, 2, 1, 1, "-"c, False, "")
                Mod_Main.PrintCom("Report.txt")
            Else
                ' Each header row places a caption and value at ColumnNo and RowNo. Both dates
                ' share row 1, in columns 1 and 2.
                dtHeaderData = New DataTable
                dtHeaderData.Columns.Add("ColumnName", GetType(String))
                dtHeaderData.Columns.Add("ColumnHead", GetType(String))
                dtHeaderData.Columns.Add("ColumnNo", GetType(Integer))
                dtHeaderData.Columns.Add("RowNo", GetType(Integer))
                dtHeaderData.Columns.Add("ColSpan", GetType(String))

                Dim RowHeaderData As DataRow = dtHeaderData.NewRow
                RowHeaderData("ColumnName") = "From Date"
                RowHeaderData("ColumnHead") = FromDateTimePicker.Value.ToString("dd/MM/yyyy")
                RowHeaderData("ColumnNo") = 1
                RowHeaderData("RowNo") = 1
                RowHeaderData("ColSpan") = "No"
                dtHeaderData.Rows.Add(RowHeaderData)
                RowHeaderData = dtHeaderData.NewRow
                RowHeaderData("ColumnName") = "To Date"
                RowHeaderData("ColumnHead") = ToDateTimePicker.Value.ToString("dd/MM/yyyy")
                RowHeaderData("ColumnNo") = 2
                RowHeaderData("RowNo") = 1
                RowHeaderData("ColSpan") = "No"
                dtHeaderData.Rows.Add(RowHeaderData)
                headerWidths = New Single() {12, 2, 30, 12, 10, 2, 32}

                ReDim ColWidth(myDailyFees.Columns.Count - 1)
                ' Each column gets the same share, e.g. 5 columns give 100 / 5 = 20 each.
                columnShare = 100 / myDailyFees.Columns.Count
                For i = 0 To myDailyFees.Columns.Count - 1
                    ColWidth(i) = columnShare
                Next
                PDFReportClass.GenerateReport(myDailyFees, "Daily Fee Collection", ColWidth, headerWidths, dtHeaderData, Nothing, Nothing, "A4")
            End If
            ' The printed table has lost columns and a row and has a renamed column, so Show
            ' fetches and binds a fresh table.
            ShowButton_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub FeeDailyTransBetweenForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub DailyFeesDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DailyFeesDataGridView.CellContentClick

    End Sub

    ''' <summary>
    ''' The checkbox works as a button. It is cleared at the end, and the event raised by that
    ''' change does nothing because Checked is then False.
    ''' </summary>
    Private Sub ReqColumnsCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReqColumnsCheckBox.CheckedChanged
        Dim i As Integer
        Dim DailyFeesReqColumnsForm As FeeDailyTransReqColumnsForm

        If ReqColumnsCheckBox.Checked = True Then
            DailyFeesReqColumnsForm = New FeeDailyTransReqColumnsForm

            ' If Show has not run yet, AllColumns is still Nothing and the picker gets no column
            ' list.
            DailyFeesReqColumnsForm.AllColumns = AllColumns
            DailyFeesReqColumnsForm.SelectedColumns = SelectedColumns
            DailyFeesReqColumnsForm.ShowDialog()

            ' An empty result means the choice did not change, so nothing is saved or reloaded.
            If DailyFeesReqColumnsForm.ChangedSelColumns <> "" Then
                SelectedColumns = DailyFeesReqColumnsForm.ChangedSelColumns
                SaveColumns()
                ' Refetches so that the grid is rebound and the new visibility is applied to a
                ' fresh table.
                myDailyFees = Fee_TransactionClass.GetDailyPaidListBetweenDates(FromDateTimePicker.Value, ToDateTimePicker.Value, Me.AcademicYearComboBox.Text, ProgressBar1)
                DailyFeesDataGridView.DataSource = myDailyFees
                ProgressBar1.Value = 0
                If SelectedColumns.Length > 0 Then
                    For i = 0 To DailyFeesDataGridView.Columns.Count - 1
                        If SelectedColumns.Contains(DailyFeesDataGridView.Columns(i).HeaderText & ",") = True Then
                            DailyFeesDataGridView.Columns(i).Visible = True
                        Else
                            DailyFeesDataGridView.Columns(i).Visible = False
                        End If
                    Next
                End If
            End If
            ' Clearing the box lets the next click open the picker again.
            ReqColumnsCheckBox.Checked = False
        End If
    End Sub
End Class
