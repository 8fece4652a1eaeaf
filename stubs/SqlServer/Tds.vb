' Stand-in for Microsoft SQL Server: a minimal TDS server that hands each statement to SQLite, one file per catalog. Not a product; for running and testing SelmeLin here.
' This file: the TDS wire format (MS-TDS) - packets, the tokens the server writes, the RPC parameter values it reads.
Imports System.Globalization
Imports System.IO
Imports System.Numerics
Imports System.Text

Friend Class TdsMessage
    Public Type As Byte
    Public Status As Byte
    Public Data As Byte()
End Class

Friend Enum ColKind
    Int1
    Int2
    Int4
    Int8
    Bit
    Dec
    Float
    DateTime
    DateOnly
    NVarChar
    NVarCharMax
    VarBinary
    VarBinaryMax
End Enum

Friend Class ColInfo
    Public Name As String
    Public Kind As ColKind
    Public Prec As Integer = 18
    Public Scale As Integer
End Class

Friend Module Tds
    ''' <summary>
    ''' Every NVARCHAR column in COLMETADATA is sent with this one collation, whatever the catalog
    ''' holds, while SQL Server sends each column's own collation.
    ''' </summary>
    Public ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34} ' SQL_Latin1_General_CP1_CI_AS
    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public ReadOnly Day1900 As New Date(1900, 1, 1)
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"
    Private ReadOnly DateForms As String() = {DateFormat, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyyMMdd", "yyyy-MM-dd HH:mm:ss.FFFFFFF"}

    ''' <summary>Reads one message: packets joined until the end-of-message status bit. Nothing at end of stream.</summary>
    Function ReadMessage(s As Stream) As TdsMessage
        Dim hdr(7) As Byte, ms As New MemoryStream(), msg As TdsMessage = Nothing
        Do
            If Not ReadFull(s, hdr, 8) Then Return Nothing
            Dim len = (CInt(hdr(2)) << 8) Or hdr(3)
            If len < 8 Then Throw New IOException("bad TDS packet length " & len)
            Dim body(len - 9) As Byte
            If Not ReadFull(s, body, len - 8) Then Return Nothing
            ms.Write(body, 0, body.Length)
            If msg Is Nothing Then msg = New TdsMessage With {.Type = hdr(0), .Status = hdr(1)}
            If (hdr(1) And 1) <> 0 Then Exit Do
        Loop
        msg.Data = ms.ToArray()
        Return msg
    End Function

    Private Function ReadFull(s As Stream, buf As Byte(), n As Integer) As Boolean
        Dim got = 0
        While got < n
            Dim k = s.Read(buf, got, n - got)
            If k <= 0 Then Return False
            got += k
        End While
        Return True
    End Function

    Function ParseDate(v As Object) As Date
        Dim s = Convert.ToString(v, Inv).Trim()
        Dim d As Date
        If Date.TryParseExact(s, DateForms, Inv, DateTimeStyles.None, d) OrElse Date.TryParse(s, Inv, DateTimeStyles.None, d) Then Return d
        Throw New FormatException("not a date: " & s)
    End Function

    Function DecLen(prec As Integer) As Integer
        Return If(prec <= 9, 5, If(prec <= 19, 9, If(prec <= 28, 13, 17)))
    End Function

    ''' <summary>Reads an RPC parameter's TYPE_INFO and value; returns a value SQLite can bind (Long, Double, String, Byte(), DBNull).</summary>
    Function ReadParamValue(r As TdsReader) As Object
        Dim t = r.U8()
        Select Case t
            Case &H1F : Return DBNull.Value                              ' NULLTYPE
            Case &H30 : Return CLng(r.U8())                              ' INT1
            Case &H32 : Return CLng(If(r.U8() <> 0, 1, 0))               ' BIT
            Case &H34 : Return CLng(BitConverter.ToInt16(r.Take(2), 0))  ' INT2
            Case &H38 : Return CLng(r.I32())                             ' INT4
            Case &H7F : Return BitConverter.ToInt64(r.Take(8), 0)        ' INT8
            Case &H3B : Return CDbl(BitConverter.ToSingle(r.Take(4), 0)) ' FLT4
            Case &H3E : Return BitConverter.ToDouble(r.Take(8), 0)       ' FLT8
            Case &H3D, &H3A, &H3C, &H7A : Return FixedLenValue(t, r.Take(If(t = &H3D OrElse t = &H3C, 8, 4)))
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24                      ' INTN BITN FLTN MONEYN DATETIMN GUID
                r.U8()
                Dim n = r.U8()
                If n = 0 Then Return DBNull.Value
                Dim b = r.Take(n)
                Select Case t
                    Case &H26 : Return If(n = 1, CLng(b(0)), If(n = 2, CLng(BitConverter.ToInt16(b, 0)), If(n = 4, CLng(BitConverter.ToInt32(b, 0)), BitConverter.ToInt64(b, 0))))
                    Case &H68 : Return CLng(If(b(0) <> 0, 1, 0))
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                    Case &H24 : Return New Guid(b).ToString().ToUpperInvariant()
                    Case &H6E : Return FixedLenValue(If(n = 8, CByte(&H3C), CByte(&H7A)), b)
                    Case Else : Return FixedLenValue(If(n = 8, CByte(&H3D), CByte(&H3A)), b)
                End Select
            Case &H6A, &H6C, &H37, &H3F                                  ' DECIMALN NUMERICN (and legacy)
                r.U8() : r.U8()
                Dim scale = r.U8(), n = r.U8()
                If n = 0 Then Return DBNull.Value
                Dim b = r.Take(n), mag(n - 1) As Byte ' sign byte, then magnitude little-endian (+ one 0 byte keeps it positive)
                Array.Copy(b, 1, mag, 0, n - 1)
                ' DECIMAL and NUMERIC parameters become a Double here, so digits beyond about
                ' fifteen significant ones are lost, while SQL Server keeps the exact value up to
                ' 38 digits.
                Dim v = Double.Parse(New BigInteger(mag).ToString() & "E-" & scale, Inv)
                Return If(b(0) = 0, -v, v)
            Case &H28                                                    ' DATEN
                Dim n = r.U8()
                If n = 0 Then Return DBNull.Value
                Return DayDate(r.Take(3), 0).ToString(DateFormat, Inv)
            Case &H29, &H2A, &H2B                                        ' TIMEN DATETIME2N DATETIMEOFFSETN
                Dim scale = r.U8(), n = r.U8()
                If n = 0 Then Return DBNull.Value
                Dim b = r.Take(n), tl = If(scale <= 2, 3, If(scale <= 4, 4, 5)), units As Long = 0
                For i = tl - 1 To 0 Step -1 : units = (units << 8) Or b(i) : Next
                Dim tod = TimeSpan.FromTicks(units * CLng(10 ^ (7 - scale)))
                ' TIME, DATETIME2 and DATETIMEOFFSET values come back as text with milliseconds
                ' only, which drops the finer fractional digits that SQL Server keeps.
                If t = &H29 Then Return (Date.MinValue + tod).ToString("HH:mm:ss.fff", Inv)
                Dim d = DayDate(b, tl) + tod
                ' The offset minutes are added to the stored UTC time and the offset is then
                ' dropped, so the value arrives as local time alone, while SQL Server keeps both
                ' the time and its offset.
                If t = &H2B Then d = d.AddMinutes(BitConverter.ToInt16(b, tl + 3))
                Return d.ToString(DateFormat, Inv)
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD                      ' NVARCHAR NCHAR BIGVARCHR BIGCHAR BIGVARBIN BIGBINARY
                Dim max = r.U16()
                If t <> &HA5 AndAlso t <> &HAD Then r.Take(5)
                Dim b As Byte()
                If max = &HFFFF Then
                    b = r.Plp()
                Else
                    Dim n = r.U16()
                    b = If(n = &HFFFF, Nothing, r.Take(n))
                End If
                Return Bytes2Value(t, b)
            Case &H63, &H23, &H22                                        ' NTEXT TEXT IMAGE
                r.I32()
                If t <> &H22 Then r.Take(5)
                Dim n = r.I32()
                Return Bytes2Value(t, If(n = -1, Nothing, r.Take(n)))
            Case &HF1                                                    ' XML
                If r.U8() <> 0 Then r.BVarChar() : r.BVarChar() : r.UsVarChar()
                Return Bytes2Value(&HE7, r.Plp())
            Case Else
                ' Other parameter types, such as table-valued parameters or sql_variant, fail
                ' here, while SQL Server accepts them.
                Throw New NotSupportedException("parameter type 0x" & t.ToString("X2") & " is not supported by the stand-in")
        End Select
    End Function

    Private Function Bytes2Value(t As Byte, b As Byte()) As Object
        If b Is Nothing Then Return DBNull.Value
        Select Case t
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(b)
            Case &HA7, &HAF, &H23 : Return Encoding.GetEncoding(1252).GetString(b)
            Case Else : Return b
        End Select
    End Function

    Private Function DayDate(b As Byte(), o As Integer) As Date
        Return New Date((CLng(b(o)) Or (CLng(b(o + 1)) << 8) Or (CLng(b(o + 2)) << 16)) * TimeSpan.TicksPerDay)
    End Function

    Private Function FixedLenValue(t As Byte, b As Byte()) As Object
        Select Case t
            Case &H3D : Return Day1900.AddDays(BitConverter.ToInt32(b, 0)).AddTicks(CLng(BitConverter.ToUInt32(b, 4) * 10000000.0 / 300.0)).ToString(DateFormat, Inv)
            Case &H3A : Return Day1900.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2)).ToString(DateFormat, Inv)
            Case &H3C : Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000.0
            Case Else : Return BitConverter.ToInt32(b, 0) / 10000.0
        End Select
    End Function
