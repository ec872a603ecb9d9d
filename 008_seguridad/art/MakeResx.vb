' Writes a .resx of blank placeholder art: the art of the original program is missing.
' Usage: mono MakeResx.exe <out.resx> <entry>...   where an entry is
'   name=bitmap | name=icon | name=imagelist:key1,key2,...   (blank 16x16 images)
Imports System.Drawing
Imports System.Resources
Imports System.Windows.Forms

Module MakeResx
    Function Blanco() As Bitmap
        Return New Bitmap(16, 16)
    End Function

    Function Main(args As String()) As Integer
        Using w As New ResXResourceWriter(args(0))
            For Each entrada In args.Skip(1)
                Dim nombre = entrada.Substring(0, entrada.IndexOf("="c))
                Dim tipo = entrada.Substring(nombre.Length + 1)
                If tipo = "bitmap" Then
                    w.AddResource(nombre, Blanco())
                ElseIf tipo = "icon" Then
                    w.AddResource(nombre, Icon.FromHandle(Blanco().GetHicon()))
                ElseIf tipo.StartsWith("imagelist:") Then
                    Dim il As New ImageList()
                    For Each clave In tipo.Substring(10).Split(","c)
                        il.Images.Add(clave, Blanco())
                    Next
                    w.AddResource(nombre, il.ImageStream)
                End If
            Next
        End Using
        Return 0
    End Function
End Module
