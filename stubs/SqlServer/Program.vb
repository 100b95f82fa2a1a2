' Stands in for Microsoft SQL Server: listens on 127.0.0.1 and speaks TDS 7.4 to SqlClient
' (PRELOGIN without encryption, LOGIN7, SQLBatch, RPC by name and sp_executesql), keeping the
' web database in a SQLite file. A new file is made from the web schema when none exists.
' Usage: mono SqlServer.exe PORT DATABASE_FILE SCHEMA_FILE

Module Program
    Sub Main(args As String())
        If args.Length < 3 Then
            Console.Error.WriteLine("usage: SqlServer.exe PORT DATABASE_FILE SCHEMA_FILE")
            Environment.Exit(2)
        End If
        Dim isNew = Not File.Exists(args(1))
        Engine.Db = New SqliteConnection("Data Source=" & args(1))
        Engine.Db.Open()
        If isNew Then
            Try
                Engine.LoadSchema(File.ReadAllText(args(2)))
            Catch ex As Exception
                Console.Error.WriteLine("schema " & args(2) & ": " & Engine.AsSqlError(ex).Message)
                Engine.Db.Close()
                File.Delete(args(1))
                Environment.Exit(1)
            End Try
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & args(0))
        Do
            Dim s As New Session(listener.AcceptTcpClient())
            Dim th As New Threading.Thread(AddressOf s.Run) With {.IsBackground = True}
            th.Start()
        Loop
    End Sub
End Module

