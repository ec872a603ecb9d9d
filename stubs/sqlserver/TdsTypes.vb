' Stand-in for SQL Server: TDS data types. Result columns from MariaDB are sent as int/smallint/tinyint/bigint, bit,
' decimal, float/real, datetime, time, nvarchar and varbinary; RPC parameters are read from the types SqlClient sends.

Friend Enum TdsKind
    Int1
    Int2
    Int4
    Int8
    Bit
    Dec
    Flt4
    Flt8
    DateTime
    Time
    NVarChar
    VarBinary
End Enum

Friend Class TdsColumn
    Public Name As String
    Public Kind As TdsKind
    Public Precision As Integer
    Public Scale As Integer
    ''' <summary>Bytes for nvarchar/varbinary; -1 for (max), sent as PLP.</summary>
    Public MaxLen As Integer
End Class

Friend Module TdsTypes
    Private ReadOnly Epoch1900 As New Date(1900, 1, 1)
    ''' <summary>SQL_Latin1_General_CP1_CI_AS, the collation the stand-in announces and gives its nvarchar columns.</summary>
    Friend ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Function Describe(rd As MySqlDataReader) As List(Of TdsColumn)
        Dim schema As DataTable = rd.GetSchemaTable()
        Dim cols As New List(Of TdsColumn)
        For i As Integer = 0 To rd.FieldCount - 1
            Dim row As DataRow = schema.Rows(i)
            Dim size As Integer = If(IsDBNull(row("ColumnSize")), 0, CInt(Math.Min(CLng(row("ColumnSize")), Integer.MaxValue)))
            Dim c As New TdsColumn With {.Name = rd.GetName(i)}
            Dim t As Type = rd.GetFieldType(i)
            Dim typeName As String = rd.GetDataTypeName(i).ToUpperInvariant()
            If typeName = "BIT" AndAlso size <= 1 Then
                c.Kind = TdsKind.Bit
            ElseIf t Is GetType(Boolean) Then
                c.Kind = TdsKind.Bit
            ElseIf t Is GetType(Byte) Then
                c.Kind = TdsKind.Int1
            ElseIf t Is GetType(SByte) OrElse t Is GetType(Short) Then
                c.Kind = TdsKind.Int2
            ElseIf t Is GetType(UShort) OrElse t Is GetType(Integer) Then
                c.Kind = TdsKind.Int4
            ElseIf t Is GetType(UInteger) OrElse t Is GetType(Long) Then
                c.Kind = TdsKind.Int8
            ElseIf t Is GetType(ULong) Then
                c.Kind = TdsKind.Dec : c.Precision = 20 : c.Scale = 0
            ElseIf t Is GetType(Decimal) Then
                c.Kind = TdsKind.Dec
                Dim p As Integer = If(IsDBNull(row("NumericPrecision")), 38, CInt(row("NumericPrecision")))
                Dim s As Integer = If(IsDBNull(row("NumericScale")), 0, CInt(row("NumericScale")))
                ' Scale is capped at 28, the most a .NET Decimal holds, and precision at 38,
                ' unlike SQL Server, whose decimal columns keep any scale up to 38.
                c.Scale = Math.Max(0, Math.Min(s, 28))
                c.Precision = Math.Max(c.Scale + 1, Math.Min(If(p <= 0, 38, p), 38))
            ElseIf t Is GetType(Single) Then
                c.Kind = TdsKind.Flt4
            ElseIf t Is GetType(Double) Then
                c.Kind = TdsKind.Flt8
            ElseIf t Is GetType(Date) OrElse t Is GetType(DateTimeOffset) Then
                c.Kind = TdsKind.DateTime
            ElseIf t Is GetType(TimeSpan) Then
                c.Kind = TdsKind.Time
            ElseIf t Is GetType(Byte()) Then
                c.Kind = TdsKind.VarBinary
                c.MaxLen = If(size > 0 AndAlso size <= 8000, size, -1)
            Else
                c.Kind = TdsKind.NVarChar
                c.MaxLen = If(size > 0 AndAlso size <= 4000, size * 2, -1)
            End If
            cols.Add(c)
        Next
        Return cols
    End Function

    Public Sub WriteTypeInfo(buf As TdsBuf, c As TdsColumn)
        Select Case c.Kind
            Case TdsKind.Int1 : buf.B(&H26) : buf.B(1)
            Case TdsKind.Int2 : buf.B(&H26) : buf.B(2)
            Case TdsKind.Int4 : buf.B(&H26) : buf.B(4)
            Case TdsKind.Int8 : buf.B(&H26) : buf.B(8)
            Case TdsKind.Bit : buf.B(&H68) : buf.B(1)
            Case TdsKind.Dec : buf.B(&H6A) : buf.B(17) : buf.B(c.Precision) : buf.B(c.Scale)
            Case TdsKind.Flt4 : buf.B(&H6D) : buf.B(4)
            Case TdsKind.Flt8 : buf.B(&H6D) : buf.B(8)
            Case TdsKind.DateTime : buf.B(&H6F) : buf.B(8)
            Case TdsKind.Time : buf.B(&H29) : buf.B(7)
            Case TdsKind.NVarChar
                buf.B(&HE7) : buf.U16(If(c.MaxLen < 0, &HFFFF, Math.Max(2, c.MaxLen))) : buf.Bytes(Collation)
            Case TdsKind.VarBinary
                buf.B(&HA5) : buf.U16(If(c.MaxLen < 0, &HFFFF, Math.Max(1, c.MaxLen)))
        End Select
    End Sub

    Public Sub WriteValue(buf As TdsBuf, c As TdsColumn, v As Object)
        Dim isNull As Boolean = v Is Nothing OrElse IsDBNull(v)
        Select Case c.Kind
            Case TdsKind.Int1, TdsKind.Int2, TdsKind.Int4, TdsKind.Int8
                If isNull Then buf.B(0) : Return
                Dim n As Long = Convert.ToInt64(v)
                Select Case c.Kind
                    Case TdsKind.Int1 : buf.B(1) : buf.B(CInt(n))
                    Case TdsKind.Int2 : buf.B(2) : buf.U16(CInt(n And &HFFFF))
                    Case TdsKind.Int4 : buf.B(4) : buf.I32(n)
                    Case Else : buf.B(8) : buf.I64(n)
                End Select
            Case TdsKind.Bit
                If isNull Then buf.B(0) : Return
                buf.B(1) : buf.B(If(Convert.ToUInt64(If(TypeOf v Is Boolean, If(CBool(v), 1, 0), v)) <> 0UL, 1, 0))
            Case TdsKind.Dec
                If isNull Then buf.B(0) : Return
                WriteDecimal(buf, Convert.ToDecimal(v), c.Scale)
            Case TdsKind.Flt4
                If isNull Then buf.B(0) : Return
                buf.B(4) : buf.Bytes(BitConverter.GetBytes(Convert.ToSingle(v)))
            Case TdsKind.Flt8
                If isNull Then buf.B(0) : Return
                buf.B(8) : buf.Bytes(BitConverter.GetBytes(Convert.ToDouble(v)))
            Case TdsKind.DateTime
                Dim d As Date
                If Not isNull Then d = If(TypeOf v Is DateTimeOffset, CType(v, DateTimeOffset).DateTime, CDate(v))
                ' Dates before 1753 go out as NULL in this stub, while SQL Server's datetime
                ' cannot hold them and raises an out-of-range error instead of returning NULL.
                If isNull OrElse d.Year < 1753 Then buf.B(0) : Return
                Dim days As Integer = CInt((d.Date - Epoch1900).TotalDays)
                Dim ticks As Long = CLng(Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))
                ' A time that rounds up to a whole day is held at the last 1/300-second tick of
                ' that same day, whereas SQL Server rounds such a value (23:59:59.999) up to
                ' midnight of the next day.
                If ticks >= 300L * 86400 Then ticks = 300L * 86400 - 1
                buf.B(8) : buf.I32(days) : buf.I32(ticks)
            Case TdsKind.Time
                If isNull Then buf.B(0) : Return
                Dim ts As TimeSpan = CType(v, TimeSpan)
                Dim t As Long = ts.Ticks Mod TimeSpan.TicksPerDay
                If t < 0 Then t += TimeSpan.TicksPerDay
                buf.B(5)
                For k As Integer = 0 To 4
                    buf.B(CInt((t >> (8 * k)) And &HFF))
                Next
            Case TdsKind.NVarChar
                Dim bytes As Byte() = If(isNull, Nothing, Encoding.Unicode.GetBytes(ToText(v)))
                WriteVar(buf, c.MaxLen, bytes)
            Case TdsKind.VarBinary
                WriteVar(buf, c.MaxLen, If(isNull, Nothing, CType(v, Byte())))
        End Select
    End Sub

    Private Function ToText(v As Object) As String
        If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss")
        Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>A value of a USHORTLEN type, or PLP (chunked) for (max) columns.</summary>
    Private Sub WriteVar(buf As TdsBuf, maxLen As Integer, bytes As Byte())
        If maxLen >= 0 Then
            If bytes Is Nothing Then buf.U16(&HFFFF) : Return
            If bytes.Length > 8000 Then ReDim Preserve bytes(7999)
            buf.U16(bytes.Length) : buf.Bytes(bytes)
            Return
        End If
        If bytes Is Nothing Then buf.I64(-1) : Return
        buf.I64(bytes.Length)
        If bytes.Length > 0 Then buf.I32(bytes.Length) : buf.Bytes(bytes)
        buf.I32(0)
    End Sub

    Private Sub WriteDecimal(buf As TdsBuf, d As Decimal, scale As Integer)
        d = Math.Round(d, scale, MidpointRounding.AwayFromZero)
        Dim positive As Boolean = d >= 0
        d = Math.Abs(d)
        For k As Integer = 1 To scale
            d *= 10D
        Next
        Dim bits As Integer() = Decimal.GetBits(Decimal.Truncate(d))
        ' after scaling the value is an integer (scale 0 in bits(3))
        buf.B(17) : buf.B(If(positive, 1, 0))
        buf.I32(bits(0)) : buf.I32(bits(1)) : buf.I32(bits(2)) : buf.I32(0)
    End Sub

    ' ---------- RPC parameters ----------

    Private Function CollationEncoding(coll As Byte()) As Encoding
        Try
            Dim lcid As Integer = coll(0) Or (CInt(coll(1)) << 8) Or ((CInt(coll(2)) And &HF) << 16)
            Dim cp As Integer = 1252
            If coll(4) = 0 AndAlso lcid <> 0 Then cp = Globalization.CultureInfo.GetCultureInfo(lcid).TextInfo.ANSICodePage
            Return Encoding.GetEncoding(cp)
        Catch
            Return Encoding.GetEncoding(1252)
        End Try
    End Function

    ''' <summary>Reads TYPE_INFO and the value of one RPC parameter as a .NET value (DBNull for NULL).</summary>
    Public Function ReadParam(r As TdsReader) As Object
        Dim type As Integer = r.B()
        Select Case type
            Case &H1F : Return DBNull.Value
            Case &H30 : Return CByte(r.B())
            Case &H32 : Return r.B() <> 0
            Case &H34 : Return CShort(BitConverter.ToInt16(r.Bytes(2), 0))
            Case &H38 : Return r.I32()
            Case &H7F : Return r.I64()
            Case &H3B : Return BitConverter.ToSingle(r.Bytes(4), 0)
            Case &H3E : Return BitConverter.ToDouble(r.Bytes(8), 0)
            Case &H3D : Return ReadDateTime(r, 8)
            Case &H3A : Return ReadDateTime(r, 4)
            Case &H3C : Return ReadMoney(r, 8)
            Case &H7A : Return ReadMoney(r, 4)
            Case &H24, &H26, &H68, &H6D, &H6E, &H6F ' GUID, INTN, BITN, FLTN, MONEYN, DATETIMN
                r.B()
                Dim len As Integer = r.B()
                If len = 0 Then Return DBNull.Value
                Select Case type
                    Case &H24 : Return New Guid(r.Bytes(16)).ToString()
                    Case &H68 : Return r.B() <> 0
                    Case &H6E : Return ReadMoney(r, len)
                    Case &H6F : Return ReadDateTime(r, len)
                    Case &H6D : Return If(len = 4, CDbl(BitConverter.ToSingle(r.Bytes(4), 0)), BitConverter.ToDouble(r.Bytes(8), 0))
                    Case Else
                        Select Case len
                            Case 1 : Return CByte(r.B())
                            Case 2 : Return BitConverter.ToInt16(r.Bytes(2), 0)
                            Case 4 : Return r.I32()
                            Case Else : Return r.I64()
                        End Select
                End Select
            Case &H37, &H3F, &H6A, &H6C ' DECIMAL, NUMERIC
                r.B()
                r.B()
                Dim scale As Integer = r.B()
                Dim len As Integer = r.B()
                If len = 0 Then Return DBNull.Value
                Dim positive As Boolean = r.B() = 1
                Dim mag As Byte() = r.Bytes(len - 1)
                Dim parts(3) As Integer
                For k As Integer = 0 To Math.Min(3, (mag.Length \ 4) - 1)
                    parts(k) = BitConverter.ToInt32(mag, k * 4)
                Next
                ' Only the low 12 bytes of the magnitude go into the Decimal, and the scale stops
                ' at 28, so values that SQL Server's 17-byte decimal holds beyond .NET Decimal's
                ' range are not kept as SQL Server keeps them.
                Return New Decimal(parts(0), parts(1), parts(2), Not positive, CByte(Math.Min(scale, 28)))
            Case &H28 ' DATE
                Dim len As Integer = r.B()
                If len = 0 Then Return DBNull.Value
                Return New Date(1, 1, 1).AddDays(Read3(r))
            Case &H29, &H2A, &H2B ' TIME, DATETIME2, DATETIMEOFFSET
                Dim scale As Integer = r.B()
                Dim len As Integer = r.B()
                If len = 0 Then Return DBNull.Value
                Dim timeLen As Integer = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim units As Long = 0
                Dim tb As Byte() = r.Bytes(timeLen)
                For k As Integer = timeLen - 1 To 0 Step -1
                    units = (units << 8) Or tb(k)
                Next
                Dim ticks As Long = units * CLng(Math.Pow(10, 7 - scale))
                If type = &H29 Then Return New TimeSpan(ticks)
                Dim d As Date = New Date(1, 1, 1).AddDays(Read3(r)).AddTicks(ticks)
                If type = &H2B Then d = d.AddMinutes(BitConverter.ToInt16(r.Bytes(2), 0))
                Return d
            Case &HA5, &HA7, &HAD, &HAF, &HE7, &HEF ' (var)binary, (var)char, n(var)char
                Dim maxLen As Integer = r.U16()
                Dim coll As Byte() = Nothing
                If type <> &HA5 AndAlso type <> &HAD Then coll = r.Bytes(5)
                Dim data As Byte()
                If maxLen = &HFFFF Then
                    data = ReadPlp(r)
                Else
                    Dim len As Integer = r.U16()
                    data = If(len = &HFFFF, Nothing, r.Bytes(len))
                End If
                Return Decode(type, coll, data)
            Case &H22, &H23, &H63 ' image, text, ntext
                r.I32()
                Dim coll As Byte() = Nothing
                If type <> &H22 Then coll = r.Bytes(5)
                Dim len As Integer = r.I32()
                Dim data As Byte() = If(len = -1, Nothing, r.Bytes(len))
                Return Decode(If(type = &H22, &HA5, If(type = &H63, &HE7, &HA7)), coll, data)
            Case &HF1 ' xml
                If r.B() <> 0 Then r.BVarChar() : r.BVarChar() : r.Chars(r.U16())
                Dim data As Byte() = ReadPlp(r)
                Return If(data Is Nothing, CObj(DBNull.Value), Encoding.Unicode.GetString(data))
        End Select
        ' Parameter types with no case above, such as sql_variant or table-valued parameters,
        ' throw here, though SQL Server accepts them in an RPC.
        Throw New NotSupportedException("parameter type 0x" & Hex(type))
    End Function

    Private Function Decode(type As Integer, coll As Byte(), data As Byte()) As Object
        If data Is Nothing Then Return DBNull.Value
        Select Case type
            Case &HA5, &HAD : Return data
            Case &HE7, &HEF : Return Encoding.Unicode.GetString(data)
            Case Else : Return CollationEncoding(coll).GetString(data)
        End Select
    End Function

    Private Function ReadPlp(r As TdsReader) As Byte()
        Dim total As Long = r.I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim chunk As Integer = r.I32()
            If chunk = 0 Then Exit Do
            ms.Write(r.Data, r.Pos, chunk)
            r.Pos += chunk
        Loop
        Return ms.ToArray()
    End Function

    Private Function Read3(r As TdsReader) As Integer
        Dim b As Byte() = r.Bytes(3)
        Return b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)
    End Function

    Private Function ReadDateTime(r As TdsReader, len As Integer) As Date
        If len = 4 Then
            Dim days As Integer = r.U16()
            Dim minutes As Integer = r.U16()
            Return Epoch1900.AddDays(days).AddMinutes(minutes)
        End If
        Dim d As Integer = r.I32()
        Dim t As Long = r.U32()
        Return Epoch1900.AddDays(d).AddTicks(CLng(Math.Round(t * TimeSpan.TicksPerSecond / 300.0)))
    End Function

    Private Function ReadMoney(r As TdsReader, len As Integer) As Decimal
        If len = 4 Then Return r.I32() / 10000D
        Dim hi As Long = r.I32()
        Dim lo As Long = r.U32()
        Return ((hi << 32) Or lo) / 10000D
    End Function
End Module
