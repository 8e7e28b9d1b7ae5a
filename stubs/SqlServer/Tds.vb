' Replacement for SQL Server (not to be had here), serving the program's T-SQL on SQLite: the TDS side.
' One client connection as Mono's SqlClient speaks it: PRELOGIN without encryption, LOGIN7 (TDS 7.4),
' SQL batches, RPC (sp_executesql, prepared statements, procedures by name), transaction manager requests, attention, MARS (SMP).
Imports System.IO
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text

Public Class TdsConnection
    Private ReadOnly _net As Stream
    Private ReadOnly _session As Session
    Private _packetSize As Integer = 4096
    Private _mars As Boolean
    Private _wantMars As Boolean
    Private _packetId As Byte
    Private ReadOnly _incoming As New Dictionary(Of Integer, MemoryStream)
    Private ReadOnly _reset As New Dictionary(Of Integer, Boolean)
    Private ReadOnly _sendSeq As New Dictionary(Of Integer, UInteger)
    Private ReadOnly _recvSeq As New Dictionary(Of Integer, UInteger)

    Public Sub New(client As TcpClient, dbPath As String)
        client.NoDelay = True
        _net = client.GetStream()
        _session = New Session(dbPath)
    End Sub

    Public Sub Run()
        Try
            Do
                Dim sid = 0
                Dim pkt As Byte()
                If _mars Then
                    Dim h = ReadExact(16)
                    sid = BitConverter.ToUInt16(h, 2)
                    Dim seq = BitConverter.ToUInt32(h, 8)
                    Select Case h(1)
                        Case 1 : _sendSeq(sid) = 1UI : _recvSeq(sid) = seq : Continue Do
                        Case 2 : Continue Do
                        Case 4 : _incoming.Remove(sid) : _sendSeq.Remove(sid) : Continue Do
                    End Select
                    pkt = ReadExact(CInt(BitConverter.ToUInt32(h, 4)) - 16)
                    _recvSeq(sid) = seq
                    WriteSmp(sid, 2, Array.Empty(Of Byte)())
                Else
                    Dim h = ReadExact(8)
                    pkt = h.Concat(ReadExact(h(2) * 256 + h(3) - 8)).ToArray()
                End If
                Dim buf As MemoryStream = Nothing
                If Not _incoming.TryGetValue(sid, buf) Then
                    buf = New MemoryStream() : _incoming(sid) = buf : _reset(sid) = (pkt(1) And 8) <> 0
                End If
                buf.Write(pkt, 8, pkt.Length - 8)
                If (pkt(1) And 1) <> 0 Then
                    _incoming.Remove(sid)
                    Dispatch(sid, pkt(0), buf.ToArray(), _reset(sid))
                End If
            Loop
        Catch ex As EndOfStreamException
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine(ex)
        Finally
            _session.Close()
            _net.Dispose()
        End Try
    End Sub

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim r = _net.Read(b, got, n - got)
            If r = 0 Then Throw New EndOfStreamException()
            got += r
        End While
        Return b
    End Function

    Private Sub WriteSmp(sid As Integer, flags As Byte, data As Byte())
        Dim h(15) As Byte
        h(0) = &H53 : h(1) = flags
        BitConverter.GetBytes(CUShort(sid)).CopyTo(h, 2)
        BitConverter.GetBytes(CUInt(16 + data.Length)).CopyTo(h, 4)
        Dim seq As UInteger = 0
        _sendSeq.TryGetValue(sid, seq)
        If flags = 8 Then _sendSeq(sid) = seq + 1UI
        BitConverter.GetBytes(seq).CopyTo(h, 8)
        BitConverter.GetBytes(_recvSeq(sid) + 16UI).CopyTo(h, 12)
        _net.Write(h, 0, 16)
        _net.Write(data, 0, data.Length)
    End Sub

    ''' <summary>Sends one TDS message, split into packets of the agreed size.</summary>
    Private Sub Send(sid As Integer, type As Byte, payload As Byte())
        Dim pos = 0
        Do
            Dim n = Math.Min(_packetSize - 8, payload.Length - pos)
            Dim p(n + 7) As Byte
            p(0) = type : p(1) = If(pos + n >= payload.Length, CByte(1), CByte(0))
            p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And 255)
            ' Bytes 4 and 5 of each packet header, the SPID, stay zero here, whereas SQL Server
            ' puts the session's SPID there.
            _packetId = CByte((_packetId + 1) And 255) : p(6) = _packetId
            Array.Copy(payload, pos, p, 8, n)
            If _mars Then WriteSmp(sid, 8, p) Else _net.Write(p, 0, p.Length)
            pos += n
        Loop While pos < payload.Length
        _net.Flush()
    End Sub

    Private Shared ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("SQLSERVER_TRACE") = "1"

    Private Sub Dispatch(sid As Integer, type As Byte, data As Byte(), reset As Boolean)
        If Trace Then Console.WriteLine("<- sid " & sid & " type " & type & " len " & data.Length & If(type = 1, " " & Encoding.Unicode.GetString(data, SkipHeaders(data), data.Length - SkipHeaders(data)), ""))
        Dim t As New Tokens()
        _session.Out = t
        If reset Then _session.ResetState() : t.EnvChange(18, Array.Empty(Of Byte)(), Array.Empty(Of Byte)())
        Select Case type
            Case &H12 : Prelogin(sid, data) : Return
            Case &H10 : Login(t, data)
            Case 6 : t.Done(&HFD, &H20, 0, 0)
            Case 1
                Dim p = SkipHeaders(data)
                _session.RunBatch(Encoding.Unicode.GetString(data, p, data.Length - p), Nothing)
            Case 3 : Rpc(t, data)
            Case 14 : TransactionRequest(t, data)
            Case Else
                t.ErrorToken(50000, 20, "Unsupported TDS message type " & type)
                t.Done(&HFD, 2, 0, 0)
        End Select
        Send(sid, 4, t.ToArray())
        ' the client goes over to SMP once it has its LOGINACK
        If type = &H10 Then _mars = _wantMars
    End Sub

    Private Sub Prelogin(sid As Integer, data As Byte())
        Dim wantMars = False
        Dim i = 0
        While data(i) <> &HFF
            Dim off = data(i + 1) * 256 + data(i + 2)
            If data(i) = 4 AndAlso data(i + 3) * 256 + data(i + 4) > 0 Then wantMars = data(off) = 1
            i += 5
        End While
        ' options: version, encryption (not supported), instance, thread id, MARS
        Dim values = {New Byte() {14, 0, 12, 28, 0, 0}, New Byte() {2}, New Byte() {0}, Array.Empty(Of Byte)(), New Byte() {If(wantMars, CByte(1), CByte(0))}}
        Dim ms As New MemoryStream()
        Dim off2 = values.Length * 5 + 1
        For k = 0 To values.Length - 1
            ms.WriteByte(CByte(k)) : ms.WriteByte(CByte(off2 >> 8)) : ms.WriteByte(CByte(off2 And 255))
            ms.WriteByte(0) : ms.WriteByte(CByte(values(k).Length))
            off2 += values(k).Length
        Next
        ms.WriteByte(&HFF)
        For Each v In values : ms.Write(v, 0, v.Length) : Next
        Send(sid, 4, ms.ToArray())
        _wantMars = wantMars
    End Sub

    Private Sub Login(t As Tokens, data As Byte())
        ' Neither the login name nor the password is checked, and any database name is taken as
        ' given. SQL Server refuses a wrong login with error 18456 and a database it does not have
        ' with error 4060.
        Dim size = BitConverter.ToInt32(data, 8)
        Dim dbOff = BitConverter.ToUInt16(data, 68), dbLen = BitConverter.ToUInt16(data, 70)
        Dim db = Encoding.Unicode.GetString(data, dbOff, dbLen * 2)
        If db = "" Then db = "master"
        _session.DatabaseName = db
        t.EnvChange(1, Tokens.BVarChar(db), Tokens.BVarChar("master"))
        t.EnvChange(7, Tokens.Collation, Array.Empty(Of Byte)())
        If size >= 512 AndAlso size <= 32767 Then
            t.EnvChange(4, Tokens.BVarChar(size.ToString()), Tokens.BVarChar(_packetSize.ToString()))
        End If
        Dim ack As New Tokens()
        ack.B(1) : ack.Bytes({&H74, 0, 0, 4}) : ack.Bytes(Tokens.BVarChar("Microsoft SQL Server")) : ack.Bytes({14, 0, 12, 28})
        Dim body = ack.ToArray()
        t.B(&HAD) : t.U16(body.Length) : t.Bytes(body)
        t.Done(&HFD, 0, 0, 0)
        If size >= 512 AndAlso size <= 32767 Then _packetSize = size
    End Sub

    ''' <summary>Batches, RPC and transaction requests start with ALL_HEADERS (TDS 7.2 and later).</summary>
    Private Shared Function SkipHeaders(data As Byte()) As Integer
        Return BitConverter.ToInt32(data, 0)
    End Function

    Private Sub TransactionRequest(t As Tokens, data As Byte())
        Dim p = SkipHeaders(data)
        Dim kind = BitConverter.ToUInt16(data, p)
        Select Case kind
            ' The isolation level and transaction name that follow the kind are not read or passed
            ' on here. SQL Server applies the isolation level the request names.
            Case 5 : _session.BeginTran(True)
            Case 7 : _session.CommitTran(True)
            Case 8 : _session.RollbackTran(True)
            ' A save request (kind 9) gets a plain DONE and marks no savepoint, whereas SQL Server
            ' saves one under the name the request carries.
            Case 9
            Case Else
                t.ErrorToken(8501, 16, "Distributed transactions are not supported by this server.")
                t.Done(&HFD, 2, 0, 0)
                Return
        End Select
        t.Done(&HFD, 0, 0, 0)
    End Sub

    ''' <summary>RPC: sp_executesql and the prepared-statement procedures (by id or name) or a procedure of the database by name.</summary>
    Private Sub Rpc(t As Tokens, data As Byte())
        Dim r As New Reader(data, SkipHeaders(data))
        Dim nameLen = r.U16()
        Dim name As String
        If nameLen = &HFFFF Then
            Dim id = r.U16()
            name = If(id >= 10 AndAlso id <= 15, {"sp_executesql", "sp_prepare", "sp_execute", "sp_prepexec", "sp_prepexecrpc", "sp_unprepare"}(id - 10), "sp_#" & id)
        Else
            name = r.Str(nameLen)
        End If
        ' The option flags are skipped, so a request to leave out column metadata is not honoured
        ' as SQL Server honours it.
        r.U16()
        Dim params As New List(Of Variable)
        While r.Pos < data.Length AndAlso data(r.Pos) <> &H80 AndAlso data(r.Pos) <> &HFF
            Dim pn = r.Str(r.B())
            Dim status = r.B()
            Dim v = r.TypedValue()
            v.Name = pn : v.IsOutput = (status And 1) <> 0
            params.Add(v)
        End While
        _session.RunRpc(name, params)
    End Sub
End Class

''' <summary>Reads the values of an RPC request.</summary>
Public Class Reader
    Private ReadOnly _d As Byte()
    Public Pos As Integer

    Public Sub New(d As Byte(), pos As Integer)
        _d = d : Me.Pos = pos
    End Sub

    Public Function B() As Integer
        Pos += 1 : Return _d(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(_d, Pos - 2)
    End Function
    Public Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(_d, Pos - 4)
    End Function
    Public Function Take(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(_d, Pos, r, 0, n) : Pos += n
        Return r
    End Function
    Public Function Str(chars As Integer) As String
        Pos += chars * 2 : Return Encoding.Unicode.GetString(_d, Pos - chars * 2, chars * 2)
    End Function

    Private Function Plp() As Byte()
        Dim total = BitConverter.ToUInt64(_d, Pos) : Pos += 8
        If total = UInt64.MaxValue Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(_d, Pos, n) : Pos += n
        Loop
        Return ms.ToArray()
    End Function

    ''' <summary>TYPE_INFO and value of one parameter, as a variable with its SQL type and stored value.</summary>
    Public Function TypedValue() As Variable
        Dim tt = B()
        Dim v As New Variable()
        Dim len As Integer
        Select Case tt
            Case &H26, &H30, &H34, &H38, &H7F ' INTN and fixed ints
                Dim max = If(tt = &H26, B(), If(tt = &H30, 1, If(tt = &H34, 2, If(tt = &H38, 4, 8))))
                len = If(tt = &H26, B(), max)
                v.Type = SqlType.Parse(If(max = 1, "tinyint", If(max = 2, "smallint", If(max = 4, "int", "bigint"))))
                If len > 0 Then
                    Dim raw = Take(len)
                    v.Value = If(len = 1, CLng(raw(0)), If(len = 2, CLng(BitConverter.ToInt16(raw, 0)), If(len = 4, CLng(BitConverter.ToInt32(raw, 0)), BitConverter.ToInt64(raw, 0))))
                End If
            Case &H68, &H32
                If tt = &H68 Then B()
                len = If(tt = &H68, B(), 1)
                v.Type = SqlType.Parse("bit")
                If len > 0 Then v.Value = CLng(Take(1)(0))
            Case &H6A, &H6C
                B() : Dim prec = B(), scale = B()
                v.Type = SqlType.Parse("decimal(" & prec & "," & scale & ")")
                len = B()
                If len > 0 Then
                    Dim sign = B()
                    Dim mag = New BigInteger(Take(len - 1).Concat({CByte(0)}).ToArray())
                    Dim d = CDec(mag.ToString()) / CDec(Math.Pow(10, scale))
                    ' The exact decimal becomes a Double here, so digits beyond a double's
                    ' precision are lost, which SQL Server keeps exactly.
                    v.Value = CDbl(If(sign = 1, d, -d))
                End If
            Case &H6E, &H3C, &H7A
                Dim max = If(tt = &H6E, B(), If(tt = &H3C, 8, 4))
                len = If(tt = &H6E, B(), max)
                ' A 4-byte smallmoney parameter is typed money here, where SQL Server keeps it as
                ' smallmoney.
                v.Type = SqlType.Parse("money")
                If len = 4 Then v.Value = I32() / 10000.0
                If len = 8 Then
                    Dim hi = CLng(I32()), lo = CLng(CUInt(I32() And &HFFFFFFFFL))
                    v.Value = ((hi << 32) Or lo) / 10000.0
                End If
            Case &H6D, &H3B, &H3E
                Dim max = If(tt = &H6D, B(), If(tt = &H3B, 4, 8))
                len = If(tt = &H6D, B(), max)
                ' A 4-byte real parameter is typed float here, where SQL Server keeps it as real.
                v.Type = SqlType.Parse("float")
                If len = 4 Then v.Value = CDbl(BitConverter.ToSingle(Take(4), 0))
                If len = 8 Then v.Value = BitConverter.ToDouble(Take(8), 0)
            Case &H6F, &H3D, &H3A
                Dim max = If(tt = &H6F, B(), If(tt = &H3D, 8, 4))
                len = If(tt = &H6F, B(), max)
                v.Type = SqlType.Parse("datetime")
                If len = 8 Then
                    Dim days = I32(), ticks = CLng(CUInt(I32()))
                    v.Value = Conv.DateText(New DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks * 10 / 3.0)))
                ElseIf len = 4 Then
                    Dim days = U16(), mins = U16()
                    v.Value = Conv.DateText(New DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins))
                End If
            ' A date parameter is typed datetime here, where SQL Server keeps it as date.
            Case &H28
                v.Type = SqlType.Parse("datetime")
                len = B()
                If len = 3 Then
                    Dim raw = Take(3)
                    v.Value = Conv.DateText(New DateTime(1, 1, 1).AddDays(raw(0) Or (raw(1) << 8) Or (raw(2) << 16)))
                End If
            ' A datetime2 parameter is typed datetime here, and its scale drops out of the type.
            ' SQL Server keeps it as datetime2 with its scale.
            Case &H2A
                Dim scale = B()
                v.Type = SqlType.Parse("datetime")
                len = B()
                If len > 0 Then
                    Dim raw = Take(len)
                    Dim tlen = len - 3
                    Dim tm As Long = 0
                    For k = tlen - 1 To 0 Step -1 : tm = (tm << 8) Or raw(k) : Next
                    Dim days = raw(tlen) Or (CInt(raw(tlen + 1)) << 8) Or (CInt(raw(tlen + 2)) << 16)
                    v.Value = Conv.DateText(New DateTime(1, 1, 1).AddDays(days).AddTicks(tm * CLng(Math.Pow(10, 7 - scale))))
                End If
            Case &H24
                B() : len = B()
                v.Type = SqlType.Parse("uniqueidentifier")
                If len = 16 Then v.Value = New Guid(Take(16)).ToString().ToUpperInvariant()
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD
                Dim max = U16()
                Dim isText = tt <> &HA5 AndAlso tt <> &HAD
                Dim unicode = tt = &HE7 OrElse tt = &HEF
                If isText Then Take(5)
                Dim raw As Byte()
                If max = &HFFFF Then
                    raw = Plp()
                Else
                    len = U16()
                    raw = If(len = &HFFFF, Nothing, Take(len))
                End If
                Dim n = If(max = &HFFFF, "max", CStr(If(unicode, max \ 2, max)))
                ' Fixed-length char, nchar and binary parameters are typed varchar, nvarchar and
                ' varbinary here. SQL Server keeps them fixed-length and blank- or zero-padded.
                v.Type = SqlType.Parse(If(isText, If(unicode, "nvarchar(", "varchar(") & n & ")", "varbinary(" & n & ")"))
                If raw IsNot Nothing Then v.Value = If(isText, CObj(If(unicode, Encoding.Unicode, Conv.Latin).GetString(raw)), raw)
            Case &H23, &H63, &H22
                I32()
                If tt <> &H22 Then Take(5)
                len = I32()
                v.Type = SqlType.Parse(If(tt = &H22, "varbinary(max)", If(tt = &H63, "nvarchar(max)", "varchar(max)")))
                If len >= 0 Then
                    Dim raw = Take(len)
                    v.Value = If(tt = &H22, CObj(raw), If(tt = &H63, Encoding.Unicode, Conv.Latin).GetString(raw))
                End If
            Case Else
                Throw New SqlError(8016, "The incoming RPC request has a parameter of TDS type " & tt & " that this server does not take.")
        End Select
        Return v
    End Function
End Class

''' <summary>The token stream of one response.</summary>
Public Class Tokens
    Private ReadOnly _ms As New MemoryStream()
    Private _lastDone As Integer = -1
    Public Shared ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}

    Public Sub B(v As Integer)
        _ms.WriteByte(CByte(v And 255))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Public Sub Bytes(b As Byte())
        _ms.Write(b, 0, b.Length)
    End Sub
    Public Function ToArray() As Byte()
        Return _ms.ToArray()
    End Function

    Public Shared Function BVarChar(s As String) As Byte()
        Return {CByte(s.Length)}.Concat(Encoding.Unicode.GetBytes(s)).ToArray()
    End Function
    Private Sub UsVarChar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub EnvChange(type As Integer, newValue As Byte(), oldValue As Byte())
        Dim isBytes = type = 7 OrElse type = 8 OrElse type = 9 OrElse type = 10 OrElse type = 18
        B(&HE3) : U16(1 + newValue.Length + oldValue.Length + If(isBytes, 2, 0))
        B(type)
        If isBytes Then B(newValue.Length)
        Bytes(newValue)
        If isBytes Then B(oldValue.Length)
        Bytes(oldValue)
    End Sub

    ''' <summary>Whether the stream ends with a DONE token (a response must).</summary>
    Public ReadOnly Property EndsWithDone As Boolean
        Get
            Return _lastDone >= 0 AndAlso _lastDone + 13 = _ms.Length
        End Get
    End Property

    Public Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        If _lastDone >= 0 Then _ms.GetBuffer()(_lastDone + 1) = CByte(_ms.GetBuffer()(_lastDone + 1) Or 1)
        _lastDone = CInt(_ms.Length)
        B(token) : U16(status) : U16(curCmd) : Bytes(BitConverter.GetBytes(count))
    End Sub

    Public Sub ErrorToken(number As Integer, severity As Integer, message As String, Optional token As Integer = &HAA)
        Dim body As New Tokens()
        body.I32(number) : body.B(1) : body.B(severity) : body.UsVarChar(message)
        body.Bytes(BVarChar("DorvoRio")) : body.Bytes(BVarChar("")) : body.I32(1)
        Dim a = body.ToArray()
        B(token) : U16(a.Length) : Bytes(a)
    End Sub

    Public Sub ReturnStatus(v As Integer)
        B(&H79) : I32(v)
    End Sub

    ''' <summary>An output parameter's value (RETURNVALUE).</summary>
    Public Sub ReturnValue(ordinal As Integer, name As String, t As SqlType, value As Object)
        B(&HAC) : U16(ordinal) : Bytes(BVarChar(name)) : B(1) : I32(0) : U16(0)
        Dim col As New Column With {.Name = name, .Type = t}
        TypeInfo(col) : WriteValue(col, value)
    End Sub

    Public Sub Columns(cols As List(Of Column))
        B(&H81) : U16(cols.Count)
        For Each c In cols
            I32(0) : U16(&H9)
            TypeInfo(c)
            Bytes(BVarChar(c.Name))
        Next
    End Sub

    Private Sub TypeInfo(c As Column)
        Dim t = c.Type
        Select Case t.Kind
            Case "tinyint" : B(&H26) : B(1)
            Case "smallint" : B(&H26) : B(2)
            Case "int" : B(&H26) : B(4)
            Case "bigint" : B(&H26) : B(8)
            Case "bit" : B(&H68) : B(1)
            Case "decimal" : B(&H6A) : B(17) : B(t.Prec) : B(t.Scale)
            Case "money" : B(&H6E) : B(8)
            Case "float" : B(&H6D) : B(8)
            Case "datetime" : B(&H6F) : B(8)
            Case "uniqueidentifier" : B(&H24) : B(16)
            Case "varbinary"
                B(&HA5) : U16(If(c.Plp, &HFFFF, Math.Max(1, t.Len)))
            ' Every other kind goes out as nvarchar with the one fixed collation, varchar and char
            ' included. SQL Server sends varchar as a single-byte type with the column's own
            ' collation.
            Case Else
                B(&HE7) : U16(If(c.Plp, &HFFFF, Math.Max(2, t.Len * 2))) : Bytes(Collation)
        End Select
    End Sub

    Public Sub Row(cols As List(Of Column), values As Object())
        B(&HD1)
        For i = 0 To cols.Count - 1 : WriteValue(cols(i), values(i)) : Next
    End Sub

    ''' <summary>Writes one value given in its stored form (SQLite's) as the column's TDS type.</summary>
    Private Sub WriteValue(c As Column, v As Object)
        Dim t = c.Type
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case t.Kind
            Case "tinyint", "smallint", "int", "bigint"
                Dim n = If(t.Kind = "tinyint", 1, If(t.Kind = "smallint", 2, If(t.Kind = "int", 4, 8)))
                If isNull Then B(0) : Return
                Dim l = CLng(Conv.ToType(v, t))
                B(n) : Bytes(BitConverter.GetBytes(l).Take(n).ToArray())
            Case "bit"
                If isNull Then B(0) Else B(1) : B(CInt(Conv.ToType(v, t)))
            Case "decimal"
                If isNull Then B(0) : Return
                Dim d = Math.Round(CDec(CDbl(Conv.ToType(v, t))), Math.Min(t.Scale, 28), MidpointRounding.AwayFromZero)
                Dim mag = BigInteger.Parse(Math.Abs(d).ToString("F" & t.Scale, Globalization.CultureInfo.InvariantCulture).Replace(".", ""))
                Dim raw = mag.ToByteArray()
                B(17) : B(If(d < 0, 0, 1))
                Dim b16(15) As Byte
                Array.Copy(raw, b16, Math.Min(16, raw.Length))
                Bytes(b16)
            Case "money"
                If isNull Then B(0) : Return
                Dim l = CLng(Math.Round(CDec(CDbl(Conv.ToType(v, t))) * 10000D))
                B(8) : I32(CInt(l >> 32)) : Bytes(BitConverter.GetBytes(CUInt(l And &HFFFFFFFFL)))
            Case "float"
                If isNull Then B(0) Else B(8) : Bytes(BitConverter.GetBytes(CDbl(Conv.ToType(v, t))))
            Case "datetime"
                If isNull Then B(0) : Return
                Dim d = Conv.ParseDate(CStr(Conv.ToType(v, t)))
                Dim days = CInt(Math.Floor((d.Date - New DateTime(1900, 1, 1)).TotalDays))
                B(8) : I32(days) : Bytes(BitConverter.GetBytes(CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))))
            Case "uniqueidentifier"
                If isNull Then B(0) Else B(16) : Bytes(Guid.Parse(CStr(v)).ToByteArray())
            Case Else
                Dim raw As Byte() = Nothing
                If Not isNull Then raw = If(t.Kind = "varbinary", If(TryCast(v, Byte()), Encoding.Unicode.GetBytes(Conv.ToText(v))), Encoding.Unicode.GetBytes(Conv.ToText(v)))
                If c.Plp Then
                    If raw Is Nothing Then Bytes(BitConverter.GetBytes(UInt64.MaxValue)) : Return
                    Bytes(BitConverter.GetBytes(CULng(raw.Length)))
                    If raw.Length > 0 Then I32(raw.Length) : Bytes(raw)
                    I32(0)
                Else
                    If raw Is Nothing Then U16(&HFFFF) Else U16(raw.Length) : Bytes(raw)
                End If
        End Select
    End Sub
End Class

''' <summary>A result column: name, SQL type, and whether its values go as PLP (max types).</summary>
Public Class Column
    Public Name As String
    Public Type As SqlType
    Public Plp As Boolean
End Class
