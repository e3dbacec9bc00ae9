' Stand-in for SQL Server (not part of the product): the TDS 7.4 side of the front that lets the
' suite's System.Data.SqlClient code reach MariaDB. This file holds the packet framing, the token
' writer and the value codec for the types Mono's SqlClient sends and reads.
Imports System.IO
Imports System.Numerics
Imports System.Text

Friend Module TdsCodes
    ' packet types
    Public Const PKT_BATCH As Byte = &H1
    Public Const PKT_RPC As Byte = &H3
    Public Const PKT_REPLY As Byte = &H4
    Public Const PKT_ATTENTION As Byte = &H6
    Public Const PKT_TM As Byte = &HE
    Public Const PKT_LOGIN7 As Byte = &H10
    Public Const PKT_PRELOGIN As Byte = &H12

    ' tokens
    Public Const TOK_COLMETADATA As Byte = &H81
    Public Const TOK_ERROR As Byte = &HAA
    Public Const TOK_LOGINACK As Byte = &HAD
    Public Const TOK_RETURNSTATUS As Byte = &H79
    Public Const TOK_RETURNVALUE As Byte = &HAC
    Public Const TOK_ROW As Byte = &HD1
    Public Const TOK_ENVCHANGE As Byte = &HE3
    Public Const TOK_DONE As Byte = &HFD
    Public Const TOK_DONEPROC As Byte = &HFE
    Public Const TOK_DONEINPROC As Byte = &HFF

    ' DONE status bits and current commands
    Public Const DONE_MORE As Integer = &H1
    Public Const DONE_ERROR As Integer = &H2
    Public Const DONE_COUNT As Integer = &H10
    Public Const DONE_ATTN As Integer = &H20
    Public Const CMD_SELECT As Integer = &HC1
    Public Const CMD_DML As Integer = &HC3
    Public Const CMD_PROC As Integer = &HE0

    ' data types
    Public Const T_NULL As Byte = &H1F
    Public Const T_INT1 As Byte = &H30
    Public Const T_BIT As Byte = &H32
    Public Const T_INT2 As Byte = &H34
    Public Const T_INT4 As Byte = &H38
    Public Const T_DATETIM4 As Byte = &H3A
    Public Const T_FLT4 As Byte = &H3B
    Public Const T_MONEY As Byte = &H3C
    Public Const T_DATETIME As Byte = &H3D
    Public Const T_FLT8 As Byte = &H3E
    Public Const T_MONEY4 As Byte = &H7A
    Public Const T_INT8 As Byte = &H7F
    Public Const T_GUID As Byte = &H24
    Public Const T_INTN As Byte = &H26
    Public Const T_DATEN As Byte = &H28
    Public Const T_TIMEN As Byte = &H29
    Public Const T_DATETIME2N As Byte = &H2A
    Public Const T_DATETIMEOFFSETN As Byte = &H2B
    Public Const T_BITN As Byte = &H68
    Public Const T_DECIMALN As Byte = &H6A
    Public Const T_NUMERICN As Byte = &H6C
    Public Const T_FLTN As Byte = &H6D
    Public Const T_MONEYN As Byte = &H6E
    Public Const T_DATETIMN As Byte = &H6F
    Public Const T_BIGVARBINARY As Byte = &HA5
    Public Const T_BIGVARCHAR As Byte = &HA7
    Public Const T_BIGBINARY As Byte = &HAD
    Public Const T_BIGCHAR As Byte = &HAF
    Public Const T_NVARCHAR As Byte = &HE7
    Public Const T_NCHAR As Byte = &HEF
    Public Const T_TEXT As Byte = &H23
    Public Const T_IMAGE As Byte = &H22
    Public Const T_NTEXT As Byte = &H63

    Public Const MAXLEN As Integer = &HFFFF

    ' SQL_Latin1_General_CP1_CI_AS: LCID 0x0409, sort id 52 (code page 1252)
    Public ReadOnly COLLATION As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public ReadOnly Property Cp1252 As Encoding
        Get
            Return Encoding.GetEncoding(1252)
        End Get
    End Property
End Module

