' Stand-in for SQL Server: byte buffers for the TDS messages the stand-in reads and writes (little-endian unless said).

''' <summary>Builds the payload of a TDS response (tokens).</summary>
Friend Class TdsBuf
    Public ReadOnly Ms As New MemoryStream()

    Public Sub B(v As Integer)
        Ms.WriteByte(CByte(v And &HFF))
    End Sub

    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub

    Public Sub I32(v As Long)
        For k As Integer = 0 To 3
            B(CInt((v >> (8 * k)) And &HFF))
        Next
    End Sub

    Public Sub I64(v As Long)
        For k As Integer = 0 To 7
            B(CInt((v >> (8 * k)) And &HFF))
        Next
    End Sub

    Public Sub Bytes(a As Byte())
        Ms.Write(a, 0, a.Length)
    End Sub

    ''' <summary>B_VARCHAR: one byte of length in characters, then UCS-2.</summary>
    Public Sub BVarChar(s As String)
        If s.Length > 255 Then s = s.Substring(0, 255)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>US_VARCHAR: two bytes of length in characters, then UCS-2.</summary>
    Public Sub UsVarChar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public ReadOnly Property Length As Integer
        Get
            Return CInt(Ms.Length)
        End Get
    End Property

    Public Function ToArray() As Byte()
        Return Ms.ToArray()
    End Function
End Class

''' <summary>Reads the payload of a TDS request.</summary>
Friend Class TdsReader
    Public ReadOnly Data As Byte()
    Public Pos As Integer

    Public Sub New(data As Byte(), Optional pos As Integer = 0)
        Me.Data = data : Me.Pos = pos
    End Sub

    Public ReadOnly Property AtEnd As Boolean
        Get
            Return Pos >= Data.Length
        End Get
    End Property

    Public Function B() As Integer
        Pos += 1
        Return Data(Pos - 1)
    End Function

    Public Function U16() As Integer
        Pos += 2
        Return Data(Pos - 2) Or (CInt(Data(Pos - 1)) << 8)
    End Function

    Public Function I32() As Integer
        Pos += 4
        Return BitConverter.ToInt32(Data, Pos - 4)
    End Function

    Public Function U32() As UInteger
        Pos += 4
        Return BitConverter.ToUInt32(Data, Pos - 4)
    End Function

    Public Function I64() As Long
        Pos += 8
        Return BitConverter.ToInt64(Data, Pos - 8)
    End Function

    Public Function Bytes(n As Integer) As Byte()
        Dim a(n - 1) As Byte
        Array.Copy(Data, Pos, a, 0, n)
        Pos += n
        Return a
    End Function

    Public Function Chars(n As Integer) As String
        Dim s As String = Encoding.Unicode.GetString(Data, Pos, n * 2)
        Pos += n * 2
        Return s
    End Function

    Public Function BVarChar() As String
        Return Chars(B())
    End Function

    ''' <summary>Skips ALL_HEADERS (TDS 7.2+ requests start with it).</summary>
    Public Sub SkipAllHeaders()
        Dim total As Integer = BitConverter.ToInt32(Data, Pos)
        Pos += total
    End Sub
End Class
