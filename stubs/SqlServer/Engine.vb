' Stands in for Microsoft SQL Server: its T-SQL side. The T-SQL that the school program and the web
' schema (SMGSWeb.sql) use is turned into SQLite, and stored procedures run in a small interpreter of
' the statement forms the schema uses: DECLARE, SET, IF [NOT] EXISTS (...) / IF ... ELSE,
' BEGIN ... END, SELECT, INSERT, UPDATE, DELETE and RETURN.

''' <summary>An error that reaches the client as a TDS ERROR token (SqlException there).</summary>
Public Class SqlError
    Inherits Exception
    Public ReadOnly Number As Integer
    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

''' <summary>One T-SQL token. Kind: w word, s string, q [quoted] name, n number, p punctuation.</summary>
Public Class Tok
    Public Kind As Char
    Public Text As String
    Public Upper As String
    Public Space As Boolean
End Class

''' <summary>A parsed statement. Kind is its first word; IF keeps its branches in Parts, BEGIN its block.</summary>
Public Class Stmt
    Public Kind As String
    Public Toks As List(Of Tok)
    Public Parts As New List(Of Stmt)
End Class

Public Class ProcParam
    Public Name As String
    Public Type As String
    Public Def As List(Of Tok)
End Class

Public Class Proc
    Public Name As String
    Public Params As New List(Of ProcParam)
    Public Body As List(Of Stmt)
End Class

Public Class RpcParam
    Public Name As String
    Public Value As Object
    Public IsDefault As Boolean
End Class

''' <summary>Variables and outcome of one batch, sp_executesql call or procedure call.</summary>
Public Class Ctx
    Public Vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Public Types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public InProc As Boolean
    Public Ret As Integer
    Public Out As Tds
End Class