''' <summary>One client connection: reads TDS messages and sends the answers.</summary>
Public Class Session
    Private ReadOnly Client As TcpClient
    Private ReadOnly Net As NetworkStream
    Private ReadOnly Out As New Tds
    Private PacketId As Byte

    Public Sub New(client As TcpClient)
        Me.Client = client
        Net = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Dim head(7) As Byte
            While Fill(head)
                Dim type = head(0), status = head(1)
                Dim body As New MemoryStream
                Do
                    Dim part(head(2) * 256 + head(3) - 9) As Byte
                    If Not Fill(part) Then Return
                    body.Write(part, 0, part.Length)
                    If (head(1) And 1) <> 0 Then Exit Do
                    If Not Fill(head) Then Return
                Loop
                Handle(type, status, body.ToArray())
                Send()
            End While
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
        Finally
            Client.Close()
        End Try
    End Sub

    Private Function Fill(buf As Byte()) As Boolean
        Dim got = 0
        While got < buf.Length
            Dim n = Net.Read(buf, got, buf.Length - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ''' <summary>Sends the tokens written so far as type 4 (tabular result) packets of at most 4096 bytes.</summary>
    Private Sub Send()
        Dim data = Out.Take()
        Dim pos = 0
        Do
            Dim n = Math.Min(4088, data.Length - pos)
            Dim last = (pos + n = data.Length)
            PacketId = CByte((PacketId + 1) Mod 256)
            ' Every packet carries session id 51, whereas SQL Server gives each connection its own
            ' id.
            Dim head As Byte() = {4, CByte(If(last, 1, 0)), CByte((n + 8) \ 256), CByte((n + 8) Mod 256), 0, 51, PacketId, 0}
            Net.Write(head, 0, head.Length)
            Net.Write(data, pos, n)
            pos += n
        Loop Until pos >= data.Length
    End Sub

    Private Sub Handle(type As Byte, status As Byte, m As Byte())
        ' Only NOCOUNT is reset here. A reset request to SQL Server also drops temporary tables
        ' and restores every other SET option.
        If (status And &H18) <> 0 Then   ' a pooled connection taken again: its connection settings start afresh
            Out.NoCount = False
            Out.ResetAck()
        End If
        Select Case type
            Case &H12   ' PRELOGIN: version 11.0.3128, encryption not supported, no MARS
                Out.Raw(New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF, 11, 0, 12, 56, 0, 0, 2, 0, 0})
            Case &H10   ' LOGIN7: the database name is at offset 68
                ' The user name and password in LOGIN7 are never checked, and the database name is
                ' taken as sent, so every login succeeds. SQL Server rejects bad credentials with
                ' error 18456.
                Dim at = BitConverter.ToUInt16(m, 68), len = BitConverter.ToUInt16(m, 70)
                Out.Login(Encoding.Unicode.GetString(m, at, len * 2))
            Case &H6    ' attention
                Out.Done(&HFD, &H20, 0, 0)
            Case &H1, &H3
                Dim isRpc = (type = &H3)
                SyncLock Engine.Db
                    Try
                        If isRpc Then Rpc(m) Else Batch(m)
                    Catch ex As Exception
                        Dim e = Engine.AsSqlError(ex)
                        Out.ErrorToken(e.Number, e.Message)
                        Out.Done(If(isRpc, &HFE, &HFD), &H2, 0, 0)
                    End Try
                End SyncLock
            Case Else
                Out.ErrorToken(50000, "TDS message type " & type & " is not supported.")
                Out.Done(&HFD, &H2, 0, 0)
        End Select
    End Sub

    Private Sub Batch(m As Byte())
        Dim skip = BitConverter.ToInt32(m, 0)   ' ALL_HEADERS
        Engine.RunText(Encoding.Unicode.GetString(m, skip, m.Length - skip), "", New List(Of RpcParam), Out, False)
        Out.Done(&HFD, 0, 0, 0)
    End Sub

    Private Sub Rpc(m As Byte())
        Dim r As New BinaryReader(New MemoryStream(m))
        r.BaseStream.Position = r.ReadInt32()   ' ALL_HEADERS
        Dim nameLen = r.ReadUInt16()
        Dim name As String
        If nameLen = &HFFFF Then
            Dim id = r.ReadUInt16()
            ' Only procedure number 10 is served. SQL Server also accepts other numbered system
            ' procedures, such as sp_prepexec, which this answers with error 50000.
            If id <> 10 Then Throw New SqlError(50000, "System procedure number " & id & " is not supported.")
            name = "sp_executesql"
        Else
            name = Encoding.Unicode.GetString(r.ReadBytes(nameLen * 2))
        End If
        r.ReadUInt16()   ' option flags
        Dim args As New List(Of RpcParam)
        While r.BaseStream.Position < m.Length
            Dim p As New RpcParam With {.Name = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))}
            p.IsDefault = (r.ReadByte() And 2) <> 0
            p.Value = ReadValue(r)
            args.Add(p)
        End While
        Dim ret = 0
        If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Engine.RunText(CStr(args(0).Value), If(args.Count > 1, CStr(args(1).Value), ""), args.Skip(2).ToList(), Out, True)
        Else
            ret = Engine.RunProc(name, args, Out)
        End If
        Out.ReturnStatus(ret)
        Out.Done(&HFE, 0, 0, 0)
    End Sub

    ''' <summary>An RPC parameter's TYPE_INFO and value.</summary>
    Private Function ReadValue(r As BinaryReader) As Object
        Dim t = r.ReadByte()
        Select Case t
            Case &H26, &H68, &H6D, &H6F, &H6E   ' INTN, BITN, FLTN, DATETIMN, MONEYN
                r.ReadByte()
                Dim n = r.ReadByte()
                If n = 0 Then Return DBNull.Value
                Select Case t
                    Case &H26 : Return If(n = 1, CLng(r.ReadByte()), If(n = 2, CLng(r.ReadInt16()), If(n = 4, CLng(r.ReadInt32()), r.ReadInt64())))
                    Case &H68 : Return r.ReadByte() <> 0
                    Case &H6D : Return If(n = 4, CDbl(r.ReadSingle()), r.ReadDouble())
                    Case &H6F
                        If n = 4 Then Return Tds.Base.AddDays(r.ReadUInt16()).AddMinutes(r.ReadUInt16())
                        Dim days = r.ReadInt32()
                        Return Tds.Base.AddDays(days).AddMilliseconds(Math.Round(r.ReadUInt32() / 0.3))
                    Case Else
                        If n = 4 Then Return r.ReadInt32() / 10000D
                        Dim hi = r.ReadInt32()
                        Return ((CLng(hi) << 32) Or r.ReadUInt32()) / 10000D
                End Select
            Case &H6A, &H6C   ' DECIMALN, NUMERICN
                r.ReadByte() : r.ReadByte()
                Dim scale = r.ReadByte(), n = r.ReadByte()
                If n = 0 Then Return DBNull.Value
                Dim positive = r.ReadByte() = 1
                Dim bytes = r.ReadBytes(n - 1), parts(3) As Integer
                Buffer.BlockCopy(bytes, 0, parts, 0, Math.Min(12, bytes.Length))
                Return New Decimal(parts(0), parts(1), parts(2), Not positive, scale)
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD   ' NVARCHAR, NCHAR, VARCHAR, CHAR, VARBINARY, BINARY
                Dim max = r.ReadUInt16()
                Dim isText = (t <> &HA5 AndAlso t <> &HAD)
                If isText Then r.ReadBytes(5)
                Dim b As Byte()
                If max = &HFFFF Then   ' PLP: total length, then chunks up to a zero length
                    If r.ReadUInt64() = &HFFFFFFFFFFFFFFFFUL Then Return DBNull.Value
                    Dim ms As New MemoryStream
                    Do
                        Dim c = r.ReadInt32()
                        If c = 0 Then Exit Do
                        ms.Write(r.ReadBytes(c), 0, c)
                    Loop
                    b = ms.ToArray()
                Else
                    Dim n = r.ReadUInt16()
                    If n = &HFFFF Then Return DBNull.Value
                    b = r.ReadBytes(n)
                End If
                If Not isText Then Return b
                ' VARCHAR and CHAR parameters are decoded as Latin-1 whatever collation they
                ' carry. SQL Server uses the collation's code page, which is 1252 for this
                ' collation, so bytes 0x80 to 0x9F decode differently.
                Return If(t = &HE7 OrElse t = &HEF, Encoding.Unicode.GetString(b), Encoding.GetEncoding(28591).GetString(b))
        End Select
        Throw New SqlError(50000, "Parameter type " & t & " is not supported.")
    End Function
End Class

''' <summary>The tokens of one answer.</summary>
Public Class Tds
    Public Shared ReadOnly Base As New DateTime(1900, 1, 1)
    Private Shared ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}   ' SQL_Latin1_General_CP1_CI_AS
    Public NoCount As Boolean
    Private ReadOnly Buf As New MemoryStream
    Private ReadOnly W As New BinaryWriter(Buf)

    Public Function Take() As Byte()
        W.Flush()
        Dim data = Buf.ToArray()
        Buf.SetLength(0)
        Return data
    End Function

    Public Sub Raw(b As Byte())
        W.Write(b)
    End Sub

    Private Sub BVarchar(s As String)
        W.Write(CByte(s.Length)) : W.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub Login(database As String)
        EnvChange(1, database, "master")
        W.Write(CByte(&HE3)) : W.Write(CUShort(8)) : W.Write(CByte(7)) : W.Write(CByte(5)) : W.Write(Collation) : W.Write(CByte(0))
        EnvChange(4, "4096", "4096")
        Dim name = "Microsoft SQL Server"
        W.Write(CByte(&HAD)) : W.Write(CUShort(10 + 2 * name.Length))
        W.Write(CByte(1)) : W.Write(New Byte() {&H74, 0, 0, 4}) : BVarchar(name) : W.Write(New Byte() {11, 0, 12, 56})
        Done(&HFD, 0, 0, 0)
    End Sub

    Private Sub EnvChange(type As Byte, newValue As String, oldValue As String)
        W.Write(CByte(&HE3)) : W.Write(CUShort(3 + 2 * (newValue.Length + oldValue.Length)))
        W.Write(type) : BVarchar(newValue) : BVarchar(oldValue)
    End Sub

    Public Sub ResetAck()
        W.Write(New Byte() {&HE3, 3, 0, 18, 0, 0})
    End Sub

    Public Sub Done(token As Integer, status As Integer, cmd As Integer, count As Long)
        W.Write(CByte(token)) : W.Write(CUShort(status)) : W.Write(CUShort(cmd)) : W.Write(count)
    End Sub

    ''' <summary>DONE (batch) or DONEINPROC (procedure) of one statement; the count goes unless NOCOUNT is on.</summary>
    Public Sub Done(inProc As Boolean, cmd As Integer, count As Long)
        Done(If(inProc, &HFF, &HFD), &H1 Or If(NoCount, 0, &H10), cmd, count)
    End Sub

    Public Sub ReturnStatus(value As Integer)
        W.Write(CByte(&H79)) : W.Write(value)
    End Sub

    Public Sub ErrorToken(number As Integer, message As String)
        Dim server = "127.0.0.1"
        W.Write(CByte(&HAA)) : W.Write(CUShort(4 + 1 + 1 + 2 + 2 * message.Length + 1 + 2 * server.Length + 1 + 4))
        W.Write(number) : W.Write(CByte(1)) : W.Write(CByte(16))
        W.Write(CUShort(message.Length)) : W.Write(Encoding.Unicode.GetBytes(message))
        BVarchar(server) : W.Write(CByte(0)) : W.Write(1)
    End Sub

    ''' <summary>SQL Server type of a column: i int, l bigint, b bit, f float, d datetime, s nvarchar(4000),
    ''' S nvarchar(max), x varbinary(8000), X varbinary(max); from the declared type, else from the values.</summary>
    Private Function KindOf(decl As String, rows As List(Of Object()), i As Integer) As Char
        ' Column types are guessed from SQLite declarations and values, whereas SQL Server sends
        ' each column's declared type. As a result, decimal, numeric and money columns go out as
        ' float, so SqlClient readers get Double rather than Decimal, and text columns never carry
        ' their declared length.
        Dim d = decl.ToLowerInvariant()
        Dim vals = rows.Select(Function(r) r(i)).Where(Function(v) v IsNot Nothing AndAlso v IsNot DBNull.Value).ToList()
        Dim k As Char
        If d.Contains("char") OrElse d.Contains("text") Then
            k = "s"c
        ElseIf d.Contains("bigint") Then
            k = "l"c
        ElseIf d.Contains("int") Then
            k = "i"c
        ElseIf d.StartsWith("bit") OrElse d = "boolean" Then
            k = "b"c
        ElseIf d.Contains("float") OrElse d.Contains("real") OrElse d.Contains("double") OrElse d.Contains("decimal") OrElse d.Contains("numeric") OrElse d.Contains("money") Then
            k = "f"c
        ElseIf d.Contains("date") OrElse d.Contains("time") Then
            k = "d"c
        ElseIf d.Contains("binary") OrElse d.Contains("image") OrElse d.Contains("blob") Then
            k = "x"c
        ElseIf vals.Count = 0 Then
            k = "i"c
        Else
            Dim v = vals(0)
            If TypeOf v Is Long OrElse TypeOf v Is Integer Then
                k = If(vals.All(Function(x) Convert.ToInt64(x) >= Integer.MinValue AndAlso Convert.ToInt64(x) <= Integer.MaxValue), "i"c, "l"c)
            ElseIf TypeOf v Is Double OrElse TypeOf v Is Decimal Then
                k = "f"c
            ElseIf TypeOf v Is Boolean Then
                k = "b"c
            ElseIf TypeOf v Is DateTime Then
                k = "d"c
            ElseIf TypeOf v Is Byte() Then
                k = "x"c
            Else   ' text in the stored date form (GETDATE(), MAX of a datetime column) is a datetime
                k = If(vals.All(Function(x) Regex.IsMatch(Text(x), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$")), "d"c, "s"c)
            End If
        End If
        If k = "s"c AndAlso vals.Any(Function(v) Text(v).Length > 4000) Then k = "S"c
        If k = "x"c AndAlso vals.Any(Function(v) TypeOf v Is Byte() AndAlso DirectCast(v, Byte()).Length > 8000) Then k = "X"c
        Return k
    End Function

    Private Shared Function Text(v As Object) As String
        If TypeOf v Is DateTime Then Return Engine.Stamp(CDate(v))
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>COLMETADATA and ROW tokens of one result set.</summary>
    Public Sub Result(names As List(Of String), decls As List(Of String), rows As List(Of Object()))
        W.Flush()
        Dim mark = Buf.Length
        Try
            Dim kinds = Enumerable.Range(0, names.Count).Select(Function(i) KindOf(decls(i), rows, i)).ToArray()
            W.Write(CByte(&H81)) : W.Write(CUShort(names.Count))
            For i = 0 To names.Count - 1
                W.Write(0) : W.Write(CUShort(1))   ' user type; nullable
                Select Case kinds(i)
                    Case "i"c : W.Write(New Byte() {&H26, 4})
                    Case "l"c : W.Write(New Byte() {&H26, 8})
                    Case "b"c : W.Write(New Byte() {&H68, 1})
                    Case "f"c : W.Write(New Byte() {&H6D, 8})
                    Case "d"c : W.Write(New Byte() {&H6F, 8})
                    Case "s"c, "S"c : W.Write(CByte(&HE7)) : W.Write(CUShort(If(kinds(i) = "s"c, 8000, &HFFFF))) : W.Write(Collation)
                    Case Else : W.Write(CByte(&HA5)) : W.Write(CUShort(If(kinds(i) = "x"c, 8000, &HFFFF)))
                End Select
                BVarchar(names(i))
            Next
            For Each row In rows
                W.Write(CByte(&HD1))
                For i = 0 To names.Count - 1
                    Value(kinds(i), row(i))
                Next
            Next
        Catch ex As Exception
            W.Flush()
            Buf.SetLength(mark)
            If TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException Then Throw New SqlError(245, "Conversion failed: " & ex.Message)
            Throw
        End Try
    End Sub

    Private Sub Value(k As Char, v As Object)
        Dim isNull = v Is Nothing OrElse v Is DBNull.Value
        If isNull AndAlso "ilbfd".IndexOf(k) >= 0 Then W.Write(CByte(0)) : Return
        Select Case k
            Case "i"c : W.Write(CByte(4)) : W.Write(Convert.ToInt32(v, CultureInfo.InvariantCulture))
            Case "l"c : W.Write(CByte(8)) : W.Write(Convert.ToInt64(v, CultureInfo.InvariantCulture))
            Case "b"c : W.Write(CByte(1)) : W.Write(CByte(If(TypeOf v Is Boolean, If(CBool(v), 1, 0), If(Convert.ToInt64(v) <> 0, 1, 0))))
            Case "f"c : W.Write(CByte(8)) : W.Write(Convert.ToDouble(v, CultureInfo.InvariantCulture))
            Case "d"c
                Dim t As DateTime
                If TypeOf v Is DateTime Then
                    t = CDate(v)
                ElseIf Not Engine.ParseDate(Text(v), t) Then
                    Throw New SqlError(241, "Conversion failed when converting date and/or time from character string.")
                End If
                W.Write(CByte(8)) : W.Write((t.Date - Base).Days)
                W.Write(CUInt(Math.Min(25919999, Math.Round(t.TimeOfDay.TotalMilliseconds * 0.3))))
            Case "s"c, "x"c
                If isNull Then W.Write(CUShort(&HFFFF)) : Return
                Dim b = If(k = "s"c, Encoding.Unicode.GetBytes(Text(v)), If(TryCast(v, Byte()), Encoding.UTF8.GetBytes(Text(v))))
                W.Write(CUShort(b.Length)) : W.Write(b)
            Case Else   ' PLP
                If isNull Then W.Write(&HFFFFFFFFFFFFFFFFUL) : Return
                Dim b = If(k = "S"c, Encoding.Unicode.GetBytes(Text(v)), If(TryCast(v, Byte()), Encoding.UTF8.GetBytes(Text(v))))
                W.Write(CULng(b.Length))
                If b.Length > 0 Then W.Write(b.Length) : W.Write(b)
                W.Write(0)
        End Select
    End Sub
End Class
