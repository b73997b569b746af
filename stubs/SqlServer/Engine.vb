' Stand-in for SQL Server: the SQL engine. Splits T-SQL batches into statements, translates each
' one just far enough for SQLite (Microsoft.Data.Sqlite), converts values the way SQL Server
' would where they meet typed columns, and returns typed result sets.
Imports System.Data
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Public Class SqlError
    Inherits Exception
    Public ReadOnly Number As Integer
    Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

' One column of a result: Kind is I int, L bigint, D decimal, F float, T datetime, B bit, S nvarchar.
Public Class ColInfo
    Public Name As String, Kind As Char, Prec As Byte = 18, Scale As Byte, MaxChars As Integer = 4000
End Class

' What one statement gave: Columns is Nothing for a statement without a result set.
Public Class ResultSet
    Public Columns As List(Of ColInfo), Rows As New List(Of Object()), Count As Long, HasCount As Boolean, CurCmd As Integer
End Class

Public Class Tok
    Public K As Char, T As String, Pre As String = ""  ' K: W word, B [name], Q 'text', N number, P @param, O other
End Class

Public Class Engine
    Implements IDisposable
    Public ReadOnly Conn As SqliteConnection, MainCatalog As String
    Private ReadOnly Attached As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Types As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Shared ReadOnly Starters As New HashSet(Of String)({"SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP", "ALTER", "SET", "DECLARE", "PRINT"}, StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly Hints As New HashSet(Of String)({"NOLOCK", "ROWLOCK", "READUNCOMMITTED", "UPDLOCK", "HOLDLOCK", "READPAST", "TABLOCK", "PAGLOCK", "XLOCK"}, StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly TableWords As New HashSet(Of String)({"FROM", "JOIN", "INTO", "UPDATE", "TABLE"}, StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly Keywords As New HashSet(Of String)({"FROM", "WHERE", "SET", "SELECT", "VALUES", "ORDER", "GROUP", "WITH", "AS", "ON", "INNER", "LEFT", "OUTER", "JOIN"}, StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly DateFormats As String() = {"yyyyMMdd", "yyyyMMdd HH:mm", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.FFFFFFF",
        "yyyy-MM-dd", "yyyy-MM-dd HH:mm", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF"}
    Private Shared ReadOnly LikeCache As New Concurrent.ConcurrentDictionary(Of String, Regex)

    Sub New(catalog As String, Optional file As String = Nothing)
        MainCatalog = catalog
        If file Is Nothing Then Program.EnsureCatalog(catalog) : file = Program.CatalogPath(catalog)
        Conn = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = file, .DefaultTimeout = 30, .Pooling = False}.ToString())
        Conn.Open()
        ' SQL Server's UPPER/LOWER/LIKE/= follow the culture and ignore case (and trailing blanks for =).
        Conn.CreateFunction(Of Object, Object)("upper", Function(o) If(TypeOf o Is String, CStr(o).ToUpper(), o), True)
        Conn.CreateFunction(Of Object, Object)("lower", Function(o) If(TypeOf o Is String, CStr(o).ToLower(), o), True)
        Conn.CreateFunction(Of Object, Object, Object)("like", Function(p, s) SqlLike(p, s), True)
        Conn.CreateCollation("CI", Function(a, b) String.Compare(a.TrimEnd(), b.TrimEnd(), CultureInfo.CurrentCulture, CompareOptions.IgnoreCase))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Conn.Dispose()
    End Sub

    Private Shared Function SqlLike(p As Object, s As Object) As Object
        If p Is Nothing OrElse TypeOf p Is DBNull OrElse s Is Nothing OrElse TypeOf s Is DBNull Then Return DBNull.Value
        Dim rx = LikeCache.GetOrAdd(Convert.ToString(p, Inv), AddressOf LikeRegex)
        Return If(rx.IsMatch(Convert.ToString(s, Inv)), 1L, 0L)
    End Function

    ' A T-SQL LIKE pattern (% _ [set] [^set]) as a case-insensitive regular expression.
    Private Shared Function LikeRegex(pat As String) As Regex
        Dim sb As New StringBuilder("^"), i = 0
        While i < pat.Length
            Dim c = pat(i), close = If(c = "["c, pat.IndexOf("]"c, i + 1), -1)
            If c = "%"c Then
                sb.Append(".*")
            ElseIf c = "_"c Then
                sb.Append("."c)
            ElseIf close > i Then
                Dim body = pat.Substring(i + 1, close - i - 1), neg = body.StartsWith("^")
                sb.Append(If(neg, "[^", "[")).Append(body.Substring(If(neg, 1, 0)).Replace("\", "\\")).Append("]"c)
                i = close
            Else
                sb.Append(Regex.Escape(c.ToString()))
            End If
            i += 1
        End While
        Return New Regex(sb.Append("$").ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    End Function

    ' Runs a script file: batches separated by GO lines; stops at the first error.
    Public Sub RunScript(text As String)
        For Each batch In Regex.Split(text, "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            Run(batch, New Dictionary(Of String, Object), Sub(r)
                                                           End Sub)
        Next
    End Sub

    ' Runs every statement of the batch in order and hands each one's result to emit.
    Public Sub Run(sql As String, prms As Dictionary(Of String, Object), emit As Action(Of ResultSet))
        For Each st In SplitStatements(Lex(sql))
            emit(RunOne(st, prms))
        Next
    End Sub

    Public Shared Function Lex(s As String) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0, pre = ""
        While i < s.Length
            Dim c = s(i), j = i + 1, k = "O"c
            Dim nx = If(j < s.Length, s(j), ControlChars.NullChar)
            If Char.IsWhiteSpace(c) OrElse (c = "-"c AndAlso nx = "-"c) OrElse (c = "/"c AndAlso nx = "*"c) Then
                If c = "-"c Then j = s.IndexOf(ControlChars.Lf, i) : If j < 0 Then j = s.Length
                If c = "/"c Then j = s.IndexOf("*/", i + 2) : j = If(j < 0, s.Length, j + 2)
                pre = " "
                i = j
                Continue While
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                If c <> "'"c Then j += 1
                Do
                    Dim q = s.IndexOf("'"c, j)
                    If q < 0 Then Throw New SqlError(105, $"Unclosed quotation mark after the character string '{s.Substring(i)}'.")
                    j = q + 1
                    If j < s.Length AndAlso s(j) = "'"c Then j += 1 Else Exit Do
                Loop
                k = "Q"c
            ElseIf c = "["c OrElse c = """"c Then
                j = s.IndexOf(If(c = "["c, "]"c, """"c), j) + 1 : If j = 0 Then j = s.Length
                k = "B"c
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse "_@#$".Contains(s(j))) : j += 1 : End While
                k = If(c = "@"c, "P"c, "W"c)
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse (s(j) = "."c AndAlso j + 1 < s.Length AndAlso Char.IsDigit(s(j + 1)))) : j += 1 : End While
                k = "N"c
            ElseIf "<>!|".Contains(c) AndAlso "=>|".Contains(nx) Then
                j += 1
            End If
            r.Add(New Tok With {.K = k, .T = s.Substring(i, j - i), .Pre = pre})
            pre = "" : i = j
        End While
        Return r
    End Function

    ' Splits at ';' and at statement keywords outside parentheses; an INSERT keeps its own SELECT
    ' (INSERT ... SELECT) until it has had VALUES, and UPDATE keeps its SET.
    Public Shared Function SplitStatements(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim all As New List(Of List(Of Tok)), cur As New List(Of Tok), depth = 0, sawValues = False
        For Each t In toks
            If t.K = "O"c AndAlso t.T = "(" Then depth += 1
            If t.K = "O"c AndAlso t.T = ")" Then depth -= 1
            If depth = 0 AndAlso t.K = "O"c AndAlso t.T = ";" Then
                If cur.Count > 0 Then all.Add(cur)
                cur = New List(Of Tok) : sawValues = False : Continue For
            End If
            If depth = 0 AndAlso t.K = "W"c AndAlso cur.Count > 0 AndAlso Starters.Contains(t.T) Then
                Dim first = cur(0).T.ToUpperInvariant(), u = t.T.ToUpperInvariant(), prev = cur(cur.Count - 1).T.ToUpperInvariant()
                Dim keep = (u = "SELECT" AndAlso ((first = "INSERT" AndAlso Not sawValues) OrElse {"UNION", "ALL", "EXCEPT", "INTERSECT", "("}.Contains(prev))) OrElse
                           (u = "SET" AndAlso first = "UPDATE") OrElse (first = "CREATE" AndAlso prev = "ON")
                If Not keep Then all.Add(cur) : cur = New List(Of Tok) : sawValues = False
            End If
            If depth = 0 AndAlso t.K = "W"c AndAlso t.T.Equals("VALUES", StringComparison.OrdinalIgnoreCase) Then sawValues = True
            cur.Add(t)
        Next
        If cur.Count > 0 Then all.Add(cur)
        Return all
    End Function

    Private Shared Function IsName(t As Tok) As Boolean
        Return t.K = "W"c OrElse t.K = "B"c
    End Function

    Private Shared Function Unq(t As Tok) As String
        Return If(t.K = "B"c, t.T.Substring(1, t.T.Length - 2), t.T)
    End Function

    ' The SQLite schema name a catalog lives under: Nothing for this connection's own catalog.
    Private Function SchemaOf(cat As String) As String
        If cat = "" OrElse cat.Equals(MainCatalog, StringComparison.OrdinalIgnoreCase) Then Return Nothing
        If Attached.Add(cat) Then
            Try
                Program.EnsureCatalog(cat)
                Using cmd = Conn.CreateCommand()
                    cmd.CommandText = $"ATTACH DATABASE @f AS [{cat.ToUpperInvariant()}]"
                    cmd.Parameters.AddWithValue("@f", Program.CatalogPath(cat))
                    cmd.ExecuteNonQuery()
                End Using
            Catch
                Attached.Remove(cat) : Throw
            End Try
        End If
        Return cat.ToUpperInvariant()
    End Function

    ' Declared column types of a table, by column name (PRAGMA table_info), cached.
    Private Function TableTypes(schema As String, table As String) As Dictionary(Of String, String)
        Dim key = schema & "." & table, d As Dictionary(Of String, String) = Nothing
        If Types.TryGetValue(key, d) Then Return d
        d = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Using cmd = Conn.CreateCommand()
            cmd.CommandText = $"PRAGMA [{schema}].table_info([{table}])"
            Using rd = cmd.ExecuteReader()
                While rd.Read() : d(rd.GetString(1)) = If(rd.IsDBNull(2), "", rd.GetString(2)) : End While
            End Using
        End Using
        If d.Count > 0 Then Types(key) = d
        Return d
    End Function

    Private Function RunOne(st As List(Of Tok), prms As Dictionary(Of String, Object)) As ResultSet
        Dim first = st(0).T.ToUpperInvariant()
        Dim res As New ResultSet With {.CurCmd = If(first = "SELECT", &HC1, If(first = "INSERT", &HC3, If(first = "DELETE", &HC4, If(first = "UPDATE", &HC5, 0))))}
        ' SET, PRINT and DECLARE come back as empty results without running, so a variable
        ' declared or assigned in the batch stays undefined and any @name must be in prms; SQL
        ' Server would declare, assign or print.
        If first = "SET" OrElse first = "PRINT" OrElse first = "DECLARE" Then Return res   ' session options: accepted, ignored
        ' 1. Catalog..Table, Catalog.dbo.Table, dbo.Table and bare table names after FROM/JOIN/INTO/UPDATE.
        Dim ts As New List(Of Tok), tables As New List(Of String())
        Dim i = 0
        While i < st.Count
            Dim t = st(i), n = st.Count
            Dim cat As String = Nothing, tb As Tok = Nothing, skip = 1
            If IsName(t) AndAlso i + 3 < n AndAlso st(i + 1).T = "." AndAlso st(i + 2).T = "." AndAlso IsName(st(i + 3)) Then
                cat = Unq(t) : tb = st(i + 3) : skip = 4
            ElseIf IsName(t) AndAlso i + 4 < n AndAlso st(i + 1).T = "." AndAlso IsName(st(i + 2)) AndAlso st(i + 3).T = "." AndAlso IsName(st(i + 4)) Then
                cat = Unq(t) : tb = st(i + 4) : skip = 5
            ElseIf IsName(t) AndAlso Unq(t).Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso i + 2 < n AndAlso st(i + 1).T = "." AndAlso IsName(st(i + 2)) Then
                cat = "" : tb = st(i + 2) : skip = 3
            ElseIf IsName(t) AndAlso ts.Count > 0 AndAlso TableWords.Contains(ts(ts.Count - 1).T) AndAlso Not Keywords.Contains(t.T) AndAlso Not (i + 1 < n AndAlso st(i + 1).T = ".") Then
                cat = "" : tb = t
            End If
            If tb IsNot Nothing Then
                Dim sch = SchemaOf(cat)
                tables.Add({If(sch, "main"), Unq(tb), String.Concat(st.GetRange(i, skip).Select(Function(x) x.T))})
                ts.Add(New Tok With {.K = "B"c, .T = If(sch Is Nothing, "", $"[{sch}].") & tb.T, .Pre = t.Pre})
            Else
                ts.Add(t)
            End If
            i += skip
        End While
        Dim colType = Function(tk As Tok) As String
                          If Not IsName(tk) Then Return Nothing
                          For Each tbl In tables
                              Dim d As String = Nothing
                              If TableTypes(tbl(0), tbl(1)).TryGetValue(Unq(tk), d) Then Return d
                          Next
                          Return Nothing
                      End Function
        Dim isValue = Function(k As Integer) k >= 0 AndAlso k < ts.Count AndAlso "PQN".Contains(ts(k).K)
        Dim txt = Function(k As Integer) If(k >= 0 AndAlso k < ts.Count, ts(k).T.ToUpperInvariant(), "")
        ' 2. Values that meet a typed column: INSERT column list ↔ VALUES, and col = value / value = col.
        Dim conv As New Dictionary(Of Integer, String)
        If first = "INSERT" Then
            Dim a = ts.FindIndex(Function(x) x.T = "(")
            Dim v = ts.FindIndex(Function(x) x.K = "W"c AndAlso x.T.Equals("VALUES", StringComparison.OrdinalIgnoreCase))
            If a > 0 AndAlso v > a Then
                Dim cols = ts.GetRange(a, v - a).Where(Function(x) IsName(x)).ToList()
                Dim depth = 0, pos = 0, start = 0
                For k = v + 1 To ts.Count - 1
                    If ts(k).T = "(" Then depth += 1 : If depth = 1 Then pos = 0 : start = k + 1
                    If depth = 1 AndAlso (ts(k).T = "," OrElse ts(k).T = ")") Then
                        If k - start = 1 AndAlso isValue(start) AndAlso pos < cols.Count Then
                            Dim ct = colType(cols(pos))
                            If ct IsNot Nothing Then conv(start) = ct
                        End If
                        pos += 1 : start = k + 1
                    End If
                    If ts(k).T = ")" Then depth -= 1
                Next
            End If
        End If
        Dim ops = {"=", "<>", "!=", "<", ">", "<=", ">="}, arith = {"+", "-", "*", "/", "||", "%"}
        For k = 1 To ts.Count - 2
            If ts(k).K <> "O"c OrElse Not ops.Contains(ts(k).T) Then Continue For
            For Each side In {(k - 1, k + 1, k + 2, k - 2), (k + 1, k - 1, k - 2, k + 2)}
                Dim ct = colType(ts(side.Item1))
                If ct IsNot Nothing AndAlso isValue(side.Item2) AndAlso Not arith.Contains(txt(side.Item3)) AndAlso Not arith.Contains(txt(side.Item4)) Then conv(side.Item2) = ct
            Next
        Next
        ' 3. Write the SQLite text.
        Dim sb As New StringBuilder, binds As New Dictionary(Of String, Object), limit As String = Nothing
        Dim j = 0
        While j < ts.Count
            Dim t = ts(j), s = t.T, u = txt(j)
            If (u = "WITH" AndAlso txt(j + 1) = "(" AndAlso Hints.Contains(txt(j + 2))) OrElse (u = "(" AndAlso Hints.Contains(txt(j + 1))) Then
                Dim depth = 0
                Do
                    If ts(j).T = "(" Then depth += 1
                    If ts(j).T = ")" Then depth -= 1 : If depth = 0 Then j += 1 : Exit Do
                    j += 1
                Loop While j < ts.Count
                Continue While
            ElseIf t.K = "W"c AndAlso u = "TOP" Then
                ' TOP n and TOP (n) become a LIMIT added after the whole statement, using only the
                ' one token after TOP or after the parenthesis; SQL Server applies TOP to its own
                ' SELECT, so a TOP inside a subquery limits the outer query here.
                If ts(j + 1).K = "N"c Then limit = ts(j + 1).T : j += 2 : Continue While
                If txt(j + 1) = "(" Then limit = ts(j + 2).T : j += 4 : Continue While
            ElseIf t.K = "O"c AndAlso s = "+" AndAlso Not (ts(j - 1).K = "N"c AndAlso ts(j + 1).K = "N"c) Then
                s = "||"
            ElseIf (u = "SCOPE_IDENTITY" OrElse u = "GETDATE") AndAlso txt(j + 1) = "(" AndAlso txt(j + 2) = ")" Then
                ' SCOPE_IDENTITY() and @@IDENTITY both become last_insert_rowid(), the
                ' connection's last inserted rowid in any table; SQL Server gives NULL when no
                ' identity value was made and keeps the two apart across scopes and triggers.
                s = If(u = "GETDATE", "strftime('%Y-%m-%d %H:%M:%f','now','localtime')", "last_insert_rowid()") : j += 2
            ElseIf u = "@@IDENTITY" Then
                s = "last_insert_rowid()"
            ElseIf (u = "ISNULL" OrElse u = "LEN") AndAlso txt(j + 1) = "(" Then
                ' LEN becomes SQLite length, which counts the trailing blanks that SQL Server's
                ' LEN leaves out; ISNULL becomes ifnull, which does not cast the result to the
                ' first argument's type as ISNULL does.
                s = If(u = "LEN", "length", "ifnull")
            ElseIf conv.ContainsKey(j) Then
                s = "@__" & binds.Count
                binds(s) = ToColumn(If(t.K = "P"c, Param(prms, s:=t.T), Literal(t)), conv(j))
            ElseIf t.K = "P"c Then
                s = t.T.ToLowerInvariant()
                binds(s) = Store(Param(prms, t.T))
            ElseIf t.K = "Q"c AndAlso s(0) <> "'"c Then
                s = s.Substring(1)
            End If
            sb.Append(t.Pre).Append(s)
            j += 1
        End While
        If limit IsNot Nothing Then sb.Append(" LIMIT ").Append(limit)
        Dim sql = sb.ToString()
        If first = "CREATE" OrElse first = "DROP" OrElse first = "ALTER" Then Types.Clear()
        If first = "CREATE" Then sql = SchemaText(sql)
        Try
            Return Execute(sql, binds, res)
        Catch ex As SqlError When ex.Number = 208   ' name the table as the statement wrote it
            Dim tb = tables.FirstOrDefault(Function(x) ex.Message.Contains($"'{x(1)}'"))
            Throw If(tb Is Nothing, ex, New SqlError(208, $"Invalid object name '{tb(2)}'."))
        End Try
    End Function

    ' T-SQL CREATE TABLE → SQLite: IDENTITY → INTEGER PRIMARY KEY AUTOINCREMENT, (max) dropped,
    ' text columns compare like a case-insensitive SQL Server collation.
    Private Shared Function SchemaText(sql As String) As String
        ' The IDENTITY seed and increment are dropped and the column becomes SQLite's rowid key,
        ' so IDENTITY(100,5) numbers the rows of a new table 1, 2, 3 here rather than 100, 105,
        ' 110 as in SQL Server.
        sql = Regex.Replace(sql, "\[?\b(big)?int\b\]?\s+IDENTITY\s*(\(\s*\d+\s*,\s*\d+\s*\))?(\s+NOT\s+NULL)?(\s+PRIMARY\s+KEY)?(\s+(NON)?CLUSTERED)?", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "\(\s*max\s*\)", "", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "\b(NON)?CLUSTERED\b|\bON\s+\[?PRIMARY\]?|\bCOLLATE\s+\w+", "", RegexOptions.IgnoreCase)
        ' Any COLLATE name was removed above and every char, varchar, text and sysname column gets
        ' CI, so a column with a case-sensitive or binary SQL Server collation compares without
        ' case here.
        Return Regex.Replace(sql, "(?<=[\s\(,]\S+\s+)\[?\b(n?varchar|n?char|n?text|sysname)\b\]?(\s*\(\s*\d+\s*\))?", "$0 COLLATE CI", RegexOptions.IgnoreCase)
    End Function

    Private Shared Function Param(prms As Dictionary(Of String, Object), s As String) As Object
        Dim v As Object = Nothing
        If prms.TryGetValue(s.ToLowerInvariant(), v) Then Return v
        Throw New SqlError(137, $"Must declare the scalar variable ""{s}"".")
    End Function

    Private Shared Function Literal(t As Tok) As Object
        If t.K = "N"c Then Return If(t.T.Contains("."), CObj(Decimal.Parse(t.T, Inv)), CObj(Long.Parse(t.T, Inv)))
        Dim s = t.T.Substring(t.T.IndexOf("'"c) + 1)
        Return s.Substring(0, s.Length - 1).Replace("''", "'")
    End Function

    ' A value as SQLite keeps it when no column type is known.
    Private Shared Function Store(v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
        If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Guid Then Return v.ToString()
        Return v
    End Function

    Public Shared Function Kind(decl As String) As ColInfo
        Dim t = If(decl, "").ToLowerInvariant().Replace(" ", ""), c As New ColInfo
        Dim m = Regex.Match(t, "\((\d+)(,(\d+))?\)")
        If t.StartsWith("bigint") Then
            c.Kind = "L"c
        ElseIf t.Contains("int") Then
            c.Kind = "I"c
        ElseIf t.StartsWith("bit") Then
            c.Kind = "B"c
        ElseIf t.StartsWith("decimal") OrElse t.StartsWith("numeric") OrElse t.Contains("money") Then
            c.Kind = "D"c
            If t.Contains("money") Then c.Prec = 19 : c.Scale = 4 Else c.Scale = 0
            If m.Success Then c.Prec = CByte(m.Groups(1).Value) : c.Scale = If(m.Groups(3).Success, CByte(m.Groups(3).Value), CByte(0))
        ElseIf t.StartsWith("float") OrElse t.StartsWith("real") OrElse t.StartsWith("double") Then
            c.Kind = "F"c
        ElseIf t.StartsWith("date") OrElse t.StartsWith("smalldatetime") Then
            c.Kind = "T"c
        Else
            c.Kind = "S"c
            c.MaxChars = If(m.Success AndAlso CInt(m.Groups(1).Value) <= 4000, CInt(m.Groups(1).Value), -1)
        End If
        Return c
    End Function

    Public Shared Function ParseDate(s As String, ByRef d As Date) As Boolean
        s = s.Trim()
        If s = "" Then d = New Date(1900, 1, 1) : Return True
        Return Date.TryParseExact(s, DateFormats, Inv, DateTimeStyles.None, d) OrElse Date.TryParse(s, Inv, DateTimeStyles.None, d)
    End Function

    ' Converts a value for a typed column as SQL Server converts nvarchar to the column's type.
    Public Shared Function ToColumn(v As Object, decl As String) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Dim c = Kind(decl), name = decl.ToLowerInvariant()
        Dim s = If(TypeOf v Is String, CStr(v).Trim(), Nothing)
        Select Case c.Kind
            Case "I"c, "L"c, "B"c
                Dim n As Long
                If s Is Nothing Then
                    n = If(TypeOf v Is Boolean, If(CBool(v), 1L, 0L), CLng(Math.Truncate(Convert.ToDecimal(v, Inv))))
                ElseIf s = "" Then
                    n = 0
                ElseIf c.Kind = "B"c AndAlso (s.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("false", StringComparison.OrdinalIgnoreCase)) Then
                    n = If(s.Length = 4, 1, 0)
                ElseIf Not Long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, n) OrElse (c.Kind = "I"c AndAlso (n > Integer.MaxValue OrElse n < Integer.MinValue)) Then
                    Throw New SqlError(245, $"Conversion failed when converting the nvarchar value '{s}' to data type {Regex.Match(name, "^\w+").Value.Replace("integer", "int")}.")
                End If
                Return If(c.Kind = "B"c, If(n <> 0, 1L, 0L), n)
            Case "D"c, "F"c
                If s Is Nothing Then Return Convert.ToDouble(v, Inv)
                Dim x As Decimal
                ' An empty string gives 0 for decimal columns as well as float ones; SQL Server
                ' gives 0 only for float and raises error 8114 for numeric.
                If s = "" Then Return 0.0
                ' Decimal and money values are stored as Double, so digits past about 15
                ' significant ones are lost, where SQL Server stores decimal(p,s) exactly.
                If Decimal.TryParse(s, NumberStyles.Float, Inv, x) Then Return CDbl(x)
                Throw New SqlError(8114, $"Error converting data type nvarchar to {If(c.Kind = "F"c, "float", "numeric")}.")
            Case "T"c
                Dim d As Date
                If TypeOf v Is Date Then
                    d = CDate(v)
                ElseIf s Is Nothing OrElse Not ParseDate(s, d) Then
                    Throw New SqlError(241, "Conversion failed when converting date and/or time from character string.")
                End If
                ' Times are kept to whole milliseconds, while SQL Server's datetime rounds to
                ' steps of .000, .003 and .007 seconds, so 12:00:00.001 reads back as .001 here
                ' but as .000 there.
                Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
            Case Else
                If TypeOf v Is String Then Return v
                Return Convert.ToString(Store(v), Inv)
        End Select
    End Function

    ' A stored value read back as the .NET type of the column's kind (Nothing for NULL).
    Public Shared Function FromStore(v As Object, k As Char) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
        Try
            Select Case k
                Case "I"c : Return CInt(If(TypeOf v Is String, Long.Parse(CStr(v), Inv), Convert.ToInt64(v, Inv)))
                Case "L"c : Return If(TypeOf v Is String, Long.Parse(CStr(v), Inv), Convert.ToInt64(v, Inv))
                Case "B"c : Return If(TypeOf v Is String, CStr(v) = "1" OrElse CStr(v).ToLowerInvariant() = "true", Convert.ToInt64(v, Inv) <> 0)
                Case "D"c : Return Convert.ToDecimal(v, Inv)
                Case "F"c : Return Convert.ToDouble(v, Inv)
                Case "T"c
                    Dim d As Date
                    Return If(TypeOf v Is String AndAlso ParseDate(CStr(v), d), CObj(d), Nothing)
                Case Else
                    If TypeOf v Is Double Then Return CDbl(v).ToString("R", Inv)
                    If TypeOf v Is Byte() Then Return Convert.ToBase64String(CType(v, Byte()))
                    Return Convert.ToString(v, Inv)
            End Select
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            Return Nothing
        End Try
    End Function

    Private Function Execute(sql As String, binds As Dictionary(Of String, Object), res As ResultSet) As ResultSet
        Try
            Using cmd = Conn.CreateCommand()
                cmd.CommandText = sql
                For Each kv In binds : cmd.Parameters.AddWithValue(kv.Key, If(kv.Value, DBNull.Value)) : Next
                Using rd = cmd.ExecuteReader()
                    If rd.FieldCount = 0 Then
                        res.Count = Math.Max(rd.RecordsAffected, 0) : res.HasCount = res.CurCmd <> 0
                        Return res
                    End If
                    ' Declared types come from the base table column (so decimal keeps (p,s)).
                    Dim decl(rd.FieldCount - 1) As String
                    Try
                        For Each r As DataRow In rd.GetSchemaTable().Rows
                            Dim tb = TryCast(r("BaseTableName"), String), cn = TryCast(r("BaseColumnName"), String), db = TryCast(r("BaseCatalogName"), String)
                            If Not String.IsNullOrEmpty(tb) AndAlso Not String.IsNullOrEmpty(cn) Then
                                Dim d As String = Nothing
                                TableTypes(If(String.IsNullOrEmpty(db), "main", db), tb).TryGetValue(cn, d)
                                decl(CInt(r("ColumnOrdinal"))) = d
                            End If
                        Next
                    Catch ex As Exception When Not TypeOf ex Is SqliteException
                    End Try
                    Dim raw As New List(Of Object())
                    While rd.Read()
                        Dim row(rd.FieldCount - 1) As Object
                        rd.GetValues(row)
                        raw.Add(row)
                    End While
                    res.Columns = New List(Of ColInfo)
                    For c = 0 To rd.FieldCount - 1
                        Dim ci As ColInfo
                        If decl(c) IsNot Nothing Then
                            ci = Kind(decl(c))
                        Else  ' an expression: typed by its values
                            ' The type of an expression comes from the values returned, so a
                            ' column of only NULLs is nvarchar and a decimal expression computed
                            ' as Double reads back as float; SQL Server gives the expression's own
                            ' type.
                            Dim sutun = c
                            Dim vals = raw.Select(Function(r) r(sutun)).Where(Function(x) x IsNot Nothing AndAlso Not TypeOf x Is DBNull).ToList()
                            ci = New ColInfo With {.Kind = If(vals.Count = 0 OrElse vals.Any(Function(x) TypeOf x Is String OrElse TypeOf x Is Byte()), "S"c,
                                                   If(vals.Any(Function(x) TypeOf x Is Double), "F"c,
                                                   If(vals.All(Function(x) CLng(x) >= Integer.MinValue AndAlso CLng(x) <= Integer.MaxValue), "I"c, "L"c)))}
                            If ci.Kind = "S"c AndAlso vals.Count > 0 AndAlso vals.All(Function(x) TypeOf x Is String AndAlso Regex.IsMatch(CStr(x), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$")) Then ci.Kind = "T"c  ' GETDATE()
                            If ci.Kind = "S"c AndAlso vals.Any(Function(x) x.ToString().Length > 4000) Then ci.MaxChars = -1
                        End If
                        ci.Name = rd.GetName(c)
                        res.Columns.Add(ci)
                    Next
                    For Each r In raw
                        For c = 0 To r.Length - 1 : r(c) = FromStore(r(c), res.Columns(c).Kind) : Next
                        res.Rows.Add(r)
                    Next
                    res.Count = res.Rows.Count : res.HasCount = True
                    Return res
                End Using
            End Using
        Catch ex As SqliteException
            Dim msg = Regex.Replace(ex.Message, "^SQLite Error \d+: '(.*)'\.?$", "$1", RegexOptions.Singleline)
            Dim m = Regex.Match(msg, "no such (table|column): (.+)$")
            If m.Success AndAlso m.Groups(1).Value = "table" Then Throw New SqlError(208, $"Invalid object name '{m.Groups(2).Value}'.")
            If m.Success Then Throw New SqlError(207, $"Invalid column name '{m.Groups(2).Value.Split("."c).Last()}'.")
            ' Every SQLite constraint failure, including NOT NULL, CHECK and foreign key failures,
            ' is reported as 2627; SQL Server uses 515 for NULL into a NOT NULL column and 547 for
            ' CHECK and foreign key conflicts.
            If msg.Contains("constraint failed") Then Throw New SqlError(2627, "Violation of constraint: " & msg & ". The statement has been terminated.")
            If msg.Contains("already exists") Then Throw New SqlError(2714, msg)
            ' Any other SQLite error is reported as 102, the SQL Server number for incorrect
            ' syntax, whatever its cause.
            Throw New SqlError(102, msg)
        End Try
    End Function
End Class
