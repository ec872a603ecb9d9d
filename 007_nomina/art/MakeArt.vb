' Writes a .resx of blank placeholder art (the program's own art is missing).
' Usage: mono MakeArt.exe <out.resx> <entry>...   entry: name=bitmap | name=icon | name=imagelist:<count>
' Mono cannot serialize an ImageList, so its stream is written in the layout ImageListStreamer
' reads: "MSFt" and run-length pairs over a 28-byte list header followed by one bitmap strip.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Resources
Imports System.Runtime.Serialization
Imports System.Windows.Forms

Module MakeArt
    <Serializable>
    Class ListaImagenes
        Implements ISerializable
        Public Datos As Byte()
        Public Sub GetObjectData(info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
            info.SetType(GetType(ImageListStreamer))
            info.AddValue("Data", Datos, GetType(Byte()))
        End Sub
    End Class

    Function Lista(cantidad As Integer) As ListaImagenes
        Dim crudo As New MemoryStream(), w As New BinaryWriter(crudo)
        w.Write(New Byte() {73, 76, 1, 1})
        For Each valor As UShort In {cantidad, cantidad, 4, 16, 16}
            w.Write(valor)
        Next
        w.Write(&HFFFFFFFFUI) : w.Write(CUShort(&H21))
        For i = 1 To 4 : w.Write(CShort(-1)) : Next
        Dim bmp As New MemoryStream()
        Dim tira As New Bitmap(64, 16 * Math.Max(1, (cantidad + 3) \ 4)) : tira.Save(bmp, ImageFormat.Bmp)
        Dim b = bmp.ToArray()
        Array.Clear(b, 34, 4)
        w.Write(b)
        Dim datos As New MemoryStream()
        datos.Write(New Byte() {77, 83, 70, 116}, 0, 4)
        Dim entrada = crudo.ToArray(), p = 0
        While p < entrada.Length
            Dim n = 1
            While p + n < entrada.Length AndAlso n < 255 AndAlso entrada(p + n) = entrada(p)
                n += 1
            End While
            datos.WriteByte(CByte(n)) : datos.WriteByte(entrada(p))
            p += n
        End While
        Return New ListaImagenes With {.Datos = datos.ToArray()}
    End Function

    Function Main(args As String()) As Integer
        Using w As New ResXResourceWriter(args(0))
            For Each entrada In args.Skip(1)
                Dim nombre = entrada.Substring(0, entrada.LastIndexOf("="c))
                Dim tipo = entrada.Substring(nombre.Length + 1)
                If tipo = "bitmap" Then
                    w.AddResource(nombre, New Bitmap(16, 16))
                ElseIf tipo = "icon" Then
                    w.AddResource(nombre, Icon.FromHandle(New Bitmap(16, 16).GetHicon()))
                ElseIf tipo.StartsWith("imagelist:") Then
                    w.AddResource(nombre, Lista(CInt(tipo.Substring(10))))
                End If
            Next
        End Using
        Return 0
    End Function
End Module