End Module

''' <summary>Reads little-endian TDS fields from a message body.</summary>
Friend Class TdsReader
    Public ReadOnly D As Byte()
    Public Pos As Integer
    Sub New(data As Byte(), Optional start As Integer = 0)
        D = data : Pos = start
    End Sub
    ReadOnly Property Eof As Boolean
        Get
            Return Pos >= D.Length
        End Get
    End Property
    Function Take(n As Integer) As Byte()
        If n < 0 OrElse Pos + n > D.Length Then Throw New InvalidDataException("TDS message too short")
        Dim b(n - 1) As Byte
        Array.Copy(D, Pos, b, 0, n) : Pos += n
        Return b
    End Function
    Function U8() As Byte
        Return Take(1)(0)
    End Function
    Function U16() As Integer
        Return BitConverter.ToUInt16(Take(2), 0)
    End Function
    Function I32() As Integer
        Return BitConverter.ToInt32(Take(4), 0)
    End Function
    Function UStr(chars As Integer) As String
        Return Encoding.Unicode.GetString(Take(chars * 2))
    End Function
    Function BVarChar() As String
        Return UStr(U8())
    End Function
    Function UsVarChar() As String
        Return UStr(U16())
    End Function
    ''' <summary>PLP value: 8-byte total length (all ones = NULL), then chunks until a zero-length one.</summary>
    Function Plp() As Byte()
        Dim total = BitConverter.ToUInt64(Take(8), 0)
        If total = UInt64.MaxValue Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(Take(n), 0, n)
        Loop
        Return ms.ToArray()
    End Function
