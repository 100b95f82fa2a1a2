' Loads each student's fee dues for a chosen class over the current academic year's date range,
' reshapes them into the layout set by the fee column settings, shows them in a grid and can
' insert each row as a fee record. ShowButton_Click builds myDailyFees, and ExportButton_Click
' reads it, so Show must run first. The captions that Show sets from each setting's colName decide
' which fee record field each column fills during export. All rows of one export share one
' timestamp.
Imports System
Imports System.Data
Imports System.Data.OleDb
Public Class FeesTotalExportForm

    Dim myDailyFees As DataTable
    Dim UploadsNo As Integer = 0

    Private Sub FeesTotalExportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClassComboBox.DataSource = ClsClass.GroupClassSections
        ClassComboBox.DisplayMember = "Class"
        ClassComboBox.ValueMember = "Class"
        ' Starts with nothing selected, so the user must pick a class before Show has a class name
        ' to pass.
        ClassComboBox.SelectedIndex = -1
    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        ' The academic year's start and end dates bound the dues query. They use the shared
        ' connection and the acadamicyear value.
        myCmd = New OleDb.OleDbCommand("Select STDATE from ACADEMIC Where ACADEMIC=?", myCon)
        myCmd.Parameters.AddWithValue("@ACADEMIC", acadamicyear)
        Dim fromDate As Date = Convert.ToDateTime(myCmd.ExecuteScalar)
        myCmd = New OleDb.OleDbCommand("Select EDDATE from ACADEMIC Where ACADEMIC=?", myCon)
        myCmd.Parameters.AddWithValue("@ACADEMIC", acadamicyear)
        Dim endDate As Date = Convert.ToDateTime(myCmd.ExecuteScalar)
        myDailyFees = Fee_TransactionClass.GetStudentDuesByClass(ClassComboBox.Text, fromDate, endDate, acadamicyear, ProgressBar1)

        myDailyFees.Columns.Remove("RollNo")
        myDailyFees.Columns.Remove("Old Due")
        ' The summary row is not a student, so it is dropped before export. AcceptChanges commits
        ' the delete so the row leaves Rows.
        Dim rowsToDel As DataRow() = myDailyFees.Select("StudentName='Totals:'")
        If rowsToDel.Length > 0 Then
            rowsToDel(0).Delete()
            myDailyFees.AcceptChanges()
        End If
        ' The renames make these columns match the colHead values of the column settings used
        ' below.
        myDailyFees.Columns("AdminNo").ColumnName = "Admin No"
        myDailyFees.Columns("StudentName").ColumnName = "Student Name"
        myDailyFees.Columns("Transport Fee").ColumnName = "Transport"
        myDailyFees.Columns("Extra Fee").ColumnName = "ExtraFee"
        myDailyFees.Columns("Total Fee").ColumnName = "Total Fees"

        Dim dt As DataTable = FeeMasterClass.GetFeeHeads
        For Each col As DataColumn In myDailyFees.Columns
            ' A column named after a fee head's printName is renamed to that head's feename.
            Dim rows() As DataRow = dt.Select("printName='" & col.ColumnName & "'")
            If rows.Length > 0 Then
                col.ColumnName = rows(0)("feename")
            End If
        Next

        Dim fCols As List(Of Fees_Cols_Properties) = Fees_ColsClass.GetFeesCols()
        Dim removeColumnNames As String = ""

        ' A column that matches a setting's colHead gets that setting's colName as its caption,
        ' which export reads. Any other column is only collected here, because removing columns
        ' while enumerating them would break the loop.
        For Each col As DataColumn In myDailyFees.Columns
            Dim found As Boolean = False
            For Each feesCol As Fees_Cols_Properties In fCols
                If col.ColumnName = feesCol.colHead Then
                    col.Caption = feesCol.colName
                    found = True
                    Exit For
                End If
            Next
            If found = False Then
                removeColumnNames += col.ColumnName & ","
            End If
        Next
        If removeColumnNames.Length > 0 Then
            ' Drops the trailing comma, for example "Hostel,Misc," becomes "Hostel,Misc".
            removeColumnNames = removeColumnNames.Substring(0, removeColumnNames.Length - 1)
        End If

        Dim removeNames() As String = removeColumnNames.Split(",")
        For Each s As String In removeNames
            ' With nothing collected, Split returns a single empty string, which this check skips.
            If s <> "" Then
                myDailyFees.Columns.Remove(s)
            End If
        Next
        myDailyFees.AcceptChanges()
        ' If the settings list AdminNo, Student Name, Tuition, those columns take places 0, 1 and
        ' 2. A setting with no matching column uses up no place.
        Dim ordinal As Integer = 0
        For Each feesCol As Fees_Cols_Properties In fCols
            For Each myCol As DataColumn In myDailyFees.Columns
                If myCol.ColumnName = feesCol.colHead Then
                    ' The headings come by orderNo, so each column found takes the next place.
                    myCol.SetOrdinal(ordinal)
                    ordinal += 1
                    Exit For
                End If
            Next
        Next

        ' Export is offered only when there is at least one student row.
        If myDailyFees.Rows.Count > 0 Then
            ExportButton.Visible = True
        Else
            ExportButton.Visible = False
        End If
        FeesDataGridView.DataSource = myDailyFees
        FillReportColumnColor(FeesDataGridView)
    End Sub

    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        ' Starting at 1 lets the label count the row being inserted. The counter is reset to 0
        ' when the export ends.
        UploadsNo = 1
        Dim dt As DataTable = myDailyFees.Copy()
        Dim classInfo As DataTable = Class_InfoClass.GetClassInfoData()


        Dim ok As Boolean = False
        ExportButton.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' Lets the disabled button and wait cursor repaint before the loop holds the UI thread.
        Application.DoEvents()
        Dim myDate As Date = Date.Now
        For Each r As DataRow In dt.Rows

            Dim myFee As Fees_Properties = New Fees_Properties
            myFee.schoolCode = School_InfoClass.GetSchoolId
            myFee.tDate = myDate
            For Each col As DataColumn In dt.Columns
                ' Fields are chosen by caption, not by column name. A column whose caption matches
                ' none of these is ignored.
                If col.Caption = "AdminNo" Then
                    myFee.AdminNo = r(col.ColumnName).ToString
                ElseIf col.Caption = "col1" Then
                    myFee.col1 = r(col.ColumnName).ToString
                ElseIf col.Caption = "col2" Then
                    myFee.col2 = r(col.ColumnName).ToString
                ElseIf col.Caption = "col3" Then
                    myFee.col3 = r(col.ColumnName).ToString
                ElseIf col.Caption = "col4" Then
                    myFee.col4 = r(col.ColumnName).ToString
                ElseIf col.Caption = "col5" Then
                    myFee.col5 = r(col.ColumnName).ToString
                ElseIf col.Caption = "col6" Then
                    myFee.col6 = r(col.ColumnName).ToString
                ElseIf col.Caption = "col7" Then
                    myFee.col7 = r(col.ColumnName).ToString
                ElseIf col.Caption = "col8" Then
                    myFee.col8 = r(col.ColumnName).ToString
                ElseIf col.Caption = "col9" Then
                    myFee.col9 = r(col.ColumnName).ToString
                ElseIf col.Caption = "col10" Then
                    myFee.col10 = r(col.ColumnName).ToString
                End If

            Next
            'Insert the current row to actual table
            If FeesClass.Insert(myFee) > 0 Then
                ' A single successful insert is enough to report the export as done.
                ok = True
                UploadedLabel.Visible = True
                UploadedLabel.Text = "Uploaded: " + UploadsNo.ToString
                MessageLabel.Text = myFee.AdminNo + " data uploaded."
                Application.DoEvents()
                UploadsNo = UploadsNo + 1
            End If

        Next
        ExportButton.Enabled = True
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        If ok Then
            MessageLabel.Text = "Fees Data Exported"
            ExportButton.Visible = False
            ' Clearing the grid and hiding the button means Show must run again before another
            ' export.
            FeesDataGridView.DataSource = Nothing
        Else
            ' Reached only when every insert returned zero or less.
            MessageLabel.Text = "Data already exists"
        End If
        UploadedLabel.Visible = False
        UploadsNo = 0

    End Sub
End Class
