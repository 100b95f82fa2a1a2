''' <summary>
''' Values shared by every screen for the whole run, and the routines that fill lists from a query.
''' </summary>
Module Mod_Main
    Public acadamicyear As String
    Public P_user As String
    Public P_AdmnEntry As String
    Public P_FeeEntry As String
    Public P_FeeDelete As String
    Public P_Web As String
    Public ProductType As String
    Public ReceiptNoEnable As Boolean
    Public LaserPrint As Boolean
    Public glbadmin As String
    Public glbimmclose As Boolean
    Public SecPassword As String
    Public SMSTitle As String
    Public SchoolInfo As New SchoolInfo_Properties

    Public Enum ControlNameAddEnum
        ComboBox
        ListView
        CheckedListBox
    End Enum

    ''' <summary>
    ''' Clears the control and fills it with the query's rows: column colIndex as the item text, and
    ''' for a ListView the columns after it up to lastCol as sub-items.
    ''' </summary>
    Public Sub Items_Add_Query(ByVal sql As String, ByVal ctrl As Control, ByVal colIndex As Integer, ByVal kind As ControlNameAddEnum, Optional ByVal lastCol As Integer = 0)
        myCmd = New OleDb.OleDbCommand(sql, myCon)
        myReader = myCmd.ExecuteReader
        Select Case kind
            Case ControlNameAddEnum.ComboBox
                CType(ctrl, ComboBox).Items.Clear()
            Case ControlNameAddEnum.CheckedListBox
                CType(ctrl, CheckedListBox).Items.Clear()
            Case ControlNameAddEnum.ListView
                CType(ctrl, ListView).Items.Clear()
        End Select
        While myReader.Read
            Dim text As String = myReader.Item(colIndex).ToString
            Select Case kind
                Case ControlNameAddEnum.ComboBox
                    CType(ctrl, ComboBox).Items.Add(text)
                Case ControlNameAddEnum.CheckedListBox
                    CType(ctrl, CheckedListBox).Items.Add(text)
                Case ControlNameAddEnum.ListView
                    Dim item As ListViewItem = CType(ctrl, ListView).Items.Add(text)
                    For i As Integer = colIndex + 1 To lastCol
                        item.SubItems.Add(myReader.Item(i).ToString)
                    Next
            End Select
        End While
        myReader.Close()
    End Sub

    ''' <summary>Clears the combo and fills it with one column of a table.</summary>
    Public Sub Items_Add(ByVal combo As ComboBox, ByVal column As String, ByVal table As String, ByVal orderBy As String)
        Items_Add_Query("select " & column & " from " & table & " order by " & orderBy, combo, 0, ControlNameAddEnum.ComboBox)
    End Sub

    ''' <summary>
    ''' Sends a text report file, found beside the executable, to the text printer: the port named by
    ''' the PrinterPort setting (a device such as LPT1, or a file).
    ''' </summary>
    Public Sub PrintCom(ByVal fileName As String)
        Dim data() As Byte = IO.File.ReadAllBytes(IO.Path.Combine(Application.StartupPath, fileName))
        Using port As New IO.FileStream(My.Settings.PrinterPort, IO.FileMode.Create, IO.FileAccess.Write)
            port.Write(data, 0, data.Length)
        End Using
    End Sub

    ''' <summary>
    ''' Prints a text report file, found beside the executable, on the default printer in a fixed-width
    ''' font, as many lines to a page as fit.
    ''' </summary>
    Public Sub PrintComLaser(ByVal fileName As String)
        Dim lines() As String = IO.File.ReadAllLines(IO.Path.Combine(Application.StartupPath, fileName))
        Dim nextLine As Integer = 0
        Using font As New Font(FontFamily.GenericMonospace, 9), doc As New Printing.PrintDocument
            doc.DocumentName = fileName
            AddHandler doc.PrintPage, Sub(sender As Object, e As Printing.PrintPageEventArgs)
                                          Dim y As Single = e.MarginBounds.Top
                                          Dim h As Single = font.GetHeight(e.Graphics)
                                          While nextLine < lines.Length AndAlso y + h <= e.MarginBounds.Bottom
                                              e.Graphics.DrawString(lines(nextLine), font, Brushes.Black, e.MarginBounds.Left, y)
                                              y += h
                                              nextLine += 1
                                          End While
                                          e.HasMorePages = nextLine < lines.Length
                                      End Sub
            doc.Print()
        End Using
    End Sub
End Module
