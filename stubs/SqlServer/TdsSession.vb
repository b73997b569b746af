' Stand-in for SQL Server: one client connection speaking TDS 7.4 — PRELOGIN (no encryption),
' LOGIN7, SQL batches, RPC sp_executesql with typed parameters, ATTENTION, and begin, commit and
' rollback of a local transaction — over an Engine.
Imports System.IO
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text

Public Class TdsSession
    Private ReadOnly Client As TcpClient, Net As Stream
    Private ReadOnly Out As New MemoryStream
    Private PacketSize As Integer = 4096, Spid As Integer, Eng As Engine, InTransaction As Boolean
    Private Shared NextSpid As Integer = 51
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' SQL_Latin1_General_CP1_CI_AS
    Private Shared ReadOnly Uni As Encoding = Encoding.Unicode

    Sub New(client As TcpClient)
        Me.Client = client : Net = client.GetStream()
        Spid = Threading.Interlocked.Increment(NextSpid)
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Integer
                Dim data = ReadMessage(type)
                If data Is Nothing Then Exit Do
                Select Case type
                    Case 18 : PreLogin()
                    Case 16 : Login(data)
                    Case 1 : Dim p = SkipHeaders(data) : Exec(Uni.GetString(data, p, data.Length - p), New Dictionary(Of String, Object), False)
                    Case 3 : Rpc(data)
                    ' ATTENTION is acknowledged at once with the DONE attention bit. Each request
                    ' runs to its end before the next message is read, so nothing is cancelled,
                    ' whereas SQL Server first stops the running request.
                    Case 6 : Done(&HFD, &H20, 0, 0)
                    Case 14 : Transaction(data)
                    Case Else : ErrorTok(40000, $"The stand-in does not support TDS message type {type}.") : Done(&HFD, 2, 0, 0)
                End Select
                Flush()
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine($"spid {Spid}: {ex}")
        Finally
            Eng?.Dispose()
            Client.Close()
        End Try
    End Sub

    ' ---- packets -------------------------------------------------------------------------------

    Private Function ReadMessage(ByRef type As Integer) As Byte()
        Dim msg As New MemoryStream, hdr(7) As Byte
        Do
            If Not ReadExact(hdr, 8) Then Return Nothing
            type = hdr(0)
            Dim len = (CInt(hdr(2)) << 8) Or hdr(3)
            Dim body(len - 9) As Byte
            If Not ReadExact(body, len - 8) Then Return Nothing
            msg.Write(body, 0, body.Length)
            If (hdr(1) And 1) <> 0 Then Return msg.ToArray()   ' EOM; the reset-connection bit is ignored
        Loop
    End Function

    Private Function ReadExact(buf As Byte(), n As Integer) As Boolean
        Dim got = 0
        While got < n
            Dim r = Net.Read(buf, got, n - got)
            If r <= 0 Then Return False
            got += r
        End While
        Return True
    End Function

    ' Sends what was written to Out as tabular-result packets no larger than the packet size.
    Private Sub Flush()
        Dim all = Out.ToArray(), pos = 0, id = 1
        Out.SetLength(0)
        Do
            Dim n = Math.Min(PacketSize - 8, all.Length - pos)
            Dim pkt(n + 7) As Byte
            pkt(0) = 4 : pkt(1) = If(pos + n >= all.Length, CByte(1), CByte(0))
            pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And &HFF)
            pkt(4) = CByte(Spid >> 8) : pkt(5) = CByte(Spid And &HFF) : pkt(6) = CByte(id And &HFF)
            Array.Copy(all, pos, pkt, 8, n)
            Net.Write(pkt, 0, pkt.Length)
            pos += n : id += 1
        Loop While pos < all.Length
        Net.Flush()
    End Sub

    Private Sub B(v As Integer)
        Out.WriteByte(CByte(v And &HFF))
    End Sub
    Private Sub W(bytes As Byte())
        Out.Write(bytes, 0, bytes.Length)
    End Sub
    Private Sub U16(v As Integer)
        W(BitConverter.GetBytes(CUShort(v And &HFFFF)))
    End Sub
    Private Sub I32(v As Integer)
        W(BitConverter.GetBytes(v))
    End Sub
    Private Sub I64(v As Long)
        W(BitConverter.GetBytes(v))
    End Sub
    Private Sub BVar(s As String)
        B(s.Length) : W(Uni.GetBytes(s))
    End Sub

    ' ---- login ---------------------------------------------------------------------------------

    Private Sub PreLogin()
        ' VERSION, ENCRYPTION = ENCRYPT_NOT_SUP, INSTOPT = matched, MARS = off.
        Dim opts = {(0, New Byte() {16, 0, 0, 0, 0, 0}), (1, New Byte() {2}), (2, New Byte() {0}), (4, New Byte() {0})}
        Dim off = opts.Length * 5 + 1
        For Each o In opts
            B(o.Item1) : B(off >> 8) : B(off) : B(0) : B(o.Item2.Length) : off += o.Item2.Length
        Next
        B(&HFF)
        For Each o In opts : W(o.Item2) : Next
    End Sub

    ''' <summary>
    ''' The user name and password in LOGIN7 are never read, so any client gets in if its catalog
    ''' opens; SQL Server checks the credentials and fails the login otherwise.
    ''' </summary>
    Private Sub Login(d As Byte())
        Dim str = Function(at As Integer) Uni.GetString(d, BitConverter.ToUInt16(d, at), BitConverter.ToUInt16(d, at + 2) * 2)
        Dim size = BitConverter.ToInt32(d, 8)
        Dim db = str(68)
        If db = "" Then db = Program.DefaultCatalog
        Try
            Eng = New Engine(db)
        Catch ex As Exception
            ErrorTok(4060, $"Cannot open database ""{db}"" requested by the login. The login failed. ({ex.Message})", 11)
            Done(&HFD, 2, 0, 0)
            Return
        End Try
        EnvChange(1, db, "master")
        B(&HE3) : U16(8) : B(7) : B(5) : W(Collation) : B(0)
        Dim prog = "Microsoft SQL Server"
        ' LOGINACK always claims TDS 7.4 and a fixed server version whatever the client asked for;
        ' SQL Server answers with the TDS version it agrees with the client.
        B(&HAD) : U16(10 + prog.Length * 2) : B(1) : W({&H74, 0, 0, 4}) : BVar(prog) : W({16, 0, 16, 0})
        PacketSize = If(size >= 512 AndAlso size <= 32767, size, 4096)
        EnvChange(4, PacketSize.ToString(), "4096")
        Done(&HFD, 0, 0, 0)
    End Sub

    Private Sub EnvChange(type As Integer, nv As String, ov As String)
        B(&HE3) : U16(3 + 2 * (nv.Length + ov.Length)) : B(type) : BVar(nv) : BVar(ov)
    End Sub

    ' ---- requests ------------------------------------------------------------------------------

    Private Shared Function SkipHeaders(d As Byte()) As Integer
        ' A request without a usable ALL_HEADERS block is taken as having none; TDS 7.2 and later
        ' make that block mandatory for batches, RPC and transaction requests.
        If d.Length >= 4 Then
            Dim total = BitConverter.ToInt32(d, 0)
            If total >= 4 AndAlso total <= d.Length AndAlso total < 1000 Then Return total
        End If
        Return 0
    End Function

    Private Sub Rpc(d As Byte())
        Dim p = SkipHeaders(d)
        Dim nameLen = BitConverter.ToUInt16(d, p), proc As String
        p += 2
        If nameLen = &HFFFF Then
            Dim id = BitConverter.ToUInt16(d, p) : p += 2
            proc = If(id = 10, "sp_executesql", "procid " & id)
        Else
            proc = Uni.GetString(d, p, nameLen * 2) : p += nameLen * 2
        End If
        p += 2  ' option flags
        Dim values As New List(Of Object), prms As New Dictionary(Of String, Object)
        While p < d.Length AndAlso d(p) < &H80
            Dim nl = d(p), name = Uni.GetString(d, p + 1, nl * 2)
            ' Status flags are skipped, so output parameters never come back; SQL Server returns
            ' them in RETURNVALUE tokens.
            p += 2 + nl * 2   ' name and status flags
            Dim v = ReadValue(d, p)
            values.Add(v)
            If name <> "" Then prms(name.ToLowerInvariant()) = v
        End While
        ' Only sp_executesql runs, by name or procedure id 10; any other procedure gets error
        ' 2812, where SQL Server would execute it.
        If Not proc.ToLowerInvariant().EndsWith("sp_executesql") OrElse values.Count = 0 Then
            ErrorTok(2812, $"Could not find stored procedure '{proc}'.") : Done(&HFE, 2, 0, 0)
            Return
        End If
        Exec(CStr(values(0)), prms, True)
    End Sub

    ' A transaction manager request: begin (5), commit (7) or rollback (8) of a local transaction,
    ' run as the same statement on the catalog's SQLite connection.
    Private Sub Transaction(d As Byte())
        Dim request = BitConverter.ToUInt16(d, SkipHeaders(d))
        ' Only begin, commit and rollback are served; save points and other transaction-manager
        ' requests, which SQL Server supports, get error 3902.
        If Eng Is Nothing OrElse (request <> 5 AndAlso request <> 7 AndAlso request <> 8) OrElse (request = 5) = InTransaction Then
            ErrorTok(3902, $"The transaction request {request} does not fit the session's transaction state.") : Done(&HFD, 2, 0, 0)
            Return
        End If
        Using cmd = Eng.Conn.CreateCommand()
            cmd.CommandText = If(request = 5, "BEGIN", If(request = 7, "COMMIT", "ROLLBACK"))
            cmd.ExecuteNonQuery()
        End Using
        InTransaction = request = 5
        ' ENVCHANGE 8 gives the new transaction's descriptor; 9 and 10 name the one that ended.
        Dim descriptor = BitConverter.GetBytes(CLng(Spid))
        B(&HE3) : U16(11)
        If request = 5 Then B(8) : B(8) : W(descriptor) : B(0) Else B(If(request = 7, 9, 10)) : B(0) : B(8) : W(descriptor)
        Done(&HFD, 0, 0, 0)
    End Sub

    ' Reads one typed RPC parameter value (TYPE_INFO then the value) and moves p past it.
    Private Shared Function ReadValue(d As Byte(), ByRef p As Integer) As Object
        Dim t = d(p) : p += 1
        Dim fixedLen = 0
        Select Case t
            Case &H30, &H32 : fixedLen = 1
            Case &H34 : fixedLen = 2
            Case &H38, &H3B, &H3A, &H7A : fixedLen = 4
            Case &H7F, &H3E, &H3D, &H3C : fixedLen = 8
            Case &H1F : Return Nothing
        End Select
        If fixedLen > 0 Then
            Dim v = Decode(t, d, p, fixedLen, 0) : p += fixedLen : Return v
        End If
        Dim scale = 0, coll = False
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24, &H25, &H2D, &H27, &H2F : p += 1
            Case &H6A, &H6C, &H37, &H3F : scale = d(p + 2) : p += 3
            Case &H28
            Case &H29, &H2A, &H2B : scale = d(p) : p += 1
            Case &HA5, &HAD, &HA7, &HAF, &HE7, &HEF
                Dim max = BitConverter.ToUInt16(d, p) : p += 2
                If t = &HA7 OrElse t = &HAF OrElse t = &HE7 OrElse t = &HEF Then p += 5
                If max = &HFFFF Then Return ReadPlp(t, d, p)
                Dim n = BitConverter.ToUInt16(d, p) : p += 2
                If n = &HFFFF Then Return Nothing
                Dim sv = Decode(t, d, p, n, 0) : p += n : Return sv
            Case &H22, &H23, &H63
                p += 4 : If t <> &H22 Then p += 5
                Dim n = BitConverter.ToInt32(d, p) : p += 4
                If n < 0 Then Return Nothing
                Dim sv = Decode(t, d, p, n, 0) : p += n : Return sv
            Case &HF1 : p += 1 : Return ReadPlp(&HE7, d, p)
            Case Else : Throw New SqlError(8016, $"The stand-in cannot read parameter type 0x{t:X2}.")
        End Select
        Dim len = d(p) : p += 1
        If len = 0 AndAlso t <> &HA5 AndAlso t <> &H27 Then Return Nothing
        Dim r = Decode(t, d, p, len, scale) : p += len
        Return r
    End Function

    Private Shared Function ReadPlp(t As Byte, d As Byte(), ByRef p As Integer) As Object
        Dim total = BitConverter.ToUInt64(d, p) : p += 8
        If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = BitConverter.ToInt32(d, p) : p += 4
            If n = 0 Then Exit Do
            ms.Write(d, p, n) : p += n
        Loop
        Dim b = ms.ToArray()
        Return Decode(t, b, 0, b.Length, 0)
    End Function

    Private Shared Function Decode(t As Byte, d As Byte(), p As Integer, n As Integer, scale As Integer) As Object
        Select Case t
            Case &H30, &H32, &H34, &H38, &H7F, &H26, &H68
                Dim v As Long = If(n = 1, d(p), If(n = 2, BitConverter.ToInt16(d, p), If(n = 4, BitConverter.ToInt32(d, p), BitConverter.ToInt64(d, p))))
                Return If(t = &H32 OrElse t = &H68, CObj(v <> 0), If(n = 8, CObj(v), CObj(CInt(v))))
            Case &H3B, &H3E, &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(d, p)), BitConverter.ToDouble(d, p))
            Case &H3C, &H7A, &H6E
                Dim raw = If(n = 4, BitConverter.ToInt32(d, p), (CLng(BitConverter.ToInt32(d, p)) << 32) Or BitConverter.ToUInt32(d, p + 4))
                Return CDec(raw) / 10000D
            Case &H3D, &H3A, &H6F
                If n = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, p)).AddMinutes(BitConverter.ToUInt16(d, p + 2))
                Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(d, p)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(d, p + 4) / 0.3))
            Case &H6A, &H6C, &H37, &H3F
                Dim mag = New BigInteger(d.Skip(p + 1).Take(n - 1).Concat({CByte(0)}).ToArray())
                Dim v = CDec(mag) / CDec(BigInteger.Pow(10, scale))
                Return If(d(p) = 0, -v, v)
            Case &H28, &H2A, &H2B
                Dim tl = If(t = &H28, 0, If(scale <= 2, 3, If(scale <= 4, 4, 5)))
                Dim dateBytes = d(p + tl) Or (CInt(d(p + tl + 1)) << 8) Or (CInt(d(p + tl + 2)) << 16)
                Dim ticks As Long = 0
                For i = tl - 1 To 0 Step -1 : ticks = (ticks << 8) Or d(p + i) : Next
                Return New Date(1, 1, 1).AddDays(dateBytes).AddTicks(ticks * CLng(Math.Pow(10, 7 - scale)))
            Case &H29
                Dim ticks As Long = 0
                For i = n - 1 To 0 Step -1 : ticks = (ticks << 8) Or d(p + i) : Next
                Return TimeSpan.FromTicks(ticks * CLng(Math.Pow(10, 7 - scale))).ToString()
            Case &HE7, &HEF, &H63 : Return Uni.GetString(d, p, n)
            Case &HA7, &HAF, &H23, &H27, &H2F : Return Encoding.Latin1.GetString(d, p, n)
            Case &H24 : Return New Guid(d.Skip(p).Take(16).ToArray())
            Case Else : Return d.Skip(p).Take(n).ToArray()
        End Select
    End Function

    ' ---- responses -----------------------------------------------------------------------------

    ' Runs the batch, then writes each statement's result and DONE (DONEINPROC inside an RPC).
    Private Sub Exec(sql As String, prms As Dictionary(Of String, Object), rpc As Boolean)
        Dim results As New List(Of ResultSet), err As SqlError = Nothing
        Try
            If Eng Is Nothing Then Throw New SqlError(18456, "Login failed: no login.")
            Eng.Run(sql, prms, AddressOf results.Add)
        Catch ex As SqlError
            err = ex
        Catch ex As Exception
            err = New SqlError(50000, ex.Message)
        End Try
        For k = 0 To results.Count - 1
            Dim r = results(k)
            If r.Columns IsNot Nothing Then WriteRows(r)
            Dim last = Not rpc AndAlso err Is Nothing AndAlso k = results.Count - 1
            Done(If(rpc, &HFF, &HFD), If(r.HasCount, &H10, 0) Or If(last, 0, 1), r.CurCmd, r.Count)
        Next
        If err IsNot Nothing Then
            ErrorTok(err.Number, err.Message)
            Done(If(rpc, &HFE, &HFD), 2, 0, 0)
        ElseIf rpc Then
            B(&H79) : I32(0)
            Done(&HFE, 0, 0, 0)
        ElseIf results.Count = 0 Then
            Done(&HFD, 0, 0, 0)
        End If
    End Sub

    Private Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Private Sub ErrorTok(number As Integer, msg As String, Optional cls As Integer = 16)
        Dim server = "GALNEVIK-STANDIN"
        B(&HAA) : U16(4 + 1 + 1 + 2 + msg.Length * 2 + 1 + server.Length * 2 + 1 + 4)
        I32(number) : B(1) : B(cls)
        U16(msg.Length) : W(Uni.GetBytes(msg))
        BVar(server) : BVar("") : I32(1)
        Console.Error.WriteLine($"spid {Spid}: error {number}: {msg}")
    End Sub

    Private Shared Function DecLen(prec As Integer) As Integer
        Return If(prec <= 9, 5, If(prec <= 19, 9, If(prec <= 28, 13, 17)))
    End Function

    Private Sub WriteRows(r As ResultSet)
        B(&H81) : U16(r.Columns.Count)
        ' Every column is sent as nullable and as intn, bitn, floatn, datetimen, decimaln or
        ' nvarchar whatever its declared type; SQL Server describes each column by its real type.
        For Each c In r.Columns
            I32(0) : U16(1)   ' user type; flags: nullable
            Select Case c.Kind
                Case "I"c : B(&H26) : B(4)
                Case "L"c : B(&H26) : B(8)
                Case "B"c : B(&H68) : B(1)
                Case "F"c : B(&H6D) : B(8)
                Case "T"c : B(&H6F) : B(8)
                Case "D"c : B(&H6A) : B(DecLen(c.Prec)) : B(c.Prec) : B(c.Scale)
                Case Else : B(&HE7) : U16(If(c.MaxChars < 0, &HFFFF, Math.Max(c.MaxChars, 1) * 2)) : W(Collation)
            End Select
            BVar(c.Name)
        Next
        For Each row In r.Rows
            B(&HD1)
            For i = 0 To row.Length - 1
                Dim c = r.Columns(i), v = row(i)
                If v Is Nothing Then
                    If c.Kind <> "S"c Then
                        B(0)
                    ElseIf c.MaxChars < 0 Then
                        I64(-1)
                    Else
                        U16(&HFFFF)
                    End If
                    Continue For
                End If
                Select Case c.Kind
                    Case "I"c : B(4) : I32(CInt(v))
                    Case "L"c : B(8) : I64(CLng(v))
                    Case "B"c : B(1) : B(If(CBool(v), 1, 0))
                    Case "F"c : B(8) : W(BitConverter.GetBytes(CDbl(v)))
                    Case "T"c
                        Dim dt = CDate(v), days = (dt.Date - New Date(1900, 1, 1)).Days
                        Dim ticks = CLng(Math.Round(dt.TimeOfDay.Ticks / 10000000.0 * 300))
                        If ticks >= 300L * 86400 Then days += 1 : ticks = 0
                        B(8) : I32(days) : I32(CInt(ticks))
                    Case "D"c
                        Dim dv = Math.Round(CDec(v), c.Scale, MidpointRounding.AwayFromZero)
                        Dim mag = New BigInteger(Math.Abs(dv)) * BigInteger.Pow(10, c.Scale) +
                                  New BigInteger((Math.Abs(dv) - Decimal.Truncate(Math.Abs(dv))) * CDec(Math.Pow(10, c.Scale)))
                        Dim n = DecLen(c.Prec), bytes(n - 2) As Byte, mb = mag.ToByteArray()
                        Array.Copy(mb, bytes, Math.Min(mb.Length, bytes.Length))
                        B(n) : B(If(dv < 0, 0, 1)) : W(bytes)
                    Case Else
                        Dim sb = Uni.GetBytes(CStr(v))
                        If c.MaxChars >= 0 Then
                            If sb.Length > c.MaxChars * 2 Then ReDim Preserve sb(c.MaxChars * 2 - 1)
                            U16(sb.Length) : W(sb)
                        Else
                            I64(sb.Length)
                            If sb.Length > 0 Then I32(sb.Length) : W(sb)
                            I32(0)
                        End If
                End Select
            Next
        Next
    End Sub
End Class
