' Writes a .resx of blank placeholder art: the art of the original program is missing.
' Usage: mono MakeResx.exe <part src folder>: for every class whose designer code reads
' resources.GetObject (or My/Resources/Resources.Designer.vb's bitmaps), writes <Class>.resx
' beside it with a blank 16x16 image, icon or image list (as many images as SetKeyName lines).
' Mono cannot serialize an ImageList itself, so the image-list stream is written here in the
' layout its reader takes: "MSFt", then run-length pairs of a 28-byte list header and one bitmap.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Resources
Imports System.Runtime.Serialization
Imports System.Windows.Forms
Imports System.Text.RegularExpressions

Module MakeResx
    <Serializable>
    Class ListaImagenes
        Implements ISerializable
        Public Datos As Byte()
        Public Sub GetObjectData(info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
            info.SetType(GetType(ImageListStreamer))
            info.AddValue("Data", Datos, GetType(Byte()))
        End Sub
    End Class

    Function Blanco() As Bitmap
        Return New Bitmap(16, 16)
    End Function

    Function Lista(cantidad As Integer) As ListaImagenes
        Dim crudo As New MemoryStream(), w As New BinaryWriter(crudo)
        w.Write(New Byte() {73, 76, 1, 1})
        For Each valor As UShort In {cantidad, cantidad, 4, 16, 16}
            w.Write(valor)
        Next
        w.Write(&HFFFFFFFFUI) : w.Write(CUShort(&H21))
        For i = 1 To 4 : w.Write(CShort(-1)) : Next
        Dim bmp As New MemoryStream()
        Dim tira As New Bitmap(64, 16 * ((cantidad + 3) \ 4)) : tira.Save(bmp, ImageFormat.Bmp)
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
        Dim carpeta = args(0)
        Dim porClase As New Dictionary(Of String, Dictionary(Of String, Object))
        For Each archivo In Directory.GetFiles(carpeta, "*.vb", SearchOption.AllDirectories)
            Dim texto = File.ReadAllText(archivo)
            Dim clase = Regex.Match(texto, "^\s*(?:Partial\s+)?(?:Friend\s+|Public\s+)?(?:Partial\s+)?(?:Class|Module)\s+(\w+)", RegexOptions.Multiline Or RegexOptions.IgnoreCase).Groups(1).Value
            Dim nombre = Path.Combine(Path.GetDirectoryName(archivo), clase & ".resx")
            If Path.GetFileName(archivo).ToLower = "resources.designer.vb" Then
                For Each m As Match In Regex.Matches(texto, "Property (\w+)\(\) As System\.Drawing\.(Bitmap|Icon)")
                    Recurso(porClase, nombre, m.Groups(1).Value, m.Groups(2).Value)
                Next
            End If
            For Each m As Match In Regex.Matches(texto, "resources\.GetObject\(""([^""]+)""\), System\.(?:Drawing|Windows\.Forms)\.(ImageListStreamer|Image|Icon)")
                Recurso(porClase, nombre, m.Groups(1).Value, m.Groups(2).Value)
                If m.Groups(2).Value = "ImageListStreamer" Then
                    Dim control = m.Groups(1).Value.Split("."c)(0)
                    Dim n = Regex.Matches(texto, "Me\." & control & "\.Images\.SetKeyName\(").Count
                    porClase(nombre)(m.Groups(1).Value) = Lista(Math.Max(n, 1))
                End If
            Next
        Next
        For Each par In porClase
            Using w As New ResXResourceWriter(par.Key)
                For Each elemento In par.Value
                    w.AddResource(elemento.Key, elemento.Value)
                Next
            End Using
            Console.WriteLine(par.Key & ": " & par.Value.Count)
        Next
        Return 0
    End Function

    Sub Recurso(porClase As Dictionary(Of String, Dictionary(Of String, Object)), nombre As String, clave As String, tipo As String)
        If Not porClase.ContainsKey(nombre) Then porClase(nombre) = New Dictionary(Of String, Object)
        If tipo = "Icon" Then
            porClase(nombre)(clave) = Icon.FromHandle(Blanco().GetHicon())
        Else
            porClase(nombre)(clave) = Blanco()
        End If
    End Sub
End Module
