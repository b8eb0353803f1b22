' Stand-in for Microsoft SQL Server, for tests and local runs: the TDS side (MS-TDS 7.4 and the
' MS-SMP session layer that MultipleActiveResultSets uses), written from the protocol documents.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>Reads a TDS message body.</summary>
Public Class TdsReader
    Public ReadOnly Data As Byte()
    Public Pos As Integer
    Public Sub New(d As Byte())
        Data = d
    End Sub
    Public ReadOnly Property AtEnd As Boolean
        Get
            Return Pos >= Data.Length
        End Get
    End Property
    Public Function U8() As Byte
        Pos += 1 : Return Data(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(Data, Pos - 2)
    End Function
    Public Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(Data, Pos - 4)
    End Function
    Public Function U32() As UInteger
        Pos += 4 : Return BitConverter.ToUInt32(Data, Pos - 4)
    End Function
    Public Function I64() As Long
        Pos += 8 : Return BitConverter.ToInt64(Data, Pos - 8)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(Data, Pos, b, 0, n) : Pos += n
        Return b
    End Function
    Public Function UStr(chars As Integer) As String
        Dim s = Encoding.Unicode.GetString(Data, Pos, chars * 2)
        Pos += chars * 2 : Return s
    End Function
    Public Function BVarChar() As String
        Return UStr(U8())
    End Function
    Public Function UsVarChar() As String
        Return UStr(U16())
    End Function
End Class

''' <summary>Builds a token stream (server to client).</summary>
Public Class TdsWriter
    Public ReadOnly Buf As New MemoryStream()
    Public Sub U8(v As Integer)
        Buf.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        U8(v) : U8(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub I64(v As Long)
        Buf.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Public Sub Raw(b As Byte())
        Buf.Write(b, 0, b.Length)
    End Sub
    Public Sub BVarChar(s As String)
        s = If(s, "")
        U8(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub UsVarChar(s As String)
        s = If(s, "")
        U16(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub

    ' Default collation: SQL_Latin1_General_CP1_CI_AS (code page 1252).
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub EnvChange(kind As Integer, newVal As String, oldVal As String)
        Dim body As New TdsWriter()
        body.U8(kind) : body.BVarChar(newVal) : body.BVarChar(oldVal)
        U8(&HE3) : U16(CInt(body.Buf.Length)) : Raw(body.Buf.ToArray())
    End Sub
    Public Sub EnvChangeBin(kind As Integer, newVal As Byte(), oldVal As Byte())
        U8(&HE3) : U16(3 + newVal.Length + oldVal.Length)
        U8(kind) : U8(newVal.Length) : Raw(newVal) : U8(oldVal.Length) : Raw(oldVal)
    End Sub
    Public Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        U8(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub
    Public Sub Message(isError As Boolean, number As Integer, state As Integer, cls As Integer, text As String, proc As String, line As Integer)
        Dim body As New TdsWriter()
        body.I32(number) : body.U8(state) : body.U8(cls) : body.UsVarChar(text)
        ' Error and info messages always carry the same fixed server name. SQL Server puts its own
        ' server name in that field.
        body.BVarChar("misaNix") : body.BVarChar(proc) : body.I32(line)
        U8(If(isError, &HAA, &HAB)) : U16(CInt(body.Buf.Length)) : Raw(body.Buf.ToArray())
    End Sub

    ''' <summary>TYPE_INFO of a result column or return value.</summary>
    Public Sub TypeInfo(t As TType)
        Select Case t.Kind
            Case TKind.Int : U8(&H26) : U8(t.Size)
            Case TKind.Bit : U8(&H68) : U8(1)
            Case TKind.Float : U8(&H6D) : U8(t.Size)
            Case TKind.Money : U8(&H6E) : U8(8)
            ' Every decimal is sent with length 17 whatever its precision. SQL Server sizes
            ' decimal data by precision, so a 5-byte value for precision 9 or less is sent shorter
            ' there.
            Case TKind.Decimal : U8(&H6C) : U8(17) : U8(t.Precision) : U8(t.Scale)
            Case TKind.DateTime : U8(&H6F) : U8(8)
            Case TKind.DateOnly : U8(&H28)
            ' Time columns are always declared with scale 7 and sent as 5 bytes. SQL Server
            ' declares the column's own scale and sends a length that follows it.
            Case TKind.Time : U8(&H29) : U8(7)
            Case TKind.Guid : U8(&H24) : U8(16)
            Case TKind.Binary : U8(&HA5) : U16(If(t.IsMax, &HFFFF, Math.Max(1, Math.Min(8000, t.Length))))
            Case Else
                ' Every kind not handled above goes out as nvarchar (0xE7) with one fixed
                ' collation. SQL Server reports each column's own type and collation instead.
                U8(&HE7) : U16(If(t.IsMax, &HFFFF, Math.Max(2, Math.Min(8000, t.Length * 2)))) : Raw(Collation)
        End Select
    End Sub

    Public Sub ColMetadata(cols As IList(Of ResultColumn))
        U8(&H81) : U16(cols.Count)
        For Each c In cols
            ' Every column is flagged nullable with unknown updateability, whatever it holds. SQL
            ' Server reports each column's real nullability.
            I32(0) : U16(&H9) ' nullable, updateability unknown
            TypeInfo(c.Type)
            BVarChar(c.Name)
        Next
    End Sub

    Private Shared ReadOnly Epoch1900 As New DateTime(1900, 1, 1)

    ''' <summary>A value in the wire form of its type (the value was already converted by Values.ToType).</summary>
    Public Sub Value(t As TType, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case t.Kind
            Case TKind.Int
                If isNull Then U8(0) : Return
                U8(t.Size)
                Dim l = CLng(v)
                Select Case t.Size
                    Case 1 : U8(CInt(l))
                    Case 2 : U16(CInt(l))
                    Case 4 : I32(CInt(l))
                    Case Else : I64(l)
                End Select
            Case TKind.Bit
                If isNull Then U8(0) : Return
                U8(1) : U8(If(CBool(v), 1, 0))
            Case TKind.Float
                If isNull Then U8(0) : Return
                U8(t.Size)
                If t.Size = 4 Then Raw(BitConverter.GetBytes(CSng(v))) Else Raw(BitConverter.GetBytes(CDbl(v)))
            Case TKind.Money
                If isNull Then U8(0) : Return
                Dim m = CLng(Math.Round(CDec(v) * 10000D))
                Dim mb = BitConverter.GetBytes(m)
                U8(8) : Buf.Write(mb, 4, 4) : Buf.Write(mb, 0, 4)
            Case TKind.Decimal
                If isNull Then U8(0) : Return
                Dim d = Math.Round(CDec(v), t.Scale, MidpointRounding.AwayFromZero)
                Dim n = New System.Numerics.BigInteger(Math.Abs(d) * CDec(Math.Pow(10, t.Scale)))
                Dim mag = n.ToByteArray()
                Dim bytes(15) As Byte
                Array.Copy(mag, bytes, Math.Min(16, mag.Length))
                U8(17) : U8(If(d < 0, 0, 1)) : Raw(bytes)
            Case TKind.DateTime
                If isNull Then U8(0) : Return
                Dim dt = CDate(v)
                Dim days = CInt((dt.Date - Epoch1900).TotalDays)
                Dim ticks = CLng(Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3))
                U8(8) : I32(days) : I32(CInt(ticks))
            Case TKind.DateOnly
                If isNull Then U8(0) : Return
                Dim days = CInt((CDate(v).Date - DateTime.MinValue).TotalDays)
                U8(3) : U8(days) : U8(days >> 8) : U8(days >> 16)
            Case TKind.Time
                If isNull Then U8(0) : Return
                Dim tk = CDate(v).TimeOfDay.Ticks
                U8(5) : Raw(BitConverter.GetBytes(tk).Take(5).ToArray())
            Case TKind.Guid
                If isNull Then U8(0) : Return
                U8(16) : Raw(CType(v, Guid).ToByteArray())
            Case TKind.Binary
                Dim b = If(isNull, Nothing, CType(v, Byte()))
                If t.IsMax Then Plp(b) : Return
                If isNull Then U16(&HFFFF) : Return
                U16(b.Length) : Raw(b)
            Case Else
                Dim b = If(isNull, Nothing, Encoding.Unicode.GetBytes(CStr(v)))
                If t.IsMax Then Plp(b) : Return
                If isNull Then U16(&HFFFF) : Return
                U16(b.Length) : Raw(b)
        End Select
    End Sub

    Private Sub Plp(b As Byte())
        If b Is Nothing Then I64(-1) : Return
        I64(b.Length)
        If b.Length > 0 Then I32(b.Length) : Raw(b)
        I32(0)
    End Sub

    Public Sub ResultSet(rs As ResultSet)
        ColMetadata(rs.Columns)
        For Each row In rs.Rows
            U8(&HD1)
            For i = 0 To rs.Columns.Count - 1
                Value(rs.Columns(i).Type, row(i))
            Next
        Next
    End Sub
End Class

''' <summary>A parameter's TYPE_INFO as the client sends it (RPC and table-valued parameters).</summary>
Public Class WireType
    Public Code As Byte
    Public MaxLen As Integer
    Public Precision As Byte
    Public Scale As Byte
    Public Plp As Boolean
    Public TypeName As String
    Public TvpColumns As List(Of WireType)

    Public Shared Function Read(r As TdsReader) As WireType
        Dim t As New WireType With {.Code = r.U8()}
        Select Case t.Code
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : t.MaxLen = r.U8()
            Case &H6A, &H6C, &H37, &H3F : t.MaxLen = r.U8() : t.Precision = r.U8() : t.Scale = r.U8()
            Case &H28
            Case &H29, &H2A, &H2B : t.Scale = r.U8()
            Case &HE7, &HA7, &HEF, &HAF
                t.MaxLen = r.U16() : r.Bytes(5) : t.Plp = (t.MaxLen = &HFFFF)
            Case &HA5, &HAD
                t.MaxLen = r.U16() : t.Plp = (t.MaxLen = &HFFFF)
            Case &H23, &H63 : t.MaxLen = r.I32() : r.Bytes(5)
            Case &H22 : t.MaxLen = r.I32()
            Case &HF1 : If r.U8() <> 0 Then r.BVarChar() : r.BVarChar() : r.UsVarChar()
                t.Plp = True
            Case &H62 : t.MaxLen = r.I32()
            Case &HF3
                r.BVarChar()
                Dim schema = r.BVarChar(), name = r.BVarChar()
                t.TypeName = If(schema = "", name, schema & "." & name)
                t.TvpColumns = New List(Of WireType)
                Dim n = r.U16()
                If n <> &HFFFF Then
                    For i = 1 To n
                        r.U32() : r.U16()
                        t.TvpColumns.Add(Read(r))
                        r.BVarChar()
                    Next
                End If
                Do
                    Dim tok = r.U8()
                    If tok = 0 Then Exit Do
                    If tok = &H10 Then
                        r.Bytes(r.U16() * 2)
                    ElseIf tok = &H11 Then
                        r.Bytes(r.U16() * 3)
                    End If
                Loop
            Case &H30 : t.MaxLen = 1
            Case &H34 : t.MaxLen = 2
            Case &H38 : t.MaxLen = 4
            Case &H7F : t.MaxLen = 8
            Case &H32 : t.MaxLen = 1
            Case &H3B : t.MaxLen = 4
            Case &H3E : t.MaxLen = 8
            Case &H3C : t.MaxLen = 8
            Case &H7A : t.MaxLen = 4
            Case &H3D : t.MaxLen = 8
            Case &H3A : t.MaxLen = 4
            Case Else : Throw New TsqlError(8009, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Type 0x" & t.Code.ToString("X2") & " is not supported.")
        End Select
        Return t
    End Function

    ''' <summary>The T-SQL type this wire type stands for.</summary>
    Public Function ToTType() As TType
        Select Case Code
            Case &H26, &H30, &H34, &H38, &H7F
                Return TType.Parse(Select1(MaxLen, "tinyint", "smallint", "int", "bigint"))
            Case &H68, &H32 : Return TType.Parse("bit")
            Case &H6D, &H3B, &H3E : Return TType.Parse(If(MaxLen = 4, "real", "float"))
            Case &H6E, &H3C, &H7A : Return TType.Parse("money")
            Case &H6A, &H6C, &H37, &H3F : Return TType.Parse("decimal(" & Precision & "," & Scale & ")")
            Case &H6F, &H3D, &H3A, &H2A, &H2B : Return TType.Parse("datetime")
            Case &H28 : Return TType.Parse("date")
            Case &H29 : Return TType.Parse("time")
            Case &H24 : Return TType.Parse("uniqueidentifier")
            Case &HA5, &HAD, &H22 : Return TType.Parse("varbinary(max)")
            Case Else : Return TType.Parse("nvarchar(max)")
        End Select
    End Function

    Private Shared Function Select1(n As Integer, a As String, b As String, c As String, d As String) As String
        Return If(n = 1, a, If(n = 2, b, If(n = 4, c, d)))
    End Function

    Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)

    Public Function ReadValue(r As TdsReader) As Object
        Select Case Code
            Case &H30 : Return CLng(r.U8())
            Case &H34 : Return CLng(BitConverter.ToInt16(r.Bytes(2), 0))
            Case &H38 : Return CLng(r.I32())
            Case &H7F : Return r.I64()
            Case &H32 : Return CLng(r.U8())
            Case &H3B : Return CDbl(BitConverter.ToSingle(r.Bytes(4), 0))
            Case &H3E : Return BitConverter.ToDouble(r.Bytes(8), 0)
            Case &H3D, &H3A, &H3C, &H7A : Return ReadFixed(r, MaxLen)
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24, &H6A, &H6C
                Dim n = r.U8()
                If n = 0 Then Return Nothing
                Return ReadFixed(r, n)
            Case &H28
                Dim n = r.U8()
                If n = 0 Then Return Nothing
                Dim b = r.Bytes(3)
                Return DateTime.MinValue.AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16))
            Case &H29, &H2A, &H2B
                Dim n = r.U8()
                If n = 0 Then Return Nothing
                Dim b = r.Bytes(n)
                Dim tl = If(Scale <= 2, 3, If(Scale <= 4, 4, 5))
                Dim tk As Long = 0
                For i = tl - 1 To 0 Step -1
                    tk = (tk << 8) Or b(i)
                Next
                tk *= CLng(Math.Pow(10, 7 - Scale))
                If Code = &H29 Then Return New DateTime(1900, 1, 1).AddTicks(tk)
                Dim days = b(tl) Or (CInt(b(tl + 1)) << 8) Or (CInt(b(tl + 2)) << 16)
                Dim dt = DateTime.MinValue.AddDays(days).AddTicks(tk)
                If Code = &H2B Then dt = dt.AddMinutes(BitConverter.ToInt16(b, tl + 3))
                Return dt
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD
                Dim b As Byte()
                If Plp Then
                    b = ReadPlp(r)
                Else
                    Dim n = r.U16()
                    If n = &HFFFF Then Return Nothing
                    b = r.Bytes(n)
                End If
                If b Is Nothing Then Return Nothing
                If Code = &HE7 OrElse Code = &HEF Then Return Encoding.Unicode.GetString(b)
                If Code = &HA7 OrElse Code = &HAF Then Return Ansi.GetString(b)
                Return b
            Case &HF1
                Dim b = ReadPlp(r)
                Return If(b Is Nothing, Nothing, Encoding.Unicode.GetString(b))
            Case &H23, &H63, &H22
                ' in RPC parameters these carry a 4-byte length (no text pointer)
                Dim n = r.I32()
                If n < 0 Then Return Nothing
                Dim b = r.Bytes(n)
                If Code = &H63 Then Return Encoding.Unicode.GetString(b)
                If Code = &H23 Then Return Ansi.GetString(b)
                Return b
            Case &H62
                Dim n = r.I32()
                If n = 0 Then Return Nothing
                Dim baseType = r.U8(), propLen = r.U8()
                Dim inner As New WireType With {.Code = baseType}
                Dim start = r.Pos
                Dim props As New TdsReader(r.Bytes(propLen))
                Select Case baseType
                    Case &H6A, &H6C : inner.Precision = props.U8() : inner.Scale = props.U8()
                    Case &H29, &H2A, &H2B : inner.Scale = props.U8()
                End Select
                Dim dataLen = n - 2 - propLen
                Dim data = r.Bytes(dataLen)
                Select Case baseType
                    Case &HE7, &HEF : Return Encoding.Unicode.GetString(data)
                    Case &HA7, &HAF : Return Ansi.GetString(data)
                    Case &HA5, &HAD : Return data
                    Case &H6A, &H6C, &H24, &H6F, &H3D, &H6D, &H3E, &H3B, &H6E, &H3C, &H7A, &H3A
                        Return ReadFixed(New TdsReader(data), dataLen, baseType, inner.Scale)
                    Case Else
                        Dim l As Long = 0
                        For i = dataLen - 1 To 0 Step -1
                            l = (l << 8) Or data(i)
                        Next
                        Return l
                End Select
            Case &HF3
                Dim rows As New List(Of Object())
                Do
                    Dim tok = r.U8()
                    If tok = 0 Then Exit Do
                    Dim row(TvpColumns.Count - 1) As Object
                    For i = 0 To TvpColumns.Count - 1
                        row(i) = TvpColumns(i).ReadValue(r)
                    Next
                    rows.Add(row)
                Loop
                Return rows
        End Select
        Throw New TsqlError(8009, "Unsupported parameter type 0x" & Code.ToString("X2"))
    End Function

    Private Function ReadFixed(r As TdsReader, n As Integer) As Object
        Return ReadFixed(r, n, Code, Scale)
    End Function

    Private Shared Function ReadFixed(r As TdsReader, n As Integer, code As Byte, scale As Byte) As Object
        Select Case code
            Case &H26, &H68, &H30, &H34, &H38, &H7F, &H32
                Select Case n
                    Case 1 : Return CLng(r.U8())
                    Case 2 : Return CLng(BitConverter.ToInt16(r.Bytes(2), 0))
                    Case 4 : Return CLng(r.I32())
                    Case Else : Return r.I64()
                End Select
            Case &H6D, &H3B, &H3E
                If n = 4 Then Return CDbl(BitConverter.ToSingle(r.Bytes(4), 0))
                Return BitConverter.ToDouble(r.Bytes(8), 0)
            Case &H6E, &H3C, &H7A
                If n = 4 Then Return r.I32() / 10000D
                Dim hi = CLng(r.I32()), lo = CLng(r.U32())
                Return ((hi << 32) Or lo) / 10000D
            Case &H6F, &H3D, &H3A
                If n = 4 Then
                    Dim d = r.U16(), m = r.U16()
                    Return New DateTime(1900, 1, 1).AddDays(d).AddMinutes(m)
                End If
                Dim days = r.I32(), ticks = r.U32()
                Return New DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks / 0.3))
            Case &H24 : Return New Guid(r.Bytes(16))
            Case &H6A, &H6C, &H37, &H3F
                Dim sign = r.U8()
                Dim mag = r.Bytes(n - 1)
                Dim big As New System.Numerics.BigInteger(mag.Concat({CByte(0)}).ToArray())
                Dim d = CDec(big.ToString()) / CDec(Math.Pow(10, scale))
                Return If(sign = 0, -d, d)
        End Select
        Return r.Bytes(n)
    End Function

    Private Shared Function ReadPlp(r As TdsReader) As Byte()
        Dim total = r.I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n = r.I32()
            If n = 0 Then Exit Do
            ms.Write(r.Data, r.Pos, n) : r.Pos += n
        Loop
        Return ms.ToArray()
    End Function
End Class

''' <summary>One incoming TDS message stream: the plain connection, or one SMP (MARS) session.</summary>
Public Class Channel
    Public Sid As Integer = -1
    Public SendSeq As UInteger
    Public RecvSeq As UInteger
    Public MsgType As Integer
    Public Reset As Boolean
    Public ReadOnly Pending As New MemoryStream()
End Class

''' <summary>One client connection: framing, login, and request dispatch to the SQL session.</summary>
Public Class TdsConnection
    Private ReadOnly Client As TcpClient
    Private ReadOnly Net As NetworkStream
    Private ReadOnly Channels As New Dictionary(Of Integer, Channel)
    Private PacketSize As Integer = 4096
    Private Session As SqlSession
    Private ReadOnly Id As Integer
    Private Shared NextId As Integer = 50
    Private Shared ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") = "1"

    Public Sub New(c As TcpClient)
        Client = c
        Client.NoDelay = True
        Net = c.GetStream()
        Id = Threading.Interlocked.Increment(NextId)
    End Sub

    Private Sub Log(s As String)
        If Trace Then Console.Error.WriteLine("[" & Id & "] " & s)
    End Sub

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim k = Net.Read(b, got, n - got)
            If k <= 0 Then Return Nothing
            got += k
        End While
        Return b
    End Function

    Public Sub Run()
        Try
            Dim plain As New Channel()
            Do
                Dim first = ReadExact(1)
                If first Is Nothing Then Exit Do
                If first(0) = &H53 Then
                    Dim h = ReadExact(15)
                    If h Is Nothing Then Exit Do
                    Dim flags = h(0), sid = BitConverter.ToUInt16(h, 1)
                    Dim len = BitConverter.ToInt32(h, 3), seq = BitConverter.ToUInt32(h, 7)
                    Dim payload = If(len > 16, ReadExact(len - 16), Array.Empty(Of Byte)())
                    If payload Is Nothing Then Exit Do
                    Log("SMP flags=" & flags & " sid=" & sid & " len=" & len & " seq=" & seq & " wnd=" & BitConverter.ToUInt32(h, 11))
                    Dim ch As Channel = Nothing
                    If Not Channels.TryGetValue(sid, ch) Then
                        ch = New Channel With {.Sid = sid}
                        Channels(sid) = ch
                    End If
                    ' A SYN frame only creates the channel here, because it matches neither
                    ' branch. The client's receive window is logged but never consulted before
                    ' sending DATA, although MS-SMP forbids sending beyond the peer's window.
                    If (flags And &H4) <> 0 Then
                        SendSmp(ch, &H4, Nothing)
                        Channels.Remove(sid)
                    ElseIf (flags And &H8) <> 0 Then
                        ch.RecvSeq = seq
                        If Not OnPacket(ch, payload) Then SendSmp(ch, &H2, Nothing)
                    End If
                Else
                    Dim h = ReadExact(7)
                    If h Is Nothing Then Exit Do
                    Dim len = (CInt(h(1)) << 8) Or h(2)
                    Dim body = ReadExact(len - 8)
                    If body Is Nothing Then Exit Do
                    Dim pkt(len - 1) As Byte
                    pkt(0) = first(0) : Array.Copy(h, 0, pkt, 1, 7) : Array.Copy(body, 0, pkt, 8, body.Length)
                    OnPacket(plain, pkt)
                End If
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("connection " & Id & ": " & ex.ToString())
        Finally
            Log("closed")
            If Session IsNot Nothing Then Session.Dispose()
            Client.Close()
        End Try
    End Sub

    ''' <summary>Adds one TDS packet to its channel; returns True when a whole message was handled.</summary>
    Private Function OnPacket(ch As Channel, pkt As Byte()) As Boolean
        Dim status = pkt(1)
        If ch.Pending.Length = 0 Then
            ch.MsgType = pkt(0)
            ch.Reset = (status And &H18) <> 0
        End If
        ch.Pending.Write(pkt, 8, pkt.Length - 8)
        If (status And 1) = 0 Then Return False
        Dim msg = ch.Pending.ToArray()
        ch.Pending.SetLength(0)
        Log("message type=" & ch.MsgType & " len=" & msg.Length & If(Trace, " " & BitConverter.ToString(msg, 0, Math.Min(msg.Length, 400)), ""))
        Dim w As New TdsWriter()
        Try
            Select Case ch.MsgType
                Case &H12 : PreLogin(New TdsReader(msg), ch) : Return True
                Case &H10 : Login(New TdsReader(msg), w)
                Case &H1, &H3, &HE
                    If ch.Reset Then Session.ResetConnection()
                    Dim r As New TdsReader(msg)
                    SkipAllHeaders(r)
                    Select Case ch.MsgType
                        Case &H1 : Session.ExecuteBatch(r.UStr((msg.Length - r.Pos) \ 2), w)
                        Case &H3 : Rpc(r, w)
                        Case Else : TransactionRequest(r, w)
                    End Select
                Case &H6
                    ' An attention only gets a DONE with the attention-ack bit. Nothing is
                    ' cancelled, because a request has already run to completion before the next
                    ' packet is read. SQL Server stops the running request.
                    w.Done(&HFD, &H20, 0, 0)
                Case Else
                    w.Message(True, 4002, 1, 16, "The incoming tabular data stream (TDS) protocol stream is incorrect.", "", 0)
                    w.Done(&HFD, 2, 0, 0)
            End Select
        Catch ex As TsqlError
            w.Message(True, ex.Number, ex.State, ex.Class, ex.Message, "", 1)
            w.Done(&HFD, 2, 0, 0)
        Catch ex As Exception When ch.MsgType <> &H12 AndAlso ch.MsgType <> &H10
            Console.Error.WriteLine("connection " & Id & ": " & ex.ToString())
            w = New TdsWriter()
            w.Message(True, 50000, 1, 16, "The SQL Server stand-in failed on this request: " & ex.Message, "", 1)
            w.Done(&HFD, 2, 0, 0)
        End Try
        Send(ch, &H4, w.Buf.ToArray())
        Return True
    End Function

    ''' <summary>
    ''' The ALL_HEADERS block, including its transaction descriptor and notification headers, is
    ''' skipped unread. SQL Server acts on those headers.
    ''' </summary>
    Private Shared Sub SkipAllHeaders(r As TdsReader)
        Dim total = BitConverter.ToInt32(r.Data, 0)
        If total >= 4 AndAlso total <= r.Data.Length AndAlso total < 1000 Then r.Pos = total
    End Sub

    Private Sub PreLogin(r As TdsReader, ch As Channel)
        Dim mars = False
        Do
            Dim tok = r.U8()
            If tok = &HFF Then Exit Do
            Dim off = (CInt(r.Data(r.Pos)) << 8) Or r.Data(r.Pos + 1)
            Dim len = (CInt(r.Data(r.Pos + 2)) << 8) Or r.Data(r.Pos + 3)
            r.Pos += 4
            If tok = 4 AndAlso len >= 1 Then mars = r.Data(off) = 1
            Log("prelogin option " & tok & " = " & BitConverter.ToString(r.Data, off, len))
        Loop
        ' VERSION, ENCRYPTION (NOT_SUP), INSTOPT, THREADID, MARS
        Dim opts As New List(Of (Integer, Byte()))
        opts.Add((0, New Byte() {16, 0, &H7, &HD0, 0, 0}))
        ' Encryption is always answered as not supported, so a client that requires encryption
        ' cannot connect, whereas SQL Server can negotiate TLS.
        opts.Add((1, New Byte() {2}))
        opts.Add((2, New Byte() {0}))
        opts.Add((3, New Byte() {}))
        opts.Add((4, New Byte() {If(mars, 1, 0)}))
        Dim w As New TdsWriter()
        Dim off2 = opts.Count * 5 + 1
        For Each o In opts
            w.U8(o.Item1) : w.U8(off2 >> 8) : w.U8(off2) : w.U8(o.Item2.Length >> 8) : w.U8(o.Item2.Length)
            off2 += o.Item2.Length
        Next
        w.U8(&HFF)
        For Each o In opts
            w.Raw(o.Item2)
        Next
        Send(ch, &H4, w.Buf.ToArray())
    End Sub

    Private Sub Login(r As TdsReader, w As TdsWriter)
        Dim tdsVersion = BitConverter.ToUInt32(r.Data, 4)
        Dim pkt = BitConverter.ToInt32(r.Data, 8)
        Dim dbOff = BitConverter.ToUInt16(r.Data, 36 + 4 * 8), dbLen = BitConverter.ToUInt16(r.Data, 38 + 4 * 8)
        Dim userOff = BitConverter.ToUInt16(r.Data, 40), userLen = BitConverter.ToUInt16(r.Data, 42)
        Dim db = Encoding.Unicode.GetString(r.Data, dbOff, dbLen * 2)
        Dim user = Encoding.Unicode.GetString(r.Data, userOff, userLen * 2)
        Log("login tds=" & tdsVersion.ToString("X8") & " packet=" & pkt & " db=" & db & " user=" & user & " flags3=" & r.Data(27))
        If pkt >= 512 AndAlso pkt <= 32767 Then PacketSize = pkt
        If db = "" Then db = "master"
        ' Any login is accepted. The password is never read and the user name is only passed on,
        ' while SQL Server rejects bad credentials.
        Session = New SqlSession(Id, db, user)
        w.U8(&HAD)
        Dim prog = "Microsoft SQL Server"
        w.U16(1 + 4 + 1 + prog.Length * 2 + 4)
        ' LOGINACK always reports TDS 7.4 whatever version the client asked for in tdsVersion. SQL
        ' Server answers with the version it agrees on.
        w.U8(1) : w.U8(&H74) : w.U8(0) : w.U8(0) : w.U8(4)
        w.BVarChar(prog)
        w.U8(16) : w.U8(0) : w.U8(&H7) : w.U8(&HD0)
        w.EnvChange(1, db, "master")
        w.EnvChangeBin(7, TdsWriter.Collation, Array.Empty(Of Byte)())
        w.EnvChange(4, PacketSize.ToString(), "4096")
        w.Done(&HFD, 0, 0, 0)
    End Sub

    Private Sub Rpc(r As TdsReader, w As TdsWriter)
        Dim nameLen = r.U16()
        Dim name As String
        If nameLen = &HFFFF Then
            Dim procId = r.U16()
            name = If(procId = 10, "sp_executesql", "#proc" & procId)
        Else
            name = r.UStr(nameLen)
        End If
        r.U16()
        Dim ps As New List(Of RpcParam)
        While Not r.AtEnd
            ' Parsing stops at the first batch separator (0xFF or 0xFE), so only the first call of
            ' a batched RPC request is run. SQL Server runs each call in the batch.
            If r.Data(r.Pos) = &HFF OrElse r.Data(r.Pos) = &HFE Then Exit While
            Dim p As New RpcParam With {.Name = r.BVarChar()}
            Dim st = r.U8()
            p.IsOutput = (st And 1) <> 0
            p.IsDefault = (st And 2) <> 0
            p.Wire = WireType.Read(r)
            p.Value = p.Wire.ReadValue(r)
            ps.Add(p)
        End While
        Log("rpc " & name & " " & String.Join(", ", ps.Select(Function(x) x.Name & "=" & If(x.Value Is Nothing, "NULL", x.Value.ToString()))))
        Session.ExecuteRpc(name, ps, w)
    End Sub

    Private Sub TransactionRequest(r As TdsReader, w As TdsWriter)
        Dim kind = r.U16()
        ' Only begin (5), commit (7), rollback (8) and save (9) are acted on. The isolation level
        ' and name sent with begin are never read, and any other kind gets a bare DONE. SQL Server
        ' acts on those fields and kinds.
        Select Case kind
            Case 5 : Session.TmBegin(w)
            Case 7 : Session.TmEnd(True, w)
            Case 8
                Dim name = r.BVarChar()
                If name <> "" Then Session.RollbackTo(name, w) Else Session.TmEnd(False, w)
            Case 9 : Session.SavePoint(r.BVarChar())
        End Select
        w.Done(&HFD, 0, 0, 0)
    End Sub

    ''' <summary>Sends a message as TDS packets on a channel (wrapped in SMP DATA on a MARS session).</summary>
    Private Sub Send(ch As Channel, type As Integer, data As Byte())
        Dim max = PacketSize - 8
        Dim off = 0, packetId = 1
        Do
            Dim n = Math.Min(max, data.Length - off)
            Dim last = off + n >= data.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = CByte(type) : pkt(1) = CByte(If(last, 1, 0))
            pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And &HFF)
            pkt(4) = CByte((Id >> 8) And &HFF) : pkt(5) = CByte(Id And &HFF) : pkt(6) = CByte(packetId And &HFF)
            Array.Copy(data, off, pkt, 8, n)
            If ch.Sid >= 0 Then SendSmp(ch, &H8, pkt) Else Net.Write(pkt, 0, pkt.Length)
            off += n : packetId += 1
            If last Then Exit Do
        Loop
    End Sub

    Private Sub SendSmp(ch As Channel, flags As Integer, payload As Byte())
        Dim n = If(payload Is Nothing, 0, payload.Length)
        If flags = &H8 Then ch.SendSeq += 1UI
        Dim h(15 + n) As Byte
        h(0) = &H53 : h(1) = CByte(flags)
        BitConverter.GetBytes(CUShort(ch.Sid)).CopyTo(h, 2)
        BitConverter.GetBytes(16 + n).CopyTo(h, 4)
        BitConverter.GetBytes(ch.SendSeq).CopyTo(h, 8)
        ' The window sent is always the last received sequence number plus four, not one based on
        ' buffer space as SQL Server's is.
        BitConverter.GetBytes(ch.RecvSeq + 4UI).CopyTo(h, 12)
        If n > 0 Then Array.Copy(payload, 0, h, 16, n)
        Net.Write(h, 0, h.Length)
    End Sub
End Class

Public Class RpcParam
    Public Name As String
    Public IsOutput As Boolean
    Public IsDefault As Boolean
    Public Wire As WireType
    Public Value As Object
End Class
