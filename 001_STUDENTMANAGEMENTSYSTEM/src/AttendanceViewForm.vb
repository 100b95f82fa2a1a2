' Lists the attendance uploads recorded for the picked date, shows the rows of one chosen upload
' in a grid, and deletes that upload on request. Changing the date fills the time list, View reads
' the chosen time into ShownTime and loads its rows, and Delete acts on ShownTime. After a delete,
' the time list is rebuilt and the grid is cleared. Delete therefore needs a prior View to have
' set ShownTime.
Imports System.Data.OleDb
Public Class AttendanceViewForm
    ' The upload time whose rows the grid shows; Delete removes that upload.
    Dim ShownTime As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub tDateTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tDateTimePicker.ValueChanged
        ' Each returned row holds one upload time in ttDate, which serves as both the shown text
        ' and the value.
        Dim dt As DataTable = AttendanceWebClass.GetAttendanceUploads(School_InfoClass.GetSchoolId, tDateTimePicker.Value)

        tTimeComboBox.DataSource = dt
        tTimeComboBox.DisplayMember = "ttDate"
        tTimeComboBox.ValueMember = "ttDate"

        ' An empty result leaves the list with no selection, which View then reports as a missing
        ' time.
        If tTimeComboBox.Items.Count > 0 Then
            tTimeComboBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub ViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewButton.Click
        If tTimeComboBox.SelectedIndex < 0 Then
            MessageLabel.Text = "Time is required"
        Else
            MessageLabel.Text = ""
            Me.Cursor = Cursors.WaitCursor
            ViewButton.Enabled = False
            ' Lets the wait cursor and the disabled button repaint before the blocking calls that
            ' follow.
            Application.DoEvents()
            Dim lstColsProp As List(Of Attendance_Cols_Properties) = Attendance_ColsClass.GetAttendanceCols()

            Dim tRow As DataRowView = CType(tTimeComboBox.SelectedItem, DataRowView)
            ShownTime = tRow.Row("ttDate").ToString
            Dim dt As DataTable = AttendanceWebClass.GetAttendanceByTime(School_InfoClass.GetSchoolId, ShownTime)
            FeesDataGridView.DataSource = dt

            Dim g As System.Drawing.Graphics = Me.CreateGraphics
            Dim size As SizeF

            For Each column As DataGridViewColumn In FeesDataGridView.Columns
                size = g.MeasureString(column.HeaderText, Me.Font)
                ' Sizes each column from its header alone plus 25 pixels of padding: a header
                ' measuring 60.4 becomes 60 + 25 = 85.
                column.Width = Convert.ToInt32(size.Width) + 25
            Next
            g.Dispose()

            FillReportColumnColor(FeesDataGridView)

            Me.Cursor = Cursors.Default
            ViewButton.Enabled = True
            ' The delete button appears only when the loaded upload has rows.
            Application.DoEvents()

            If FeesDataGridView.RowCount > 0 Then
                DeleteButton.Visible = True
            Else
                DeleteButton.Visible = False
                MessageLabel.Text = "No data found"
            End If
        End If
    End Sub


    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If FeesDataGridView.RowCount > 0 Then
            If MessageBox.Show("Are you sure you want to delete", "", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.Yes Then
                ' The shown upload, whatever the month and time lists hold now.
                If AttendanceWebClass.Delete(School_InfoClass.GetSchoolId, ShownTime) > 0 Then
                    MessageLabel.Text = "Data deleted successfully"
                    DeleteButton.Visible = False

                    ' Rebuilds the time list so the deleted upload no longer appears; the handler
                    ' ignores its arguments, so Nothing is passed.
                    tDateTimePicker_ValueChanged(Nothing, Nothing)
                    FeesDataGridView.DataSource = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub AttendanceViewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the time list for the picker's starting date.
        tDateTimePicker_ValueChanged(Nothing, Nothing)
    End Sub
End Class
