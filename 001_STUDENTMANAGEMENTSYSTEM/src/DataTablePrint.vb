''' <summary>
''' Writes a DataTable as a fixed-width text report, Report.txt beside the executable, which the
''' callers then send to a printer with PrintCom or PrintComLaser.
''' </summary>
Public Class DataTablePrint
    Public Enum Align
        Left
        Right
    End Enum

    ''' <summary>
    ''' Indexes of the columns totalled under the last row. They stay marked until a caller clears them.
    ''' </summary>
    Public Shared m_Col_Totals As New List(Of Integer)

    ''' <summary>Marks a column, by index, to be totalled under the last row. A column is totalled once.</summary>
    Public Shared Sub Col_Total(ByVal colIndex As Integer)
        If Not m_Col_Totals.Contains(colIndex) Then m_Col_Totals.Add(colIndex)
    End Sub

    ''' <summary>
    ''' Writes the report. Each page holds pageLength lines: topMargin blank lines, the heading lines
    ''' and the title centred, the sub-titles, the column headings between rules of lineChar, the
    ''' rows, and bottomMargin blank lines. widths gives each column's width in characters; a column
    ''' with no width or width 0 is left out. Columns are colGap spaces apart, leftMargin spaces in.
    ''' With formFeed each new page starts with a form feed. The marked columns are totalled under the
    ''' last row, then the footer follows.
    ''' </summary>
    Public Shared Sub FilePrint(ByVal dt As DataTable, ByVal heading As String, ByVal widths() As Integer, ByVal colAlign As Align, ByVal title As String, ByVal subTitles() As String, ByVal pageLength As Integer, ByVal colGap As Integer, ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal bottomMargin As Integer, ByVal lineChar As Char, ByVal formFeed As Boolean, ByVal footer As String)
        WriteReport(dt, heading, widths, colAlign, title, subTitles, pageLength, colGap, leftMargin, topMargin, bottomMargin, lineChar, formFeed, footer)
    End Sub

    ''' <summary>The same report as one receipt slip: no page breaks, whatever pageLength says.</summary>
    Public Shared Sub FilePrint_Receipt(ByVal dt As DataTable, ByVal heading As String, ByVal widths() As Integer, ByVal colAlign As Align, ByVal title As String, ByVal subTitles() As String, ByVal pageLength As Integer, ByVal colGap As Integer, ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal bottomMargin As Integer, ByVal lineChar As Char, ByVal formFeed As Boolean, ByVal footer As String)
        WriteReport(dt, heading, widths, colAlign, title, subTitles, 0, colGap, leftMargin, topMargin, bottomMargin, lineChar, formFeed, footer)
    End Sub

    Private Shared Sub WriteReport(ByVal dt As DataTable, ByVal heading As String, ByVal widths() As Integer, ByVal colAlign As Align, ByVal title As String, ByVal subTitles() As String, ByVal pageLength As Integer, ByVal colGap As Integer, ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal bottomMargin As Integer, ByVal lineChar As Char, ByVal formFeed As Boolean, ByVal footer As String)
        Dim cols As New List(Of Integer)
        For i As Integer = 0 To dt.Columns.Count - 1
            If i < widths.Length AndAlso widths(i) > 0 Then cols.Add(i)
        Next
        Dim width As Integer = -colGap
        For Each i As Integer In cols
            width += widths(i) + colGap
        Next
        Dim margin As String = Space(leftMargin)
        Dim rule As String = margin & New String(lineChar, Math.Max(width, 0))
        ' Joins one value per printed column into a line.
        Dim rowText = Function(values As List(Of String)) As String
                          Dim s As New System.Text.StringBuilder(margin)
                          For k As Integer = 0 To cols.Count - 1
                              Dim w As Integer = widths(cols(k))
                              Dim v As String = values(k)
                              If v.Length > w Then v = v.Substring(0, w)
                              s.Append(If(colAlign = Align.Right, v.PadLeft(w), v.PadRight(w)))
                              If k < cols.Count - 1 Then s.Append(Space(colGap))
                          Next
                          Return s.ToString.TrimEnd()
                      End Function

        ' The block at the top of every page.
        Dim head As New List(Of String)
        For i As Integer = 1 To topMargin
            head.Add("")
        Next
        For Each s As String In (heading & vbLf & title).Replace(vbCr, "").Split(CChar(vbLf))
            head.Add(margin & Space(Math.Max(width - s.Length, 0) \ 2) & s)
        Next
        If subTitles IsNot Nothing Then
            For Each s As String In subTitles
                head.Add(margin & s)
            Next
        End If
        head.Add(rule)
        Dim names As New List(Of String)
        For Each i As Integer In cols
            names.Add(dt.Columns(i).ColumnName)
        Next
        head.Add(rowText(names))
        head.Add(rule)

        Dim lines As New List(Of String)(head)
        Dim onPage As Integer = head.Count
        Dim addLine = Sub(s As String)
                          If pageLength > 0 AndAlso onPage >= pageLength - bottomMargin Then
                              For i As Integer = 1 To bottomMargin
                                  lines.Add("")
                              Next
                              lines.AddRange(head)
                              If formFeed Then lines(lines.Count - head.Count) = ControlChars.FormFeed & lines(lines.Count - head.Count)
                              onPage = head.Count
                          End If
                          lines.Add(s)
                          onPage += 1
                      End Sub

        Dim totals(dt.Columns.Count - 1) As Double
        For Each r As DataRow In dt.Rows
            If r.RowState = DataRowState.Deleted Then Continue For
            Dim values As New List(Of String)
            For Each i As Integer In cols
                Dim v As Object = r(i)
                If IsDBNull(v) Then
                    values.Add("")
                ElseIf TypeOf v Is Date Then
                    values.Add(CDate(v).ToString("dd/MM/yyyy"))
                Else
                    values.Add(v.ToString)
                    If m_Col_Totals.Contains(i) Then totals(i) += Val(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                End If
            Next
            addLine(rowText(values))
        Next
        addLine(rule)
        Dim totalCols As List(Of Integer) = cols.FindAll(Function(i) m_Col_Totals.Contains(i))
        If totalCols.Count > 0 Then
            Dim values As New List(Of String)
            For Each i As Integer In cols
                values.Add(If(totalCols.Contains(i), totals(i).ToString, If(values.Count = 0, "Total", "")))
            Next
            addLine(rowText(values))
            addLine(rule)
        End If
        If Not String.IsNullOrEmpty(footer) Then
            For Each s As String In footer.Replace(vbCr, "").Split(CChar(vbLf))
                addLine(margin & s)
            Next
        End If
        IO.File.WriteAllLines(IO.Path.Combine(Application.StartupPath, "Report.txt"), lines)
    End Sub
End Class