''' <summary>A column or parameter type, always in its nullable TDS form.</summary>
Friend Class TdsType
    Public Code As Byte
    Public Length As Integer          ' byte length (INTN, FLTN, ...) or max length of a string/binary (MAXLEN = max)
    Public Precision As Byte
    Public Scale As Byte
    Public Collation As Byte() = TdsCodes.COLLATION

    Public Sub New(code As Byte, Optional length As Integer = 0, Optional precision As Byte = 0, Optional scale As Byte = 0)
        Me.Code = code : Me.Length = length : Me.Precision = precision : Me.Scale = scale
    End Sub

    Public ReadOnly Property IsPlp As Boolean
        Get
            Select Case Code
                Case T_NVARCHAR, T_NCHAR, T_BIGVARCHAR, T_BIGCHAR, T_BIGVARBINARY, T_BIGBINARY
                    Return Length = MAXLEN
            End Select
            Return False
        End Get
    End Property

    Public Shared Function NVarChar(chars As Integer) As TdsType
        If chars <= 0 OrElse chars > 4000 Then Return New TdsType(T_NVARCHAR, MAXLEN)
        Return New TdsType(T_NVARCHAR, chars * 2)
    End Function
End Class

''' <summary>Reads a request's bytes in order.</summary>
Friend Class TdsReader
    Private ReadOnly _b As Byte()
    Public Pos As Integer

    Public Sub New(b As Byte(), Optional pos As Integer = 0)
        _b = b : Me.Pos = pos
    End Sub

    Public ReadOnly Property Remaining As Integer
        Get
            Return _b.Length - Pos
        End Get
    End Property

    Public Function U8() As Byte
        Pos += 1
        Return _b(Pos - 1)
    End Function

    Public Function U16() As Integer
        Dim v = BitConverter.ToUInt16(_b, Pos) : Pos += 2
        Return v
    End Function

    Public Function I32() As Integer
        Dim v = BitConverter.ToInt32(_b, Pos) : Pos += 4
        Return v
    End Function

    Public Function U32() As UInteger
        Dim v = BitConverter.ToUInt32(_b, Pos) : Pos += 4
        Return v
    End Function

    Public Function I64() As Long
        Dim v = BitConverter.ToInt64(_b, Pos) : Pos += 8
        Return v
    End Function

    Public Function Bytes(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(_b, Pos, r, 0, n) : Pos += n
        Return r
    End Function

    Public Function Ucs2(chars As Integer) As String
        Dim s = Encoding.Unicode.GetString(_b, Pos, chars * 2) : Pos += chars * 2
        Return s
    End Function

    Public Function BVarChar() As String
        Return Ucs2(U8())
    End Function

    ''' <summary>Skips ALL_HEADERS (its first 4 bytes give its whole length).</summary>
    Public Sub SkipAllHeaders()
        Dim total = BitConverter.ToInt32(_b, Pos)
        Pos += total
    End Sub

    ''' <summary>TYPE_INFO of an RPC parameter, turned into its nullable form.</summary>
    Public Function TypeInfo() As TdsType
        Dim code = U8()
        Select Case code
            Case T_NULL : Return New TdsType(T_INTN, 4) With {.Precision = T_NULL}
            Case T_INT1 : Return New TdsType(T_INTN, 1) With {.Precision = code}
            Case T_INT2 : Return New TdsType(T_INTN, 2) With {.Precision = code}
            Case T_INT4 : Return New TdsType(T_INTN, 4) With {.Precision = code}
            Case T_INT8 : Return New TdsType(T_INTN, 8) With {.Precision = code}
            Case T_BIT : Return New TdsType(T_BITN, 1) With {.Precision = code}
            Case T_FLT4 : Return New TdsType(T_FLTN, 4) With {.Precision = code}
            Case T_FLT8 : Return New TdsType(T_FLTN, 8) With {.Precision = code}
            Case T_MONEY : Return New TdsType(T_MONEYN, 8) With {.Precision = code}
            Case T_MONEY4 : Return New TdsType(T_MONEYN, 4) With {.Precision = code}
            Case T_DATETIME : Return New TdsType(T_DATETIMN, 8) With {.Precision = code}
            Case T_DATETIM4 : Return New TdsType(T_DATETIMN, 4) With {.Precision = code}
            Case T_GUID, T_INTN, T_BITN, T_FLTN, T_MONEYN, T_DATETIMN
                Return New TdsType(code, U8())
            Case T_DECIMALN, T_NUMERICN
                Dim len = U8()
                Return New TdsType(code, len, U8(), U8())
            Case T_DATEN
                Return New TdsType(code, 3)
            Case T_TIMEN, T_DATETIME2N, T_DATETIMEOFFSETN
                Return New TdsType(code, 0, 0, U8())
            Case T_NVARCHAR, T_NCHAR, T_BIGVARCHAR, T_BIGCHAR
                Dim t As New TdsType(code, U16())
                t.Collation = Bytes(5)
                Return t
            Case T_BIGVARBINARY, T_BIGBINARY
                Return New TdsType(code, U16())
            Case T_TEXT, T_NTEXT
                U32()
                Dim t As New TdsType(If(code = T_TEXT, T_BIGVARCHAR, T_NVARCHAR), MAXLEN) With {.Precision = code}
                t.Collation = Bytes(5)
                Return t
            Case T_IMAGE
                U32()
                Return New TdsType(T_BIGVARBINARY, MAXLEN) With {.Precision = code}
        End Select
        Throw New NotSupportedException("TDS type 0x" & code.ToString("X2") & " is not supported by the stand-in")
    End Function

    ''' <summary>A parameter value of the given type (as parsed by TypeInfo); Nothing for NULL.</summary>
    Public Function Value(t As TdsType) As Object
        ' TEXT/NTEXT/IMAGE keep their original code in Precision: a 4-byte length precedes the data.
        If t.Length = MAXLEN AndAlso (t.Precision = T_TEXT OrElse t.Precision = T_NTEXT OrElse t.Precision = T_IMAGE) Then
            Dim n = I32()
            If n < 0 Then Return Nothing
            Return Decode(t, Bytes(n))
        End If
        If t.Precision = T_NULL Then Return Nothing
        Select Case t.Code
            Case T_INTN, T_BITN, T_FLTN, T_MONEYN, T_DATETIMN, T_GUID, T_DATEN, T_TIMEN, T_DATETIME2N, T_DATETIMEOFFSETN
                Dim n As Integer = If(t.Precision <> 0 AndAlso t.Code <> T_TIMEN AndAlso t.Code <> T_DATETIME2N AndAlso t.Code <> T_DATETIMEOFFSETN, t.Length, U8())
                If n = 0 Then Return Nothing
                Return DecodeFixed(t, New TdsReader(Bytes(n)), n)
            Case T_DECIMALN, T_NUMERICN
                Dim n = U8()
                If n = 0 Then Return Nothing
                Dim positive = U8() = 1
                Dim mag = Bytes(n - 1)
                Return ToDecimal(New BigInteger(mag.Concat({CByte(0)}).ToArray()), t.Scale, Not positive)
            Case Else
                If t.IsPlp Then
                    If I64() = -1L Then Return Nothing
                    Dim ms As New MemoryStream
                    Do
                        Dim chunk = I32()
                        If chunk = 0 Then Exit Do
                        ms.Write(_b, Pos, chunk) : Pos += chunk
                    Loop
                    Return Decode(t, ms.ToArray())
                End If
                Dim len = U16()
                If len = &HFFFF Then Return Nothing
                Return Decode(t, Bytes(len))
        End Select
    End Function

    Private Shared Function Decode(t As TdsType, data As Byte()) As Object
        Select Case t.Code
            Case T_NVARCHAR, T_NCHAR : Return Encoding.Unicode.GetString(data)
            Case T_BIGVARCHAR, T_BIGCHAR : Return Cp1252.GetString(data)
            Case Else : Return data
        End Select
    End Function

    Private Shared Function DecodeFixed(t As TdsType, r As TdsReader, n As Integer) As Object
        Select Case t.Code
            Case T_INTN
                Select Case n
                    Case 1 : Return r.U8()
                    Case 2 : Return CShort(BitConverter.ToInt16(r.Bytes(2), 0))
                    Case 4 : Return r.I32()
                    Case Else : Return r.I64()
                End Select
            Case T_BITN : Return r.U8() <> 0
            Case T_FLTN
                If n = 4 Then Return BitConverter.ToSingle(r.Bytes(4), 0)
                Return BitConverter.ToDouble(r.Bytes(8), 0)
            Case T_MONEYN
                If n = 4 Then Return r.I32() / 10000D
                Dim hi = CLng(r.I32()), lo = CLng(r.U32())
                Return ((hi << 32) Or lo) / 10000D
            Case T_DATETIMN
                If n = 4 Then
                    Dim days = r.U16(), mins = r.U16()
                    Return New DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins)
                End If
                Dim d = r.I32(), ticks = r.U32()
                Return New DateTime(1900, 1, 1).AddDays(d).AddTicks(CLng(Math.Round(ticks * 10000000.0R / 300.0R / 10000.0R)) * 10000L)
            Case T_GUID : Return New Guid(r.Bytes(16))
            Case T_DATEN : Return DateTime.MinValue.AddDays(Days3(r))
            Case T_TIMEN : Return ReadTime(r, n, t.Scale)
            Case Else ' DATETIME2N, DATETIMEOFFSETN (offset ignored)
                Dim tl = TimeLength(t.Scale)
                Dim tm = ReadTime(r, tl, t.Scale)
                Return DateTime.MinValue.AddDays(Days3(r)).Add(tm)
        End Select
    End Function

    Private Shared Function Days3(r As TdsReader) As Integer
        Dim b = r.Bytes(3)
        Return b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)
    End Function

    Private Shared Function ReadTime(r As TdsReader, n As Integer, scale As Byte) As TimeSpan
        Dim b = r.Bytes(n)
        Dim v As Long = 0
        For i = n - 1 To 0 Step -1
            v = (v << 8) Or b(i)
        Next
        For i = scale To 6
            v *= 10
        Next
        Return TimeSpan.FromTicks(v)
    End Function

    Public Shared Function TimeLength(scale As Integer) As Integer
        If scale <= 2 Then Return 3
        If scale <= 4 Then Return 4
        Return 5
    End Function

    Public Shared Function ToDecimal(mag As BigInteger, scale As Integer, negative As Boolean) As Object
        If mag < BigInteger.Pow(2, 96) AndAlso scale <= 28 Then
            Dim b = mag.ToByteArray()
            Dim p(11) As Byte
            Array.Copy(b, p, Math.Min(12, b.Length))
            Return New Decimal(BitConverter.ToInt32(p, 0), BitConverter.ToInt32(p, 4), BitConverter.ToInt32(p, 8), negative, CByte(scale))
        End If
        Return CDbl(mag) / Math.Pow(10, scale) * If(negative, -1, 1)
    End Function
End Class

''' <summary>Builds a reply and sends it in packets, flushing whole packets as it grows.</summary>
Friend Class TdsWriter
    Private ReadOnly _s As Stream
    Private ReadOnly _buf As New MemoryStream
    Private _type As Byte = PKT_REPLY
    Private _packetId As Byte = 1
    Public PacketSize As Integer = 4096

    Public Sub New(s As Stream)
        _s = s
    End Sub

    ''' <summary>Position to roll back to when a row fails half-way.</summary>
    Public ReadOnly Property Mark As Long
        Get
            Return _buf.Length
        End Get
    End Property

    Public Sub RollbackTo(mark As Long)
        _buf.SetLength(mark)
    End Sub

    Public Sub Begin(type As Byte)
        _type = type
        _buf.SetLength(0)
    End Sub

    Public Sub U8(v As Integer)
        _buf.WriteByte(CByte(v And &HFF))
    End Sub

    Public Sub U16(v As Integer)
        _buf.Write(BitConverter.GetBytes(CUShort(v And &HFFFF)), 0, 2)
    End Sub

    Public Sub I32(v As Integer)
        _buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub

    Public Sub I64(v As Long)
        _buf.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub

    Public Sub Raw(b As Byte())
        _buf.Write(b, 0, b.Length)
    End Sub

    Public Sub BVarChar(s As String)
        s = If(s, "")
        If s.Length > 255 Then s = s.Substring(0, 255)
        U8(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub UsVarChar(s As String)
        s = If(s, "")
        If s.Length > 32000 Then s = s.Substring(0, 32000)
        U16(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>Sends every complete packet held so far; the rest waits for more tokens.</summary>
    Public Sub FlushFull()
        Dim room = PacketSize - 8
        If _buf.Length < room * 2 Then Return
        Dim data = _buf.ToArray()
        Dim sent = 0
        While data.Length - sent > room
            Send(data, sent, room, False)
            sent += room
        End While
        _buf.SetLength(0)
        _buf.Write(data, sent, data.Length - sent)
    End Sub

    ''' <summary>Sends what is left, the last packet marked end-of-message.</summary>
    Public Sub Finish()
        Dim room = PacketSize - 8
        Dim data = _buf.ToArray()
        Dim sent = 0
        While data.Length - sent > room
            Send(data, sent, room, False)
            sent += room
        End While
        Send(data, sent, data.Length - sent, True)
        _buf.SetLength(0)
        _s.Flush()
    End Sub

    Private Sub Send(data As Byte(), offset As Integer, count As Integer, last As Boolean)
        Dim h(7) As Byte
        h(0) = _type
        h(1) = If(last, CByte(1), CByte(0))
        h(2) = CByte((count + 8) >> 8) : h(3) = CByte((count + 8) And &HFF)
        h(4) = 0 : h(5) = &H34
        h(6) = _packetId : h(7) = 0
        _packetId = CByte((_packetId + 1) And &HFF)
        _s.Write(h, 0, 8)
        _s.Write(data, offset, count)
    End Sub

    ' ---- tokens ----

    Public Sub Done(token As Byte, status As Integer, curCmd As Integer, count As Long)
        U8(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Public Sub EnvChange(type As Integer, newValue As Byte(), oldValue As Byte(), Optional asText As Boolean = False)
        ' B_VARCHAR values give their length in characters, B_VARBYTE in bytes
        U8(TOK_ENVCHANGE)
        U16(1 + 1 + newValue.Length + 1 + oldValue.Length)
        U8(type)
        U8(If(asText, newValue.Length \ 2, newValue.Length)) : Raw(newValue)
        U8(If(asText, oldValue.Length \ 2, oldValue.Length)) : Raw(oldValue)
    End Sub

    Public Sub LoginAck()
        Dim prog = Encoding.Unicode.GetBytes("Microsoft SQL Server")
        U8(TOK_LOGINACK)
        U16(1 + 4 + 1 + prog.Length + 4)
        U8(1)
        Raw({&H74, &H0, &H0, &H4})
        U8(prog.Length \ 2) : Raw(prog)
        Raw({&HF, &H0, &H7, &HD0})
    End Sub

    Public Sub ErrorToken(number As Integer, state As Integer, cls As Integer, message As String, procName As String, line As Integer)
        message = If(message, "")
        If message.Length > 32000 Then message = message.Substring(0, 32000)
        Dim server = "SQLSTANDIN"
        procName = If(procName, "")
        If procName.Length > 128 Then procName = procName.Substring(0, 128)
        U8(TOK_ERROR)
        U16(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + procName.Length * 2 + 4)
        I32(number) : U8(state) : U8(cls)
        UsVarChar(message) : BVarChar(server) : BVarChar(procName)
        I32(line)
    End Sub

    Public Sub ReturnStatus(v As Integer)
        U8(TOK_RETURNSTATUS) : I32(v)
    End Sub

    Public Sub ReturnValue(ordinal As Integer, name As String, t As TdsType, value As Object)
        U8(TOK_RETURNVALUE) : U16(ordinal) : BVarChar(name) : U8(1)
        I32(0) : U16(&H9)
        TypeInfo(t)
        Me.Value(t, value)
    End Sub

    Public Sub ColMetadata(cols As IList(Of TdsType), names As IList(Of String))
        U8(TOK_COLMETADATA) : U16(cols.Count)
        For i = 0 To cols.Count - 1
            I32(0) : U16(&H9)
            TypeInfo(cols(i))
            BVarChar(names(i))
        Next
    End Sub

    Public Sub TypeInfo(t As TdsType)
        U8(t.Code)
        Select Case t.Code
            Case T_INTN, T_BITN, T_FLTN, T_MONEYN, T_DATETIMN, T_GUID
                U8(t.Length)
            Case T_DECIMALN, T_NUMERICN
                U8(17) : U8(t.Precision) : U8(t.Scale)
            Case T_DATEN
            Case T_TIMEN, T_DATETIME2N, T_DATETIMEOFFSETN
                U8(t.Scale)
            Case T_NVARCHAR, T_NCHAR, T_BIGVARCHAR, T_BIGCHAR
                U16(t.Length) : Raw(t.Collation)
            Case Else ' BIGVARBINARY, BIGBINARY
                U16(t.Length)
        End Select
    End Sub

    ''' <summary>Writes a value in the given type, converting what MariaDB gave.</summary>
    Public Sub Value(t As TdsType, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case t.Code
            Case T_INTN
                If isNull Then U8(0) : Return
                U8(t.Length)
                Dim n = ToInt64(v)
                Select Case t.Length
                    Case 1 : U8(CInt(n))
                    Case 2 : U16(CInt(n))
                    Case 4 : I32(CInt(n))
                    Case Else : I64(n)
                End Select
            Case T_BITN
                If isNull Then U8(0) : Return
                U8(1) : U8(If(ToBool(v), 1, 0))
            Case T_FLTN
                If isNull Then U8(0) : Return
                U8(t.Length)
                If t.Length = 4 Then Raw(BitConverter.GetBytes(CSng(ToDouble(v)))) Else Raw(BitConverter.GetBytes(ToDouble(v)))
            Case T_MONEYN
                If isNull Then U8(0) : Return
                Dim m = CLng(Math.Round(ToDec(v) * 10000D))
                U8(t.Length)
                If t.Length = 4 Then
                    I32(CInt(m))
                Else
                    I32(CInt(m >> 32)) : I32(CInt(m And &HFFFFFFFFL))
                End If
            Case T_DECIMALN, T_NUMERICN
                If isNull Then U8(0) : Return
                WriteDecimal(ToDec(v), t.Scale)
            Case T_DATETIMN
                If isNull Then U8(0) : Return
                Dim d = ToDate(v)
                Dim days = CInt((d.Date - New DateTime(1900, 1, 1)).TotalDays)
                If t.Length = 4 Then
                    U8(4) : U16(days) : U16(CInt(d.TimeOfDay.TotalMinutes))
                Else
                    Dim ticks = CLng(Math.Round(d.TimeOfDay.Ticks * 300.0R / 10000000.0R))
                    If ticks >= 300L * 86400L Then days += 1 : ticks = 0
                    U8(8) : I32(days) : I32(CInt(CUInt(ticks)))
                End If
            Case T_DATEN
                If isNull Then U8(0) : Return
                U8(3) : WriteDays(ToDate(v))
            Case T_TIMEN
                If isNull Then U8(0) : Return
                Dim ts = If(TypeOf v Is TimeSpan, DirectCast(v, TimeSpan), ToDate(v).TimeOfDay)
                Dim n = TdsReader.TimeLength(t.Scale)
                U8(n) : WriteTime(ts, t.Scale, n)
            Case T_DATETIME2N, T_DATETIMEOFFSETN
                If isNull Then U8(0) : Return
                Dim d = ToDate(v)
                Dim n = TdsReader.TimeLength(t.Scale)
                If t.Code = T_DATETIMEOFFSETN Then
                    U8(n + 5) : WriteTime(d.TimeOfDay, t.Scale, n) : WriteDays(d) : U16(0)
                Else
                    U8(n + 3) : WriteTime(d.TimeOfDay, t.Scale, n) : WriteDays(d)
                End If
            Case T_GUID
                If isNull Then U8(0) : Return
                U8(16) : Raw(If(TypeOf v Is Guid, DirectCast(v, Guid), Guid.Parse(v.ToString())).ToByteArray())
            Case Else
                Dim data As Byte() = Nothing
                If Not isNull Then
                    Select Case t.Code
                        Case T_NVARCHAR, T_NCHAR : data = Encoding.Unicode.GetBytes(ToText(v))
                        Case T_BIGVARCHAR, T_BIGCHAR : data = Cp1252.GetBytes(ToText(v))
                        Case Else : data = ToBytes(v)
                    End Select
                End If
                If t.IsPlp Then
                    If isNull Then I64(-1L) : Return
                    I64(data.Length)
                    If data.Length > 0 Then I32(data.Length) : Raw(data)
                    I32(0)
                Else
                    If isNull Then U16(&HFFFF) : Return
                    If data.Length > 8000 Then Array.Resize(data, 8000)
                    U16(data.Length) : Raw(data)
                End If
        End Select
    End Sub

    Private Sub WriteDecimal(d As Decimal, scale As Integer)
        Dim bits = Decimal.GetBits(d)
        Dim negative = bits(3) < 0
        Dim e = (bits(3) >> 16) And &HFF
        ' the three 32-bit words are unsigned (a word with its top bit set is a negative Integer)
        Dim mag As New BigInteger(CULng(bits(0) And &HFFFFFFFFL) Or (CULng(bits(1) And &HFFFFFFFFL) << 32))
        mag += New BigInteger(CULng(bits(2) And &HFFFFFFFFL)) << 64
        If scale >= e Then
            mag *= BigInteger.Pow(10, scale - e)
        Else
            Dim div = BigInteger.Pow(10, e - scale)
            mag = (mag + div / 2) / div
        End If
        Dim b = mag.ToByteArray()
        Dim m(15) As Byte
        Array.Copy(b, m, Math.Min(16, b.Length))
        U8(17) : U8(If(negative AndAlso Not mag.IsZero, 0, 1)) : Raw(m)
    End Sub

    Private Sub WriteDays(d As DateTime)
        Dim days = CInt((d.Date - DateTime.MinValue).TotalDays)
        U8(days And &HFF) : U8((days >> 8) And &HFF) : U8((days >> 16) And &HFF)
    End Sub

    Private Sub WriteTime(ts As TimeSpan, scale As Integer, n As Integer)
        Dim v = ts.Ticks
        For i = scale To 6
            v \= 10
        Next
        For i = 0 To n - 1
            U8(CInt(v And &HFF)) : v >>= 8
        Next
    End Sub

    ' ---- conversions of MariaDB values (user variables come back loosely typed) ----

    Private Shared ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

    Private Shared Function ToInt64(v As Object) As Long
        If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
        If TypeOf v Is String Then Return CLng(Decimal.Parse(CStr(v), Inv))
        If TypeOf v Is Byte() Then Return CLng(Decimal.Parse(Encoding.UTF8.GetString(CType(v, Byte())), Inv))
        Return Convert.ToInt64(v, Inv)
    End Function

    Private Shared Function ToBool(v As Object) As Boolean
        If TypeOf v Is Boolean Then Return CBool(v)
        Dim s = If(TypeOf v Is Byte(), Encoding.UTF8.GetString(CType(v, Byte())), Convert.ToString(v, Inv)).Trim()
        If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return True
        If s.Equals("false", StringComparison.OrdinalIgnoreCase) OrElse s = "" Then Return False
        Return Decimal.Parse(s, Inv) <> 0
    End Function

    Private Shared Function ToDouble(v As Object) As Double
        If TypeOf v Is String Then Return Double.Parse(CStr(v), Inv)
        If TypeOf v Is Byte() Then Return Double.Parse(Encoding.UTF8.GetString(CType(v, Byte())), Inv)
        Return Convert.ToDouble(v, Inv)
    End Function

    Private Shared Function ToDec(v As Object) As Decimal
        If TypeOf v Is String Then Return Decimal.Parse(CStr(v), Globalization.NumberStyles.Float, Inv)
        If TypeOf v Is Byte() Then Return Decimal.Parse(Encoding.UTF8.GetString(CType(v, Byte())), Globalization.NumberStyles.Float, Inv)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1D, 0D)
        Return Convert.ToDecimal(v, Inv)
    End Function

    Private Shared Function ToDate(v As Object) As DateTime
        If TypeOf v Is DateTime Then Return CDate(v)
        If TypeOf v Is DateTimeOffset Then Return DirectCast(v, DateTimeOffset).DateTime
        If TypeOf v Is DateOnly Then Return DirectCast(v, DateOnly).ToDateTime(TimeOnly.MinValue)
        Dim s = If(TypeOf v Is Byte(), Encoding.UTF8.GetString(CType(v, Byte())), Convert.ToString(v, Inv))
        Return DateTime.Parse(s, Inv)
    End Function

    Private Shared Function ToText(v As Object) As String
        If TypeOf v Is String Then Return CStr(v)
        If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
        If TypeOf v Is DateTime Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        Return Convert.ToString(v, Inv)
    End Function

    Private Shared Function ToBytes(v As Object) As Byte()
        If TypeOf v Is Byte() Then Return CType(v, Byte())
        If TypeOf v Is Guid Then Return DirectCast(v, Guid).ToByteArray()
        Return Encoding.UTF8.GetBytes(ToText(v))
    End Function
End Class
