''' <summary>Colours shared by the grids: only colours, never widths, order or visibility.</summary>
Module modCommon
    ''' <summary>
    ''' Every column marked read-only gets a light yellow back colour. Editable columns keep
    ''' whatever colour they already had.
    ''' </summary>
    Public Sub FillReadOnlyColumnColor(ByVal g As DataGridView)
        For Each c As DataGridViewColumn In g.Columns
            If c.ReadOnly Then c.DefaultCellStyle.BackColor = Color.LightYellow
        Next
    End Sub

    Public Sub FillReportColumnColor(ByVal g As DataGridView)
        ' This tints the second, fourth and later alternate rows.
        g.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
    End Sub

    Public Sub FillTotalsRowColor(ByVal g As DataGridView)
        ' The last row is taken as the totals row. An empty grid is skipped, so index -1 is never
        ' read.
        If g.Rows.Count > 0 Then g.Rows(g.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
    End Sub
End Module