Public Module Engine
    Public Db As SqliteConnection
    Private ReadOnly Procs As New Dictionary(Of String, Proc)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly StartWords As New HashSet(Of String) From {"SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "IF", "BEGIN", "END", "ELSE", "RETURN", "CREATE"}
    ''' <summary>
    ''' Only these forms are read as dates. SQL Server also reads others, such as unseparated
    ''' yyyyMMdd or month names. Here those stay text in comparisons and fail with error 241 in
    ''' Coerce.
    ''' </summary>
    Private ReadOnly DateForms As String() = {"yyyy-M-d H:m:s.FFFFFFF", "yyyy-M-d H:m:s:FFF", "yyyy-M-d H:m:s", "yyyy-M-d H:m", "yyyy-M-d",
        "yyyy-M-dTH:m:s.FFFFFFF", "yyyy-M-dTH:m:s", "M/d/yyyy h:m:s tt", "M/d/yyyy H:m:s", "M/d/yyyy h:m tt", "M/d/yyyy H:m", "M/d/yyyy"}

    ' ---- dates: kept in SQLite as text 'yyyy-MM-dd HH:mm:ss.fff', which sorts and compares as time ----
    Public Function ParseDate(s As String, ByRef d As DateTime) As Boolean
        Return DateTime.TryParseExact(s.Trim(), DateForms, CultureInfo.InvariantCulture, DateTimeStyles.None, d)
    End Function

    Public Function Stamp(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>A string that SQL Server would read as a date (m/d/y or y-m-d) becomes the stored form.</summary>
    Public Function Canonical(s As String) As String
        Dim d As DateTime
        If s.Length >= 8 AndAlso ParseDate(s, d) Then Return Stamp(d)
        Return s
    End Function

    ''' <summary>Names of the datetime columns of all tables.</summary>
    Private Function DateCols() As HashSet(Of String)
        If _dateCols Is Nothing Then
            _dateCols = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim tables As New List(Of String)
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table'", Db), r = cmd.ExecuteReader()
                While r.Read()
                    tables.Add(r.GetString(0))
                End While
            End Using
            For Each t In tables
                Using cmd As New SqliteCommand("PRAGMA table_info(""" & t & """)", Db), r = cmd.ExecuteReader()
                    While r.Read()
                        ' Names are kept without their table. So a column of another type that
                        ' shares its name with a datetime column elsewhere also gets its strings
                        ' reformatted, while SQL Server converts by the compared column's own
                        ' type.
                        If Regex.IsMatch(Convert.ToString(r("type")), "date|time", RegexOptions.IgnoreCase) Then _dateCols.Add(Convert.ToString(r("name")))
                    End While
                End Using
            Next
        End If
        Return _dateCols
    End Function
    Private _dateCols As HashSet(Of String)

    Private Function IsOp(k As Tok) As Boolean
        Return k.Kind = "p"c AndAlso "=<>!".Contains(k.Text)
    End Function

    ''' <summary>True when token i (a string or @variable) is compared with a datetime column
    ''' (col op x, x op col, col BETWEEN x AND y): there SQL Server reads the text as a date.</summary>
    Private Function DateContext(t As List(Of Tok), i As Integer, a As Integer, b As Integer) As Boolean
        Dim j = i - 1
        If j - 2 >= a AndAlso t(j).Upper = "AND" AndAlso t(j - 2).Upper = "BETWEEN" Then j -= 2
        If j >= a AndAlso t(j).Upper = "BETWEEN" Then
            j -= 1
        Else
            While j >= a AndAlso IsOp(t(j))
                j -= 1
            End While
        End If
        If j >= a AndAlso j < i - 1 AndAlso DateCols().Contains(t(j).Text) Then Return True
        Dim k = i + 1
        While k < b AndAlso IsOp(t(k))
            k += 1
        End While
        If k + 2 < b AndAlso IsP(t(k + 1), ".") Then k += 2
        Return k > i + 1 AndAlso k < b AndAlso DateCols().Contains(t(k).Text)
    End Function

    ' ---- tokens ----
    Public Function Tokenize(sql As String) As List(Of Tok)
        Dim list As New List(Of Tok)
        Dim i = 0, space = False
        While i < sql.Length
            Dim c = sql(i), a = i
            Dim kind As Char = "p"c, text As String = Nothing
            If Char.IsWhiteSpace(c) Then
                space = True : i += 1 : Continue While
            ElseIf sql.Substring(i).StartsWith("--") Then
                Dim e = sql.IndexOf(ControlChars.Lf, i)
                i = If(e < 0, sql.Length, e) : space = True : Continue While
            ElseIf sql.Substring(i).StartsWith("/*") Then
                Dim e = sql.IndexOf("*/", i + 2)
                i = If(e < 0, sql.Length, e + 2) : space = True : Continue While
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder
                i += 1
                Do
                    If i >= sql.Length Then Throw New SqlError(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
                    If sql(i) = "'"c Then
                        If i + 1 < sql.Length AndAlso sql(i + 1) = "'"c Then
                            sb.Append("'"c) : i += 2 : Continue Do
                        End If
                        i += 1 : Exit Do
                    End If
                    sb.Append(sql(i)) : i += 1
                Loop
                kind = "s"c : text = sb.ToString()
            ElseIf c = "["c OrElse c = """"c Then
                Dim e = sql.IndexOf(If(c = "["c, "]"c, """"c), i + 1)
                If e < 0 Then Throw New SqlError(105, "Unclosed quotation mark before the name '" & sql.Substring(i) & "'.")
                kind = "q"c : text = sql.Substring(i + 1, e - i - 1) : i = e + 1
            ElseIf Char.IsDigit(c) Then
                ' A number is digits and dots only. 1e5 splits into 1 and the word e5, and 0x1F
                ' into 0 and x1F, where SQL Server reads float and binary literals.
                While i < sql.Length AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c)
                    i += 1
                End While
                kind = "n"c
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                While i < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse "_@#$".IndexOf(sql(i)) >= 0)
                    i += 1
                End While
                kind = "w"c
            Else
                i += 1
            End If
            If text Is Nothing Then text = sql.Substring(a, i - a)
            list.Add(New Tok With {.Kind = kind, .Text = text, .Upper = text.ToUpperInvariant(), .Space = space})
            space = False
        End While
        Return list
    End Function

    Private Function IsP(k As Tok, s As String) As Boolean
        Return k.Kind = "p"c AndAlso k.Text = s
    End Function

    ''' <summary>SQLite text of tokens a to b-1: ISNULL, GETDATE(), @@IDENTITY, SCOPE_IDENTITY(), [names], N'..' and date literals compared with datetime columns.</summary>
    Public Function Render(t As List(Of Tok), a As Integer, b As Integer) As String
        Dim sb As New StringBuilder
        Dim i = a
        While i < b
            Dim k = t(i)
            If k.Space AndAlso sb.Length > 0 Then sb.Append(" "c)
            Select Case k.Kind
                Case "s"c : sb.Append("'" & If(DateContext(t, i, a, b), Canonical(k.Text), k.Text).Replace("'", "''") & "'")
                Case "q"c : sb.Append("""" & k.Text & """")
                Case "w"c
                    ' SCOPE_IDENTITY() and @@IDENTITY both become last_insert_rowid(). That
                    ' follows the last insert on the one shared connection and gives 0 when there
                    ' was none. SQL Server keeps them per session (SCOPE_IDENTITY also per scope)
                    ' and gives NULL then.
                    If (k.Upper = "GETDATE" OrElse k.Upper = "SCOPE_IDENTITY") AndAlso i + 2 < b AndAlso IsP(t(i + 1), "(") AndAlso IsP(t(i + 2), ")") Then
                        sb.Append(If(k.Upper = "GETDATE", "strftime('%Y-%m-%d %H:%M:%f','now','localtime')", "last_insert_rowid()"))
                        i += 2
                    ElseIf k.Upper = "@@IDENTITY" Then
                        sb.Append("last_insert_rowid()")
                    ElseIf k.Upper = "ISNULL" Then
                        sb.Append("IFNULL")
                    Else
                        sb.Append(k.Text)
                    End If
                Case Else : sb.Append(k.Text)
            End Select
            i += 1
        End While
        Return sb.ToString()
    End Function

    ''' <summary>CREATE TABLE for SQLite: int IDENTITY ... PRIMARY KEY becomes INTEGER PRIMARY KEY AUTOINCREMENT,
    ''' and text columns compare without regard to case, as with SQL Server's default collation.</summary>
    Private Function RenderCreate(t As List(Of Tok)) As String
        Dim parts As New List(Of String)
        Dim ident = False, i = 0
        While i < t.Count
            Dim k = t(i)
            Select Case If(k.Kind = "w"c, k.Upper, "")
                Case "IDENTITY"
                    If parts.Count > 0 AndAlso parts(parts.Count - 1).Trim().ToUpperInvariant() = "INT" Then parts(parts.Count - 1) = " INTEGER"
                    ' An IDENTITY column that is not followed by PRIMARY KEY just loses the word
                    ' here. SQLite then leaves it NULL on insert instead of numbering it.
                    ident = True
                    ' The seed and step are dropped. SQLite numbers from one past the largest id
                    ' used, so IDENTITY(100,5) still gives 1, 2, 3 on an empty table.
                    If i + 1 < t.Count AndAlso IsP(t(i + 1), "(") Then i = t.FindIndex(i, Function(x) IsP(x, ")"))
                Case "KEY"
                    parts.Add(" KEY" & If(ident, " AUTOINCREMENT", "")) : ident = False
                Case "NVARCHAR", "VARCHAR", "NCHAR", "CHAR", "NTEXT", "TEXT"
                    Dim j = i
                    If i + 1 < t.Count AndAlso IsP(t(i + 1), "(") Then j = t.FindIndex(i, Function(x) IsP(x, ")"))
                    ' SQLite's NOCASE folds only the ASCII letters A to Z. Accented and other
                    ' non-ASCII letters still compare by case, unlike SQL Server's
                    ' case-insensitive collations.
                    parts.Add(" " & Render(t, i, j + 1) & " COLLATE NOCASE") : i = j
                Case Else
                    parts.Add(If(k.Space, " ", "") & Render(t, i, i + 1))
            End Select
            i += 1
        End While
        Return String.Join("", parts)
    End Function

    ' ---- statements ----
    Public Function ParseList(t As List(Of Tok), ByRef i As Integer, toEnd As Boolean) As List(Of Stmt)
        Dim list As New List(Of Stmt)
        Do
            If i >= t.Count Then
                If toEnd Then Throw New SqlError(102, "Incorrect syntax near the end of the batch: END expected.")
                Return list
            End If
            If IsP(t(i), ";") Then
                i += 1
            ElseIf toEnd AndAlso t(i).Upper = "END" Then
                i += 1 : Return list
            Else
                list.Add(ParseStmt(t, i))
            End If
        Loop
    End Function

    Private Function ParseStmt(t As List(Of Tok), ByRef i As Integer) As Stmt
        If i >= t.Count Then Throw New SqlError(102, "Incorrect syntax near the end of the batch.")
        Dim s As New Stmt With {.Kind = If(t(i).Kind = "w"c, t(i).Upper, "")}
        Select Case s.Kind
            Case "BEGIN"
                i += 1
                s.Parts = ParseList(t, i, True)
            Case "IF"
                i += 1
                s.Toks = TakeExpr(t, i, "IF")
                s.Parts.Add(ParseStmt(t, i))
                While i < t.Count AndAlso IsP(t(i), ";")
                    i += 1
                End While
                If i < t.Count AndAlso t(i).Upper = "ELSE" Then
                    i += 1
                    s.Parts.Add(ParseStmt(t, i))
                End If
            Case "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "RETURN", "CREATE"
                i += 1
                s.Toks = TakeExpr(t, i, s.Kind)
            ' Any other opening word, such as WHILE, EXEC, PRINT or WITH, gives error 102 here,
            ' though SQL Server runs it.
            Case Else
                Throw New SqlError(102, "Incorrect syntax near '" & t(i).Text & "'.")
        End Select
        Return s
    End Function

    ''' <summary>Tokens up to the next statement's first word (outside parentheses and CASE ... END) or ';'.</summary>
    Private Function TakeExpr(t As List(Of Tok), ByRef i As Integer, kw As String) As List(Of Tok)
        Dim a = i, depth = 0, cases = 0
        Dim ownSet = (kw = "UPDATE"), ownSelect = (kw = "INSERT")
        While i < t.Count
            Dim k = t(i)
            If IsP(k, "(") Then
                depth += 1
            ElseIf IsP(k, ")") Then
                depth -= 1
            ElseIf depth = 0 AndAlso IsP(k, ";") Then
                Exit While
            ElseIf depth = 0 AndAlso k.Kind = "w"c Then
                If k.Upper = "CASE" Then
                    cases += 1
                ElseIf cases > 0 AndAlso (k.Upper = "END" OrElse k.Upper = "ELSE") Then
                    If k.Upper = "END" Then cases -= 1
                ElseIf StartWords.Contains(k.Upper) Then
                    Dim prev = If(i > a, t(i - 1).Upper, "")
                    If ownSet AndAlso k.Upper = "SET" Then
                        ownSet = False
                    ElseIf k.Upper = "SELECT" AndAlso (ownSelect OrElse prev = "UNION" OrElse prev = "ALL" OrElse prev = "EXCEPT" OrElse prev = "INTERSECT") Then
                        ownSelect = False
                    Else
                        Exit While
                    End If
                End If
            End If
            i += 1
        End While
        Return t.GetRange(a, i - a)
    End Function

    Private Function SplitCommas(t As List(Of Tok)) As List(Of List(Of Tok))
        Dim parts As New List(Of List(Of Tok)) From {New List(Of Tok)}
        Dim depth = 0
        For Each k In t
            If IsP(k, "(") Then depth += 1
            If IsP(k, ")") Then depth -= 1
            If depth = 0 AndAlso IsP(k, ",") Then
                parts.Add(New List(Of Tok))
            Else
                parts(parts.Count - 1).Add(k)
            End If
        Next
        Return parts.Where(Function(p) p.Count > 0).ToList()
    End Function

    ''' <summary>"@name [AS] type [= default] [OUTPUT]" lists of procedures and sp_executesql.</summary>
    Private Function ParseParams(t As List(Of Tok)) As List(Of ProcParam)
        Dim list As New List(Of ProcParam)
        For Each part In SplitCommas(t)
            Dim eq = part.FindIndex(Function(k) IsP(k, "="))
            Dim e = If(eq < 0, part.Count, eq), a = If(part.Count > 1 AndAlso part(1).Upper = "AS", 2, 1)
            If e > a AndAlso (part(e - 1).Upper = "OUTPUT" OrElse part(e - 1).Upper = "OUT") Then e -= 1
            Dim p As New ProcParam With {.Name = part(0).Text, .Type = Render(part, a, e)}
            If eq >= 0 Then p.Def = part.GetRange(eq + 1, part.Count - eq - 1).Where(Function(k) k.Upper <> "OUTPUT" AndAlso k.Upper <> "OUT").ToList()
            list.Add(p)
        Next
        Return list
    End Function

    ''' <summary>CREATE PROC[EDURE] name [(] @p type [= default], ... [)] AS body</summary>
    Public Function ParseProc(text As String) As Proc
        Dim t = Tokenize(text)
        Dim asAt = t.FindIndex(3, Function(k) k.Upper = "AS" AndAlso k.Kind = "w"c)
        If t.Count < 4 OrElse asAt < 0 Then Throw New SqlError(102, "Incorrect syntax in CREATE PROCEDURE.")
        Dim head = t.GetRange(3, asAt - 3)
        If head.Count > 1 AndAlso IsP(head(0), "(") Then head = head.GetRange(1, head.Count - 2)
        Dim p As New Proc With {.Name = t(2).Text, .Params = ParseParams(head)}
        Dim i = asAt + 1
        p.Body = ParseList(t, i, False)
        Return p
    End Function

    ' ---- values ----
    Private Function RoundTo(d As DateTime, unit As Long) As DateTime
        Return New DateTime(((d.Ticks + unit \ 2) \ unit) * unit)
    End Function

    ''' <summary>A value as SQL Server holds it in a variable or parameter of the declared type.</summary>
    Public Function Coerce(v As Object, type As String) As Object
        If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
        If String.IsNullOrEmpty(type) Then Return v
        Dim m = Regex.Match(type.ToLowerInvariant(), "^(\w+)\s*(?:\(\s*(\w+))?")
        Dim base = m.Groups(1).Value, size = m.Groups(2).Value
        Try
            Select Case base
                Case "int", "bigint", "smallint", "tinyint", "bit"
                    If TypeOf v Is DateTime Then Throw New InvalidCastException()
                    If TypeOf v Is String Then v = Decimal.Parse(CStr(v).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture)
                    ' A string is read as a number first. So 'TRUE' and 'FALSE', which SQL Server
                    ' takes for a bit, fail here with error 245.
                    If base = "bit" Then Return If(Convert.ToDecimal(v) <> 0, 1L, 0L)
                    ' A string such as '2.7' becomes 2, and no per-type range is kept, so 300 fits
                    ' a tinyint. SQL Server fails these with error 245 and with an overflow.
                    Return Convert.ToInt64(Math.Truncate(Convert.ToDecimal(v)))
                Case "float", "real", "decimal", "numeric", "money", "smallmoney"
                    ' Precision and scale are not kept, and money and decimal become binary
                    ' doubles. So 1.239 in a decimal(10,2) stays 1.239, where SQL Server rounds it
                    ' to 1.24.
                    Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
                Case "datetime", "smalldatetime", "date", "datetime2"
                    Dim d As DateTime
                    If TypeOf v Is DateTime Then
                        d = CDate(v)
                    ElseIf Not ParseDate(Convert.ToString(v, CultureInfo.InvariantCulture), d) Then
                        Throw New SqlError(241, "Conversion failed when converting date and/or time from character string.")
                    End If
                    ' A plain datetime keeps the ticks as given. SQL Server rounds it to steps of
                    ' .000, .003 or .007 seconds.
                    If base = "smalldatetime" Then d = RoundTo(d, TimeSpan.TicksPerMinute)
                    If base = "date" Then d = d.Date
                    If base = "datetime2" AndAlso size <> "" Then d = RoundTo(d, CLng(10 ^ (7 - Math.Min(7, CInt(size)))))
                    Return d
                Case "nvarchar", "varchar", "nchar", "char"
                    Dim s = If(TypeOf v Is DateTime, Stamp(CDate(v)), Convert.ToString(v, CultureInfo.InvariantCulture))
                    Dim n As Integer
                    ' With no size the text is kept whole. SQL Server gives a varchar or char
                    ' declared without a length a length of 1, so 'abc' would become 'a'.
                    If Integer.TryParse(size, n) AndAlso s.Length > n Then s = s.Substring(0, n)
                    Return s
            End Select
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            Throw New SqlError(245, "Conversion failed when converting the value '" & v.ToString() & "' to data type " & base & ".")
        End Try
        Return v
    End Function

    Private Function ToSqlite(v As Object) As Object
        If TypeOf v Is DateTime Then Return Stamp(CDate(v))
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return Convert.ToDouble(v)
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return Convert.ToInt64(v)
        Return v
    End Function

    ' ---- running ----
    Private Function Command(sql As String, toks As List(Of Tok), c As Ctx) As SqliteCommand
        Dim cmd As New SqliteCommand(sql, Db)
        Dim bound As New Dictionary(Of String, SqliteParameter)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To toks.Count - 1
            Dim k = toks(i)
            If k.Kind <> "w"c OrElse Not k.Text.StartsWith("@") OrElse k.Text.StartsWith("@@") Then Continue For
            If Not bound.ContainsKey(k.Text) Then
                If Not c.Vars.ContainsKey(k.Text) Then Throw New SqlError(137, "Must declare the scalar variable """ & k.Text & """.")
                bound(k.Text) = New SqliteParameter(k.Text, ToSqlite(c.Vars(k.Text)))
                cmd.Parameters.Add(bound(k.Text))
            End If
            Dim p = bound(k.Text)
            If TypeOf p.Value Is String AndAlso DateContext(toks, i, 0, toks.Count) Then p.Value = Canonical(CStr(p.Value))
        Next
        Return cmd
    End Function

    Private Function Eval(toks As List(Of Tok), c As Ctx) As Object
        Using cmd = Command("SELECT " & Render(toks, 0, toks.Count), toks, c)
            Dim v = cmd.ExecuteScalar()
            Return If(v, DBNull.Value)
        End Using
    End Function

    Private Function Truth(toks As List(Of Tok), c As Ctx) As Boolean
        Using cmd = Command("SELECT CASE WHEN " & Render(toks, 0, toks.Count) & " THEN 1 ELSE 0 END", toks, c)
            Return Convert.ToInt64(cmd.ExecuteScalar()) = 1
        End Using
    End Function

    ''' <summary>Runs statements; True when a RETURN ended them.</summary>
    Public Function Exec(list As List(Of Stmt), c As Ctx) As Boolean
        For Each s In list
            Select Case s.Kind
                Case "BEGIN"
                    If Exec(s.Parts, c) Then Return True
                Case "IF"
                    Dim branch = If(Truth(s.Toks, c), s.Parts(0), If(s.Parts.Count > 1, s.Parts(1), Nothing))
                    If branch IsNot Nothing AndAlso Exec(New List(Of Stmt) From {branch}, c) Then Return True
                Case "RETURN"
                    c.Ret = If(s.Toks.Count = 0, 0, Convert.ToInt32(Eval(s.Toks, c)))
                    Return True
                Case "DECLARE"
                    For Each p In ParseParams(s.Toks)
                        c.Types(p.Name) = p.Type
                        c.Vars(p.Name) = If(p.Def Is Nothing, DBNull.Value, Coerce(Eval(p.Def, c), p.Type))
                    Next
                Case "SET"
                    If s.Toks.Count = 2 AndAlso s.Toks(0).Upper = "NOCOUNT" Then
                        c.Out.NoCount = (s.Toks(1).Upper = "ON")
                    Else
                        ' Any SET other than NOCOUNT is read as a variable assignment. So options
                        ' such as SET XACT_ABORT ON stop with error 137 here.
                        Dim name = s.Toks(0).Text
                        If Not c.Vars.ContainsKey(name) Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
                        If s.Toks.Count < 3 OrElse Not IsP(s.Toks(1), "=") Then Throw New SqlError(102, "Incorrect syntax near '" & name & "'.")
                        c.Vars(name) = Coerce(Eval(s.Toks.GetRange(2, s.Toks.Count - 2), c), c.Types(name))
                    End If
                Case Else
                    RunSql(s, c)
            End Select
        Next
        Return False
    End Function

    Private Sub RunSql(s As Stmt, c As Ctx)
        Dim sql = s.Kind & " " & If(s.Kind = "CREATE", RenderCreate(s.Toks), Render(s.Toks, 0, s.Toks.Count))
        Using cmd = Command(sql, s.Toks, c)
            If s.Kind = "SELECT" Then
                Dim names As New List(Of String), decls As New List(Of String), rows As New List(Of Object())
                Using r = cmd.ExecuteReader()
                    For i = 0 To r.FieldCount - 1
                        Dim n = r.GetName(i)
                        ' A column name that is not a plain identifier, such as an alias [First
                        ' Name], goes to the result as an empty name. SQL Server keeps the alias.
                        names.Add(If(Regex.IsMatch(n, "^[A-Za-z_#@][\w$#@]*$"), n, ""))
                        decls.Add(If(r.GetDataTypeName(i), ""))
                    Next
                    While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        For i = 0 To r.FieldCount - 1
                            row(i) = r.GetValue(i)
                        Next
                        rows.Add(row)
                    End While
                End Using
                c.Out.Result(names, decls, rows)
                c.Out.Done(c.InProc, &HC1, rows.Count)
            Else
                Dim n = cmd.ExecuteNonQuery()
                If s.Kind = "CREATE" Then _dateCols = Nothing Else c.Out.Done(c.InProc, If(s.Kind = "INSERT", &HC3, If(s.Kind = "DELETE", &HC4, &HC5)), n)
            End If
        End Using
    End Sub

    ''' <summary>A batch, or the statement of sp_executesql with its parameter declarations and values.</summary>
    Public Sub RunText(text As String, decls As String, args As List(Of RpcParam), out As Tds, inProc As Boolean)
        Dim c As New Ctx With {.Out = out, .InProc = inProc}
        For Each p In ParseParams(Tokenize(If(decls, "")))
            Dim a = args.Find(Function(x) String.Equals(x.Name, p.Name, StringComparison.OrdinalIgnoreCase) AndAlso Not x.IsDefault)
            If a Is Nothing Then Throw New SqlError(8178, "The parameterized query '(" & decls & ")" & text & "' expects the parameter '" & p.Name & "', which was not supplied.")
            c.Types(p.Name) = p.Type
            c.Vars(p.Name) = Coerce(a.Value, p.Type)
        Next
        Dim i = 0
        Exec(ParseList(Tokenize(text), i, False), c)
    End Sub

    Private Function GetProc(name As String) As Proc
        Dim key = name.Substring(name.LastIndexOf("."c) + 1).Trim("["c, "]"c)
        Dim p As Proc = Nothing
        If Procs.TryGetValue(key, p) Then Return p
        Using cmd As New SqliteCommand("SELECT definition FROM sys_procedures WHERE name = @name", Db)
            cmd.Parameters.Add(New SqliteParameter("@name", key))
            Dim text = TryCast(cmd.ExecuteScalar(), String)
            If text Is Nothing Then Throw New SqlError(2812, "Could not find stored procedure '" & name & "'.")
            p = ParseProc(text)
        End Using
        Procs(key) = p
        Return p
    End Function

    ''' <summary>Calls a stored procedure with the client's parameters; gives its RETURN value.</summary>
    Public Function RunProc(name As String, args As List(Of RpcParam), out As Tds) As Integer
        Dim p = GetProc(name)
        Dim c As New Ctx With {.Out = out, .InProc = True}
        For Each a In args
            If Not p.Params.Any(Function(x) String.Equals(x.Name, a.Name, StringComparison.OrdinalIgnoreCase)) Then
                Throw New SqlError(8145, a.Name & " is not a parameter for procedure " & p.Name & ".")
            End If
        Next
        For Each pp In p.Params
            Dim a = args.Find(Function(x) String.Equals(x.Name, pp.Name, StringComparison.OrdinalIgnoreCase) AndAlso Not x.IsDefault)
            c.Types(pp.Name) = pp.Type
            If a IsNot Nothing Then
                c.Vars(pp.Name) = Coerce(a.Value, pp.Type)
            ElseIf pp.Def IsNot Nothing Then
                c.Vars(pp.Name) = Coerce(Eval(pp.Def, c), pp.Type)
            Else
                Throw New SqlError(201, "Procedure or function '" & p.Name & "' expects parameter '" & pp.Name & "', which was not supplied.")
            End If
        Next
        Dim keep = out.NoCount
        Try
            Exec(p.Body, c)
        Finally
            out.NoCount = keep
        End Try
        ' Values set in OUTPUT parameters stay in c.Vars and are not handed back. SQL Server
        ' returns them to the caller with the return value.
        Return c.Ret
    End Function

    ''' <summary>Makes a new database from the web schema: batches split by GO lines.</summary>
    Public Sub LoadSchema(text As String)
        Using tr = Db.BeginTransaction()
            Using cmd As New SqliteCommand("CREATE TABLE sys_procedures (name TEXT COLLATE NOCASE PRIMARY KEY, definition TEXT)", Db)
                cmd.ExecuteNonQuery()
            End Using
            For Each batch In Regex.Split(text, "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                Dim t = Tokenize(batch)
                If t.Count = 0 Then Continue For
                If t(0).Upper = "CREATE" AndAlso t.Count > 2 AndAlso (t(1).Upper = "PROCEDURE" OrElse t(1).Upper = "PROC") Then
                    Using cmd As New SqliteCommand("INSERT INTO sys_procedures (name, definition) VALUES (@name, @def)", Db)
                        cmd.Parameters.Add(New SqliteParameter("@name", ParseProc(batch).Name))
                        cmd.Parameters.Add(New SqliteParameter("@def", batch.Trim()))
                        cmd.ExecuteNonQuery()
                    End Using
                Else
                    RunText(batch, "", New List(Of RpcParam), New Tds(), False)
                End If
            Next
            tr.Commit()
        End Using
    End Sub

    ''' <summary>SQL Server's number and words for what SQLite reports.</summary>
    Public Function AsSqlError(ex As Exception) As SqlError
        If TypeOf ex Is SqlError Then Return DirectCast(ex, SqlError)
        Dim msg = ex.Message
        Dim m = Regex.Match(msg, "no such table: (\S+)")
        If m.Success Then Return New SqlError(208, "Invalid object name '" & m.Groups(1).Value & "'.")
        m = Regex.Match(msg, "no such column: (\S+)")
        If m.Success Then Return New SqlError(207, "Invalid column name '" & m.Groups(1).Value & "'.")
        m = Regex.Match(msg, "near ""([^""]*)"": syntax error")
        If m.Success Then Return New SqlError(102, "Incorrect syntax near '" & m.Groups(1).Value & "'.")
        m = Regex.Match(msg, "NOT NULL constraint failed: (\w+)\.(\w+)")
        If m.Success Then Return New SqlError(515, "Cannot insert the value NULL into column '" & m.Groups(2).Value & "', table '" & m.Groups(1).Value & "'; column does not allow nulls.")
        Return New SqlError(50000, Regex.Replace(msg, "\s+", " ").Trim())
    End Function
End Module