End Class

''' <summary>Builds a server reply (tokens) and sends it split into packets.</summary>
Friend Class TdsWriter
    Private ReadOnly ms As New MemoryStream()

    Sub B(v As Integer)
        ms.WriteByte(CByte(v And &HFF))
    End Sub
    Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Sub Bytes(b As Byte())
        ms.Write(b, 0, b.Length)
    End Sub
    Sub BVarChar(s As String)
        If s.Length > 255 Then s = s.Substring(0, 255)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub UsVarChar(s As String)
        If s.Length > 32000 Then s = s.Substring(0, 32000)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub Send(s As Stream, type As Byte, packetSize As Integer)
        If ms.Length = 0 Then Return ' nothing to say (the reply already went)
        Dim data = ms.ToArray(), pos = 0, id = 1
        ms.SetLength(0)
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim pkt(n + 7) As Byte
            pkt(0) = type : pkt(1) = CByte(If(pos + n >= data.Length, 1, 0))
            ' Header bytes 4-5 (SPID) and 7 (window) stay 0 in every packet, while SQL Server puts
            ' the session's SPID in the packets it sends.
            pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And &HFF) : pkt(6) = CByte(id And &HFF)
            Buffer.BlockCopy(data, pos, pkt, 8, n)
            s.Write(pkt, 0, pkt.Length)
            pos += n : id += 1
        Loop While pos < data.Length
        s.Flush()
    End Sub

    ''' <summary>DONE (FD), DONEPROC (FE) or DONEINPROC (FF). Status: 1 more, 2 error, 0x10 count valid, 0x20 attention.</summary>
    Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : Bytes(BitConverter.GetBytes(count))
    End Sub

    Sub ErrorToken(number As Integer, cls As Integer, msg As String)
        If msg.Length > 4000 Then msg = msg.Substring(0, 4000)
        ' The state and the line number are always 1, the server name is fixed and the procedure
        ' name is empty, while SQL Server fills these in from the statement that raised the error.
        Dim srv = "SQLSERVER"
        B(&HAA) : U16(4 + 1 + 1 + 2 + msg.Length * 2 + 1 + srv.Length * 2 + 1 + 4)
        I32(number) : B(1) : B(cls) : UsVarChar(msg) : BVarChar(srv) : BVarChar("") : I32(1)
    End Sub

    Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        B(&HE3) : U16(3 + (newValue.Length + oldValue.Length) * 2) : B(type) : BVarChar(newValue) : BVarChar(oldValue)
    End Sub
    Sub EnvChange(type As Integer, newValue As Byte(), oldValue As Byte())
        B(&HE3) : U16(3 + newValue.Length + oldValue.Length) : B(type)
        B(newValue.Length) : Bytes(newValue) : B(oldValue.Length) : Bytes(oldValue)
    End Sub

    Sub LoginAck()
        Dim prog = "Microsoft SQL Server"
        ' This always claims TDS 7.4 and the same program name and version, whatever the client's
        ' LOGIN7 asked for, while SQL Server answers with the TDS version it negotiated and its
        ' own build.
        B(&HAD) : U16(1 + 4 + 1 + prog.Length * 2 + 4) : B(1)
        Bytes({&H74, 0, 0, 4})            ' TDS 7.4, big-endian here
        BVarChar(prog) : Bytes({15, 0, 7, 208}) ' 15.0.2000
    End Sub

    Sub ColMetadata(cols As IList(Of ColInfo))
        B(&H81) : U16(cols.Count)
        For Each c In cols
            ' Every column is declared nullable, with user type 0 and no other flags such as
            ' identity or updatable, while SQL Server sends each column's real nullability and
            ' flags.
            I32(0) : U16(1) ' user type, flags: nullable
            Select Case c.Kind
                Case ColKind.Int1 : B(&H26) : B(1)
                Case ColKind.Int2 : B(&H26) : B(2)
                Case ColKind.Int4 : B(&H26) : B(4)
                Case ColKind.Int8 : B(&H26) : B(8)
                Case ColKind.Bit : B(&H68) : B(1)
                Case ColKind.Dec : B(&H6A) : B(DecLen(c.Prec)) : B(c.Prec) : B(c.Scale)
                Case ColKind.Float : B(&H6D) : B(8)
                Case ColKind.DateTime : B(&H6F) : B(8)
                Case ColKind.DateOnly : B(&H28)
                Case ColKind.NVarChar : B(&HE7) : U16(8000) : Bytes(Collation)
                Case ColKind.NVarCharMax : B(&HE7) : U16(&HFFFF) : Bytes(Collation)
                Case ColKind.VarBinary : B(&HA5) : U16(8000)
                Case ColKind.VarBinaryMax : B(&HA5) : U16(&HFFFF)
            End Select
            BVarChar(c.Name)
        Next
    End Sub

    Sub Row(cols As IList(Of ColInfo), values As Object())
        B(&HD1)
        For i = 0 To cols.Count - 1
            Dim enc As Byte()
            Try
                enc = EncodeValue(cols(i), values(i))
            Catch ex As Exception
                enc = EncodeValue(cols(i), DBNull.Value) ' a value SQLite holds that the declared type cannot show
            End Try
            Bytes(enc)
        Next
    End Sub

    ''' <summary>One column value of a ROW token, length prefix included.</summary>
    Private Shared Function EncodeValue(c As ColInfo, v As Object) As Byte()
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Dim o As New MemoryStream()
        Select Case c.Kind
            Case ColKind.Int1, ColKind.Int2, ColKind.Int4, ColKind.Int8
                If isNull Then Return {0}
                Dim n = If(TypeOf v Is Double, CLng(Math.Round(CDbl(v))), Convert.ToInt64(v, Inv))
                Dim size = If(c.Kind = ColKind.Int1, 1, If(c.Kind = ColKind.Int2, 2, If(c.Kind = ColKind.Int4, 4, 8)))
                If size = 1 AndAlso (n < 0 OrElse n > 255) Then Throw New OverflowException()
                If size > 1 AndAlso size < 8 AndAlso (n >= (1L << (size * 8 - 1)) OrElse n < -(1L << (size * 8 - 1))) Then Throw New OverflowException()
                o.WriteByte(CByte(size)) : o.Write(BitConverter.GetBytes(n), 0, size)
            Case ColKind.Bit
                If isNull Then Return {0}
                Dim str = TryCast(v, String)
                Dim bv = If(str IsNot Nothing, str.Trim() = "1" OrElse str.Trim().Equals("true", StringComparison.OrdinalIgnoreCase), Convert.ToDouble(v, Inv) <> 0)
                Return {1, CByte(If(bv, 1, 0))}
            Case ColKind.Dec
                If isNull Then Return {0}
                Dim d = If(TypeOf v Is Double, Decimal.Parse(CDbl(v).ToString("R", Inv), NumberStyles.Float, Inv), Convert.ToDecimal(v, Inv))
                d = Math.Round(d, c.Scale, MidpointRounding.AwayFromZero) ' SQLite keeps decimals as REAL
                Dim mag = New BigInteger(Decimal.Truncate(Math.Abs(d) * CDec(10 ^ c.Scale))).ToByteArray()
                Dim len = DecLen(c.Prec)
                While mag.Length > len - 1 AndAlso mag(mag.Length - 1) = 0 : Array.Resize(mag, mag.Length - 1) : End While
                If mag.Length > len - 1 Then len = 17
                Dim body(len) As Byte ' length byte, sign byte, len - 1 bytes of magnitude
                body(0) = CByte(len) : body(1) = CByte(If(d < 0, 0, 1))
                Array.Copy(mag, 0, body, 2, mag.Length)
                Return body
            Case ColKind.Float
                If isNull Then Return {0}
                o.WriteByte(8) : o.Write(BitConverter.GetBytes(Convert.ToDouble(v, Inv)), 0, 8)
            Case ColKind.DateTime
                If isNull Then Return {0}
                Dim dt = If(TypeOf v Is Date, CDate(v), ParseDate(v))
                Dim days = (dt.Date - Day1900).Days
                Dim ticks = CLng(Math.Round(dt.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond, MidpointRounding.AwayFromZero))
                If ticks >= 300L * 86400 Then days += 1 : ticks = 0
                o.WriteByte(8) : o.Write(BitConverter.GetBytes(days), 0, 4) : o.Write(BitConverter.GetBytes(CUInt(ticks)), 0, 4)
            Case ColKind.DateOnly
                If isNull Then Return {0}
                Dim days = CInt(If(TypeOf v Is Date, CDate(v), ParseDate(v)).Ticks \ TimeSpan.TicksPerDay)
                Return {3, CByte(days And &HFF), CByte((days >> 8) And &HFF), CByte(days >> 16)}
            Case Else
                Dim bytes As Byte() = Nothing
                If Not isNull Then
                    If c.Kind = ColKind.VarBinary OrElse c.Kind = ColKind.VarBinaryMax Then
                        bytes = If(TypeOf v Is Byte(), DirectCast(v, Byte()), Encoding.UTF8.GetBytes(Convert.ToString(v, Inv)))
                    Else
                        bytes = Encoding.Unicode.GetBytes(If(TypeOf v Is Byte(), BitConverter.ToString(DirectCast(v, Byte())), Convert.ToString(v, Inv)))
                    End If
                End If
                If c.Kind = ColKind.NVarChar OrElse c.Kind = ColKind.VarBinary Then
                    If bytes Is Nothing Then Return {&HFF, &HFF}
                    If bytes.Length > 8000 Then Array.Resize(bytes, 8000)
                    o.Write(BitConverter.GetBytes(CUShort(bytes.Length)), 0, 2) : o.Write(bytes, 0, bytes.Length)
                Else ' PLP: total length, one chunk, terminator
                    If bytes Is Nothing Then Return BitConverter.GetBytes(UInt64.MaxValue)
                    o.Write(BitConverter.GetBytes(CLng(bytes.Length)), 0, 8)
                    If bytes.Length > 0 Then o.Write(BitConverter.GetBytes(bytes.Length), 0, 4) : o.Write(bytes, 0, bytes.Length)
                    o.Write(BitConverter.GetBytes(0), 0, 4)
                End If
        End Select
        Return o.ToArray()
    End Function
End Class
