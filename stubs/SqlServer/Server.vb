' Stand-in for SQL Server, used only to run this project's code here: it speaks enough TDS 7.4
' on 127.0.0.1 for System.Data.SqlClient (pre-login without TLS, LOGIN7, SQL batches and
' sp_executesql calls) and hands the statements to Database, which keeps them in SQLite.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class Server
    Private ReadOnly _port As Integer
    Private ReadOnly _folder As String
    Private _listener As TcpListener
    Private ReadOnly _clients As New List(Of TcpClient)

    ' Latin1_General_CI_AS, sent with the login and with every text column.
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub New(port As Integer, dataFolder As String)
        _port = port
        _folder = Path.GetFullPath(dataFolder)
    End Sub

    ''' <summary>Starts listening on 127.0.0.1 and returns; clients are served on background threads.</summary>
    Public Sub Start()
        Directory.CreateDirectory(_folder)
        Database.RegisterFunctions()
        _listener = New TcpListener(IPAddress.Loopback, _port)
        _listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        _listener.Start()
        Dim t As New Thread(AddressOf AcceptLoop) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub [Stop]()
        _listener.Stop()
        SyncLock _clients
            For Each c In _clients
                c.Close()
            Next
            _clients.Clear()
        End SyncLock
    End Sub

    Private Sub AcceptLoop()
        Try
            Do
                Dim client = _listener.AcceptTcpClient()
                SyncLock _clients
                    _clients.Add(client)
                End SyncLock
                Dim t As New Thread(Sub() Serve(client)) With {.IsBackground = True}
                t.Start()
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Private Sub Serve(client As TcpClient)
        Dim db As Database = Nothing
        Dim packetSize As Integer = 4096
        Try
            client.NoDelay = True
            Dim stream = client.GetStream()
            Do
                Dim type As Byte
                Dim data = ReadMessage(stream, type)
                If data Is Nothing Then Exit Do
                Dim w As New TdsWriter()
                Select Case type
                    Case &H12 ' PRELOGIN
                        WritePreLogin(w)
                    Case &H10 ' LOGIN7
                        ' Only the packet size and the database name are taken from LOGIN7. The
                        ' user name and password are never read, so no login is refused here,
                        ' while SQL Server checks the credentials.
                        Dim requested = BitConverter.ToInt32(data, 8)
                        Dim catalog = LoginText(data, 68)
                        If catalog = "" Then catalog = "master"
                        db = New Database(_folder, catalog)
                        WriteLoginAck(w, catalog, If(requested >= 512 AndAlso requested <= 32767, requested, packetSize))
                        Send(stream, w, packetSize)
                        If requested >= 512 AndAlso requested <= 32767 Then packetSize = requested ' the answers from now on
                        Continue Do
                    Case &H1, &H3 ' SQL batch, RPC
                        Try
                            If type = &H3 Then
                                WriteRpc(w, db, data)
                            Else
                                Dim r As New TdsReader(data)
                                r.SkipAllHeaders()
                                WriteBatch(w, db.RunBatch(r.Utf16(data.Length - r.Pos), Nothing), False)
                            End If
                        Catch ex As Exception
                            w = New TdsWriter()
                            WriteError(w, ex.Message)
                            WriteDone(w, &HFD, &H2, 0, 0)
                        End Try
                    Case &H6 ' attention
                        WriteDone(w, &HFD, &H20, 0, 0)
                    ' Transaction manager requests land here and get an error; SqlClient sends one
                    ' for SqlConnection.BeginTransaction, and SQL Server would start the
                    ' transaction.
                    Case Else
                        WriteError(w, "The stand-in does not handle TDS packet type " & type & ".")
                        WriteDone(w, &HFD, &H2, 0, 0)
                End Select
                Send(stream, w, packetSize)
            Loop
        Catch ex As Exception
            ' The client went away or the server was stopped.
        Finally
            If db IsNot Nothing Then db.Dispose()
            client.Close()
            SyncLock _clients
                _clients.Remove(client)
            End SyncLock
        End Try
    End Sub

    ' ---- packets ----

    Private Shared Function ReadMessage(s As Stream, ByRef type As Byte) As Byte()
        Dim all As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadFull(s, header, 8) Then Return Nothing
            type = header(0)
            Dim length = (CInt(header(2)) << 8) Or header(3)
            Dim body(length - 9) As Byte
            If Not ReadFull(s, body, length - 8) Then Return Nothing
            all.Write(body, 0, body.Length)
            If (header(1) And 1) = 1 Then Return all.ToArray()
        Loop
    End Function

    Private Shared Function ReadFull(s As Stream, buffer As Byte(), count As Integer) As Boolean
        Dim got = 0
        While got < count
            Dim n = s.Read(buffer, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    Private Shared Sub Send(s As Stream, w As TdsWriter, packetSize As Integer)
        Dim payload = w.ToArray()
        Dim room = packetSize - 8
        Dim offset = 0
        Dim id As Byte = 1
        Do
            Dim n = Math.Min(room, payload.Length - offset)
            Dim last = offset + n >= payload.Length
            Dim packet(n + 7) As Byte
            packet(0) = &H4
            packet(1) = If(last, CByte(1), CByte(0))
            packet(2) = CByte((n + 8) >> 8)
            packet(3) = CByte((n + 8) And &HFF)
            packet(6) = id
            Buffer.BlockCopy(payload, offset, packet, 8, n)
            s.Write(packet, 0, packet.Length)
            offset += n
            id = CByte((id + 1) And &HFF)
            If last Then Exit Do
        Loop
        s.Flush()
    End Sub

    ' ---- login ----

    Private Shared Sub WritePreLogin(w As TdsWriter)
        ' Options: VERSION, ENCRYPTION (2 = not supported, so no TLS), INSTOPT, MARS.
        Dim sizes = {6, 1, 1, 1}
        Dim offset = sizes.Length * 5 + 1
        For i = 0 To sizes.Length - 1
            w.Byte(i)
            w.WordBE(offset)
            w.WordBE(sizes(i))
            offset += sizes(i)
        Next
        w.Byte(&HFF)
        w.Bytes({15, 0, &H7, &HD0, 0, 0})
        w.Byte(2)
        w.Byte(0)
        w.Byte(0)
    End Sub

    Private Shared Function LoginText(data As Byte(), at As Integer) As String
        Dim offset = BitConverter.ToUInt16(data, at)
        Dim chars = BitConverter.ToUInt16(data, at + 2)
        Return Encoding.Unicode.GetString(data, offset, chars * 2)
    End Function

    Private Shared Sub WriteLoginAck(w As TdsWriter, catalog As String, packetSize As Integer)
        WriteEnvChange(w, 1, catalog, "master")
        WriteEnvChange(w, 2, "us_english", "")
        Dim env As New TdsWriter()
        env.Byte(7)
        env.Byte(5)
        env.Bytes(Collation)
        env.Byte(0)
        w.Byte(&HE3)
        w.Word(env.Length)
        w.Bytes(env.ToArray())
        Dim ack As New TdsWriter()
        ack.Byte(1)
        ack.Bytes({&H74, 0, 0, &H4})
        ack.BVarChar("Microsoft SQL Server")
        ack.Bytes({15, 0, &H7, &HD0})
        w.Byte(&HAD)
        w.Word(ack.Length)
        w.Bytes(ack.ToArray())
        WriteEnvChange(w, 4, packetSize.ToString(), "4096")
        WriteDone(w, &HFD, 0, 0, 0)
    End Sub

    Private Shared Sub WriteEnvChange(w As TdsWriter, type As Integer, newValue As String, oldValue As String)
        Dim env As New TdsWriter()
        env.Byte(type)
        env.BVarChar(newValue)
        env.BVarChar(oldValue)
        w.Byte(&HE3)
        w.Word(env.Length)
        w.Bytes(env.ToArray())
    End Sub

    ' ---- requests ----

    Private Shared Sub WriteRpc(w As TdsWriter, db As Database, data As Byte())
        Dim r As New TdsReader(data)
        r.SkipAllHeaders()
        Dim nameLength = r.Word()
        Dim name As String
        If nameLength = &HFFFF Then
            ' Only procedure id 10 is recognised. Calls to other well-known procedures such as
            ' sp_prepexec, or to any named procedure other than sp_executesql, are answered with
            ' the "Could not find stored procedure" error below, while SQL Server runs them.
            name = If(r.Word() = 10, "sp_executesql", "?")
        Else
            name = r.Utf16(nameLength * 2)
        End If
        r.Word() ' option flags
        If Not name.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            WriteError(w, "Could not find stored procedure '" & name & "'.")
            WriteDone(w, &HFE, &H2, 0, 0)
            Return
        End If
        Dim statement As String = Nothing
        Dim parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Dim index = 0
        While r.Pos < data.Length
            Dim paramName = r.Utf16(r.Byte() * 2)
            ' The status flags are skipped and no RETURNVALUE tokens are written. So output
            ' parameters never get values back, while SQL Server sends one token for each output
            ' parameter.
            r.Byte() ' status flags
            Dim value = r.ParamValue()
            If index = 0 Then
                statement = CStr(value)
            ElseIf index > 1 Then
                parameters(paramName) = value
            End If
            index += 1
        End While
        WriteBatch(w, db.RunBatch(statement, parameters), True)
    End Sub

    ' ---- answers ----

    Private Shared Sub WriteBatch(w As TdsWriter, result As BatchResult, inProc As Boolean)
        Dim doneToken = If(inProc, &HFF, &HFD)
        For Each r In result.Results
            If r.Columns IsNot Nothing Then
                WriteColumns(w, r.Columns)
                For Each row In r.Rows
                    w.Byte(&HD1)
                    For c = 0 To r.Columns.Count - 1
                        WriteValue(w, r.Columns(c), row(c))
                    Next
                Next
                WriteDone(w, doneToken, &H11, &HC1, r.Rows.Count)
            ElseIf r.Count >= 0 Then
                WriteDone(w, doneToken, &H11, r.CurCmd, r.Count)
            Else
                WriteDone(w, doneToken, &H1, 0, 0)
            End If
        Next
        Dim status = 0
        If result.ErrorMessage IsNot Nothing Then
            WriteError(w, result.ErrorMessage)
            status = &H2
        End If
        If inProc Then
            w.Byte(&H79) ' RETURNSTATUS
            w.Int(If(status = 0, 0, -6))
            WriteDone(w, &HFE, status, &HE0, 0)
        Else
            WriteDone(w, &HFD, status, 0, 0)
        End If
    End Sub

    Private Shared Sub WriteDone(w As TdsWriter, token As Integer, status As Integer, curCmd As Integer, count As Long)
        w.Byte(token)
        w.Word(status)
        w.Word(curCmd)
        w.Long(count)
    End Sub

    Private Shared Sub WriteError(w As TdsWriter, message As String)
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        Dim e As New TdsWriter()
        e.Int(50000)
        e.Byte(1)
        e.Byte(16)
        e.Word(message.Length)
        e.Bytes(Encoding.Unicode.GetBytes(message))
        e.BVarChar("SqlServerStandIn")
        e.BVarChar("")
        e.Int(1)
        w.Byte(&HAA)
        w.Word(e.Length)
        w.Bytes(e.ToArray())
    End Sub

    Private Shared Sub WriteColumns(w As TdsWriter, columns As List(Of Column))
        w.Byte(&H81)
        w.Word(columns.Count)
        For Each c In columns
            ' Every column is described as nullable with user type 0, whatever the stored column
            ' allows.
            w.Int(0)      ' user type
            w.Word(1)   ' nullable
            Select Case c.Kind
                Case Kind.TinyInt : w.Byte(&H26) : w.Byte(1)
                Case Kind.SmallInt : w.Byte(&H26) : w.Byte(2)
                Case Kind.Int : w.Byte(&H26) : w.Byte(4)
                Case Kind.BigInt : w.Byte(&H26) : w.Byte(8)
                Case Kind.Bit : w.Byte(&H68) : w.Byte(1)
                Case Kind.Float : w.Byte(&H6D) : w.Byte(8)
                ' Decimal columns always report precision 38 rather than the declared precision;
                ' only the scale comes from the column.
                Case Kind.Decimal : w.Byte(&H6A) : w.Byte(17) : w.Byte(38) : w.Byte(c.Scale)
                Case Kind.DateTime : w.Byte(&H6F) : w.Byte(8)
                ' Text and binary columns are always described as nvarchar(max) and
                ' varbinary(max), so clients see those types and lengths instead of the declared
                ' ones. Values are then sent as PLP data: the total length, one chunk and a zero
                ' terminator.
                Case Kind.Text : w.Byte(&HE7) : w.Word(&HFFFF) : w.Bytes(Collation)
                Case Kind.Binary : w.Byte(&HA5) : w.Word(&HFFFF)
            End Select
            w.BVarChar(If(c.Name.Length > 128, c.Name.Substring(0, 128), c.Name))
        Next
    End Sub

    Private Shared Sub WriteValue(w As TdsWriter, c As Column, v As Object)
        If v Is Nothing OrElse v Is DBNull.Value Then
            If c.Kind = Kind.Text OrElse c.Kind = Kind.Binary Then w.Long(-1) Else w.Byte(0)
            Return
        End If
        Select Case c.Kind
            Case Kind.TinyInt : w.Byte(1) : w.Byte(CByte(v))
            Case Kind.SmallInt : w.Byte(2) : w.Bytes(BitConverter.GetBytes(CShort(v)))
            Case Kind.Int : w.Byte(4) : w.Int(CInt(v))
            Case Kind.BigInt : w.Byte(8) : w.Long(CLng(v))
            Case Kind.Bit : w.Byte(1) : w.Byte(If(CBool(v), 1, 0))
            Case Kind.Float : w.Byte(8) : w.Bytes(BitConverter.GetBytes(CDbl(v)))
            Case Kind.Decimal
                Dim d = Decimal.Round(CDec(v), c.Scale)
                Dim whole = Decimal.Truncate(d * CDec(Math.Pow(10, c.Scale)))
                Dim bits = Decimal.GetBits(whole)
                w.Byte(17)
                w.Byte(If(whole < 0, 0, 1))
                w.Int(bits(0)) : w.Int(bits(1)) : w.Int(bits(2)) : w.Int(0)
            Case Kind.DateTime
                Dim d = CDate(v)
                Dim days = CInt((d.Date - New Date(1900, 1, 1)).TotalDays)
                Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                ' A time that rounds past the last 1/300 second of the day is held at 23:59:59.997
                ' on the same date. SQL Server would carry it into the next day.
                If ticks >= 25920000 Then ticks = 25919999
                w.Byte(8) : w.Int(days) : w.Int(CInt(ticks))
            Case Kind.Text, Kind.Binary
                Dim bytes = If(c.Kind = Kind.Text, Encoding.Unicode.GetBytes(CStr(v)), CType(v, Byte()))
                w.Long(bytes.Length)
                If bytes.Length > 0 Then
                    w.Int(bytes.Length)
                    w.Bytes(bytes)
                End If
                w.Int(0)
        End Select
    End Sub
End Class

''' <summary>Little-endian writer for the token stream of an answer.</summary>
Friend Class TdsWriter
    Private ReadOnly _m As New MemoryStream()
    Public ReadOnly Property Length As Integer
        Get
            Return CInt(_m.Length)
        End Get
    End Property
    Public Function ToArray() As Byte()
        Return _m.ToArray()
    End Function
    Public Sub [Byte](v As Integer)
        _m.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub Bytes(b As Byte())
        _m.Write(b, 0, b.Length)
    End Sub
    Public Sub Word(v As Integer)
        Bytes(BitConverter.GetBytes(CUShort(v And &HFFFF)))
    End Sub
    Public Sub WordBE(v As Integer)
        [Byte](v >> 8)
        [Byte](v)
    End Sub
    Public Sub Int(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Public Sub [Long](v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Public Sub BVarChar(s As String)
        [Byte](s.Length)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
End Class

''' <summary>Reader for request payloads, including the typed values of RPC parameters.</summary>
Friend Class TdsReader
    Private ReadOnly _d As Byte()
    Public Pos As Integer

    Public Sub New(data As Byte())
        _d = data
    End Sub

    Public Sub SkipAllHeaders()
        Pos += BitConverter.ToInt32(_d, Pos)
    End Sub

    Public Function [Byte]() As Integer
        Pos += 1
        Return _d(Pos - 1)
    End Function

    Public Function Word() As Integer
        Pos += 2
        Return BitConverter.ToUInt16(_d, Pos - 2)
    End Function

    Public Function Int() As Integer
        Pos += 4
        Return BitConverter.ToInt32(_d, Pos - 4)
    End Function

    Public Function Take(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Buffer.BlockCopy(_d, Pos, b, 0, n)
        Pos += n
        Return b
    End Function

    Public Function Utf16(byteCount As Integer) As String
        Pos += byteCount
        Return Encoding.Unicode.GetString(_d, Pos - byteCount, byteCount)
    End Function

    Private Function UInt(bytes As Byte(), at As Integer, count As Integer) As Long
        Dim v As Long = 0
        For i = count - 1 To 0 Step -1
            v = (v << 8) Or bytes(at + i)
        Next
        Return v
    End Function

    ' Types without a length byte: tinyint, bit, smallint, int, bigint, smalldatetime, real, money,
    ' datetime, float, smallmoney.
    Private Shared ReadOnly FixedLengths As New Dictionary(Of Integer, Integer) From {
        {&H30, 1}, {&H32, 1}, {&H34, 2}, {&H38, 4}, {&H7F, 8}, {&H3A, 4}, {&H3B, 4}, {&H3C, 8}, {&H3D, 8}, {&H3E, 8}, {&H7A, 4}}

    ''' <summary>Reads TYPE_INFO and the value of one RPC parameter; NULL gives DBNull.</summary>
    Public Function ParamValue() As Object
        Dim type = [Byte]()
        Dim scale = 0
        Select Case type
            Case &H30, &H32, &H34, &H38, &H7F, &H3A, &H3B, &H3C, &H3D, &H3E, &H7A
                Return Fixed(type, Take(FixedLengths(type)))
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN, BITN, FLTN, MONEYN, DATETIMN, GUID
                [Byte]()
            Case &H6A, &H6C ' DECIMALN, NUMERICN
                [Byte]() : [Byte]() : scale = [Byte]()
            Case &H28 ' DATEN
            Case &H29, &H2A, &H2B ' TIMEN, DATETIME2N, DATETIMEOFFSETN
                scale = [Byte]()
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD ' (n)varchar, (n)char, varbinary, binary
                Dim maxLength = Word()
                If type <> &HA5 AndAlso type <> &HAD Then Pos += 5
                Dim bytes As Byte()
                If maxLength = &HFFFF Then
                    bytes = Plp()
                Else
                    Dim n = Word()
                    bytes = If(n = &HFFFF, Nothing, Take(n))
                End If
                Return Chars(type, bytes)
            Case &H23, &H63, &H22 ' text, ntext, image
                Int()
                If type <> &H22 Then Pos += 5
                Dim n = Int()
                Return Chars(type, If(n = -1, Nothing, Take(n)))
            Case Else
                Throw New NotSupportedException("The stand-in does not read parameters of TDS type " & type & ".")
        End Select
        Dim length = [Byte]()
        If length = 0 Then Return DBNull.Value
        Dim b = Take(length)
        Select Case type
            Case &H26 : Return Fixed(If(length = 1, &H30, If(length = 2, &H34, If(length = 4, &H38, &H7F))), b)
            Case &H68 : Return b(0) <> 0
            Case &H6D : Return Fixed(If(length = 4, &H3B, &H3E), b)
            Case &H6E : Return Fixed(If(length = 4, &H7A, &H3C), b)
            Case &H6F : Return Fixed(If(length = 4, &H3A, &H3D), b)
            Case &H24 : Return New Guid(b).ToString()
            Case &H6A, &H6C
                Dim lo = CInt(UInt(b, 1, 4)), mid = CInt(UInt(b, 5, 4)), hi = If(length > 9, CInt(UInt(b, 9, 4)), 0)
                Return New Decimal(lo, mid, hi, b(0) = 0, CByte(scale))
            Case &H28 : Return New Date(1, 1, 1).AddDays(UInt(b, 0, 3))
            Case &H29 : Return New Date(1900, 1, 1).AddTicks(UInt(b, 0, length) * CLng(Math.Pow(10, 7 - scale)))
            Case Else ' DATETIME2N, DATETIMEOFFSETN: time, then days since 0001-01-01
                Dim timeLength = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim time = UInt(b, 0, timeLength) * CLng(Math.Pow(10, 7 - scale))
                Return New Date(1, 1, 1).AddDays(UInt(b, timeLength, 3)).AddTicks(time)
        End Select
    End Function

    Private Function Fixed(type As Integer, b As Byte()) As Object
        Select Case type
            Case &H30 : Return CInt(b(0))
            Case &H32 : Return b(0) <> 0
            Case &H34 : Return CInt(BitConverter.ToInt16(b, 0))
            Case &H38 : Return BitConverter.ToInt32(b, 0)
            Case &H7F : Return BitConverter.ToInt64(b, 0)
            Case &H3B : Return CDbl(BitConverter.ToSingle(b, 0))
            Case &H3E : Return BitConverter.ToDouble(b, 0)
            Case &H7A : Return BitConverter.ToInt32(b, 0) / 10000D
            Case &H3C : Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D
            Case &H3A : Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
            Case Else ' &H3D DATETIME: days since 1900, then 1/300 seconds
                Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3))
        End Select
    End Function

    Private Function Plp() As Byte()
        Dim total = BitConverter.ToInt64(_d, Pos)
        Pos += 8
        If total = -1 Then Return Nothing
        Dim m As New MemoryStream()
        Do
            Dim n = Int()
            If n = 0 Then Exit Do
            m.Write(_d, Pos, n)
            Pos += n
        Loop
        Return m.ToArray()
    End Function

    Private Shared Function Chars(type As Integer, b As Byte()) As Object
        If b Is Nothing Then Return DBNull.Value
        Select Case type
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(b)
            Case &HA7, &HAF, &H23 : Return Encoding.GetEncoding(1252).GetString(b)
            Case Else : Return b
        End Select
    End Function
End Class
