''' <summary>
''' Shows a fee transaction table in a grid and can print it as a receipt. The caller sets the
''' public fields before the form loads. ReceiptPrint adds the student's name and class, the receipt
''' number and the date as header lines. It writes the table to a text report and sends that report
''' to the laser or the standard printer.
''' </summary>
Public Class FeeTransViewDetailsForm
    Public myFeesData As DataTable
    Public AdminNo As String
    Public RecNo As String
    Public RecDate As Date

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub FeeTransViewDetailsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With column generation off, only the columns defined in the designer appear, each bound
        ' by its DataPropertyName.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = myFeesData
        FillReportColumnColor(DataGridView1)
        FillTotalsRowColor(DataGridView1)

    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
    End Sub

    Private Sub ReceiptPrint()
        Dim myStudentAdmin As StudentAdminClass_Properties
        Dim yea As String
        Dim studentName As String
        Dim ColumnW() As Integer
        Dim extra() As String
        Dim fs As DataTable
        ' The print routines get a copy, so nothing they do to the table reaches the grid's bound
        ' data.
        fs = myFeesData.Copy
        myStudentAdmin = StudentAdminClass.GetStudentNormalByAdmNo(Me.AdminNo)
        ' With no student found, studentName and yea stay Nothing and print as empty text.
        If Not myStudentAdmin Is Nothing Then
            studentName = myStudentAdmin.first_name
            yea = myStudentAdmin.yea & "/" & myStudentAdmin.sec
        End If
        ' There is one width per table column. Any column after the third keeps a width of 0, and
        ' a table with fewer than three columns makes the next assignments throw.
        ReDim ColumnW(fs.Columns.Count - 1)
        ColumnW(0) = 10
        ColumnW(1) = 20
        ColumnW(2) = 10
        ' The date is printed as a two-digit day, the abbreviated month name and a four-digit
        ' year.
        extra = New String() {"Student: " & studentName & " - " & AdminNo, "Class: " & yea, "Receipt No: " & RecNo, "Date: " & RecDate.ToString("dd/MMM/yyyy")}

        ' This clears column totals left over from an earlier print.
        DataTablePrint.m_Col_Totals.Clear()
        DataTablePrint.FilePrint_Receipt(fs, SchoolInfo.SchoolName & vbNewLine & SchoolInfo.City, ColumnW, DataTablePrint.Align.Left, "Fee Receipt", extra, 60, 2, 2, 1, 1, "-"c, False, vbNewLine & vbNewLine & vbNewLine & "Authorised Signature")
        DataTablePrint.FilePrint(fs, SchoolInfo.SchoolName & vbNewLine & SchoolInfo.City, ColumnW, DataTablePrint.Align.Left, "Fee Receipt", extra, 60, 2, 2, 1, 1, "-"c, False, vbNewLine & vbNewLine & vbNewLine & "Authorised Signature")
        ' The LaserPrint setting picks the print route.
        If LaserPrint = True Then
            PrintComLaser("Report.txt")
        Else
            PrintCom("report.txt")
        End If
    End Sub

End Class
