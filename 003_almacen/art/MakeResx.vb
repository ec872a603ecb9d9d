Imports System.Linq
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Resources
Imports System.Text.RegularExpressions

' Writes a .resx of blank placeholders for every resources.GetObject a designer file reads (the part's art is
' missing). Usage, under Mono with a display: mono gen.exe <designer .vb> <out .resx>
' Mono serializes an ImageList stream only when its image size and images are set on it, hence the two fields.
Module Gen
    Sub Main(args As String())
        Dim designer = IO.File.ReadAllText(args(0))
        Using w As New ResXResourceWriter(args(1))
            For Each m As Match In Regex.Matches(designer, "CType\(resources\.GetObject\(""([^""]+)""\),\s*([\w.]+)\)")
                Dim name = m.Groups(1).Value, tipo = m.Groups(2).Value
                If tipo.EndsWith("ImageListStreamer") Then
                    Dim lista = name.Substring(0, name.IndexOf("."c))
                    Dim n = Regex.Matches(designer, "Me\." & lista & "\.Images\.SetKeyName\(").Count
                    Dim il As New ImageList() With {.ColorDepth = ColorDepth.Depth24Bit}
                    For i = 1 To Math.Max(n, 1)
                        il.Images.Add(New Bitmap(16, 16, Imaging.PixelFormat.Format24bppRgb))
                    Next
                    Dim st = il.ImageStream
                    Dim f = GetType(ImageListStreamer).GetField("image_size", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    If f IsNot Nothing Then f.SetValue(st, New Size(16, 16))
                    Dim fi = GetType(ImageListStreamer).GetField("images", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    If fi IsNot Nothing Then fi.SetValue(st, il.Images.Cast(Of Image)().ToArray())
                    w.AddResource(name, st)
                ElseIf tipo.EndsWith("Icon") Then
                    Using b As New Bitmap(16, 16)
                        w.AddResource(name, Icon.FromHandle(b.GetHicon()))
                    End Using
                ElseIf name = "$this.BackgroundImage" Then
                    ' A form may size itself to its background, so the blank one takes the form's client size.
                    Dim t = Regex.Match(designer, "Me\.ClientSize = New System\.Drawing\.Size\((\d+), (\d+)\)")
                    w.AddResource(name, If(t.Success, New Bitmap(CInt(t.Groups(1).Value), CInt(t.Groups(2).Value)), New Bitmap(1, 1)))
                Else
                    w.AddResource(name, New Bitmap(1, 1))
                End If
            Next
        End Using
    End Sub
End Module
