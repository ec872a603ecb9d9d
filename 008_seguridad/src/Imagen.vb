' Helpers for loading, scaling, zooming, centering and rotating images shown in PictureBox
' controls. f_strAbrirImagen lets the user pick a file and passes its path to AjusteImagen, which
' fits the image inside the box. f_strZoom resizes the box itself by a scale factor, centers it in
' its container through Centrar_Picturebox and stores the factor in g_dblEscalaActual.
' CargarImagen fills a box from a database column instead of a file. Most methods catch their own
' exceptions and show them in a message box captioned with g_strApp rather than passing them to
' the caller.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing.Drawing2D
Module Imagen
    ''' <summary>
    ''' Last scale factor that f_strZoom applied; it starts at 0.1 and changes only after the box
    ''' has been resized and centered without error.
    ''' </summary>
    Friend g_dblEscalaActual As Double = 0.1
    ''' <summary>
    ''' Returns the chosen path, or the previous path when the dialog is cancelled. The path is
    ''' returned even if AjusteImagen then fails, because the result is set before that call.
    ''' </summary>
    Friend Function f_strAbrirImagen(xPic As PictureBox, Optional strDirAnterior As String = "", Optional strPathAdicional As String = "") As String
        Using openFD As New OpenFileDialog()
        Dim objImageStream As Stream = Nothing
        f_strAbrirImagen = ""
        ' A previous path of "-" counts as none, so cancelling then returns "".
        If strDirAnterior = "-" Then strDirAnterior = ""
        With openFD
            If strDirAnterior.Length <> 0 Then
                .FileName = strDirAnterior
                ' Opens in the previous file's folder with strPathAdicional appended;
                ' "C:\img\a.jpg" with "fotos" gives "C:\img\fotos".
                .InitialDirectory = Path.GetDirectoryName(strDirAnterior) & "\" & strPathAdicional
            Else
                .FileName = ""
                ' GetDirectoryName drops the last segment, so this starts in the parent of the
                ' Pictures folder plus strPathAdicional.
                .InitialDirectory = Path.GetDirectoryName(My.Computer.FileSystem.SpecialDirectories.MyPictures) & "\" & strPathAdicional
            End If
            .Title = "Buscar Archivos de Imágenes"
            .Filter = "Todos los archivos de imágen|*.bmp;*.dib;*.ico;*.gif;*.jpg;*.jpeg;*.jpe;*.jfif;*.wmf;*.emf;*.tiff;*.png|" _
                    & "Archivo de mapa de bits (BMP, DIB)|*.bmp;*.dib|" _
                    & "Iconos (ICO)|*.ico|" _
                    & "Imágenes comprimidas (GIF)|*.gif|" _
                    & "Imágenes comprimidas (JPG, JPEG, JPE, JFIF)|*.jpg;*.jpeg;*.jpe;*.jfif|" _
                    & "Metarchivos (WMF, EMF)|*.wmf;*.emf|" _
                    & "Imágen de Alta Calidad (TIFF)|*.tiff|" _
                    & "Gráficos de Red Portables (PNG)|*.png"
            .DefaultExt = "jpg"
            .FilterIndex = 1
            .RestoreDirectory = False
            If .ShowDialog() = DialogResult.OK Then
                ' The stream only confirms the file can be opened. The image itself is loaded from
                ' the path by AjusteImagen, and the stream is closed in Finally.
                objImageStream = .OpenFile()
                If Not (objImageStream Is Nothing) Then
                    Try
                        f_strAbrirImagen = .FileName
                        AjusteImagen(.FileName, xPic, PictureBoxSizeMode.Zoom)
                    Catch ex As Exception
                        xPic.Image = Nothing
                        MessageBox.Show(ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        If Not (objImageStream Is Nothing) Then
                            objImageStream.Close()
                        End If
                    End Try
                End If
            Else
                f_strAbrirImagen = strDirAnterior
            End If
        End With
        End Using
    End Function

    ''' <summary>
    ''' xContenedor is late-bound, so any object with Height, Width and AutoScrollPosition works. A
    ''' box wider than its container gets a negative offset; a 1000-wide box in a 400-wide container
    ''' gives Left = (400 - 1000) \ 2 = -300.
    ''' </summary>
    Friend Sub Centrar_Picturebox(xPic As PictureBox, xContenedor As Object)
        Try
            With xPic
                .Top = (xContenedor.Height - .Height) \ 2
                .Left = (xContenedor.Width - .Width) \ 2
            End With
            ' Scrolls to half the box's size; a 1000 x 800 box gives (500, 400).
            xContenedor.AutoScrollPosition = New Point(Integer.Parse(xPic.Width \ 2), Integer.Parse(xPic.Height \ 2))
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Returns "Dimensiones: W x H" on success, "" when the box has no image, and "error" on any
    ''' exception.
    ''' </summary>
    Friend Function f_strZoom(xPic As PictureBox, Escala As Single, xContenedor As Object) As String
        f_strZoom = ""
        Try
            With xPic
                If .Image Is Nothing Then
                    Exit Try
                End If
                .SizeMode = PictureBoxSizeMode.Zoom
                Dim intAncho As Integer = .Image.Width
                Dim intAlto As Integer = .Image.Height

                ' The size is capped only when both scaled sides exceed their limits. For example,
                ' 2000 x 1500 at scale 10 gives 20000 x 15000, which becomes 16800 x 12600, while
                ' 2000 x 1000 at scale 10 stays 20000 x 10000.
                If intAncho * Escala > 16920 And intAlto * Escala > 12690 Then
                    .Width = 16800
                    .Height = 12600
                Else
                    .Width = CInt(intAncho * Escala)
                    .Height = CInt(intAlto * Escala)
                End If
                Centrar_Picturebox(xPic, xContenedor)
                g_dblEscalaActual = Escala
            End With
            Return "Dimensiones: " & xPic.Width & " x " & xPic.Height
        Catch ex As OutOfMemoryException
            f_strZoom = "error"
        Catch ex As Exception
            f_strZoom = "error"
            MessageBox.Show(ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

    ''' <summary>
    ''' Condicion is inserted as raw WHERE text and only the first row is read. The box is cleared
    ''' first, so no rows or a null value leave it empty.
    ''' </summary>
    Friend Sub CargarImagen(Tabla As String, CampoImagen As String, Condicion As String, xPic As PictureBox)
        Try
            Dim Sql As String = "SELECT " & CampoImagen & " FROM " & Tabla & " WHERE " & Condicion
            Dim dt As DataTable = SqlS.f_dtDataTable(Sql, g_strConexion)
            xPic.Image = Nothing
            If dt.Rows.Count = 0 Then Exit Try
            If Not IsDBNull(dt.Rows(0).Item(CampoImagen)) Then
                xPic.Image = pg.Bytes2Image(dt.Rows(0).Item(CampoImagen))
            End If
        Catch ex As Exception
            xPic.Image = Nothing
            MessageBox.Show(ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Stretches the image to 100 x 100 without keeping its proportions; a 400 x 200 image becomes
    ''' 100 x 100.
    ''' </summary>
    Friend Sub RedimensionarImagen(xPic As PictureBox)
        If xPic.Image IsNot Nothing Then
            Dim bitMap As New Bitmap(xPic.Image)
            Dim i As Int32 = 100
            Dim bitReturn As New Bitmap(i, i)

            Using G As Graphics = Graphics.FromImage(bitReturn)
                G.DrawImage(bitMap, 0, 0, bitReturn.Width, bitReturn.Height)
            End Using
            bitMap.Dispose()
            xPic.Image = bitReturn
        End If
    End Sub

    ''' <summary>
    ''' Fits the file's image inside the box, keeping its proportions. It only shrinks and never
    ''' enlarges. A missing file leaves the box empty with the new SizeMode.
    ''' </summary>
    Friend Sub AjusteImagen(ImagePath As String, xPic As PictureBox, Optional pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        Try
            xPic.Image = Nothing
            xPic.SizeMode = pSizeMode
            If Not File.Exists(ImagePath) Then Exit Sub

            Dim bitOriginal As System.Drawing.Image, bmp As Bitmap
            Dim HorizontalThumbnailSize, VerticalThumbnailSize As Integer
            ' GDI+ keeps a file loaded by FromFile locked until the image is disposed. The image
            ' is therefore redrawn into a new bitmap, and the original is disposed in Finally.
            bitOriginal = System.Drawing.Image.FromFile(ImagePath)
            Try

            ' These are the image-to-box ratios per side. For a 400 x 300 box, a 1600 x 1200 image
            ' gives 4 and 4 and becomes 400 x 300. A 1600 x 600 image gives 4 and 2, is divided by
            ' the larger ratio 4 and becomes 400 x 150.
            Dim width As Double = (bitOriginal.Width / xPic.Width), height As Double = bitOriginal.Height / xPic.Height,
                thumbnaiSize As Double
            If width > 1UI Or height > 1UI Then
                If width > height Then
                    thumbnaiSize = width
                Else
                    thumbnaiSize = height
                End If
                HorizontalThumbnailSize = CInt(bitOriginal.Width / thumbnaiSize)
                VerticalThumbnailSize = CInt(bitOriginal.Height / thumbnaiSize)
                bmp = New Bitmap(HorizontalThumbnailSize, VerticalThumbnailSize)
                bmp.SetResolution(bitOriginal.HorizontalResolution, bitOriginal.VerticalResolution)
                Dim gr As Graphics = Graphics.FromImage(bmp)
                gr.InterpolationMode = InterpolationMode.HighQualityBicubic
                gr.DrawImage(bitOriginal, New Rectangle(0, 0, HorizontalThumbnailSize, VerticalThumbnailSize),
                             0, 0, bitOriginal.Width, bitOriginal.Height,
                             GraphicsUnit.Pixel)
                gr.Dispose()
            Else
                ' An image that already fits is copied at its own size, and SizeMode decides where
                ' it sits.
                bmp = New Bitmap(bitOriginal.Width, bitOriginal.Height)
                bmp.SetResolution(bitOriginal.HorizontalResolution, bitOriginal.VerticalResolution)
                Dim gr As Graphics = Graphics.FromImage(bmp)
                gr.InterpolationMode = InterpolationMode.HighQualityBicubic
                gr.DrawImage(bitOriginal, New Rectangle(0, 0, bitOriginal.Width, bitOriginal.Height),
                             0, 0, bitOriginal.Width, bitOriginal.Height,
                             GraphicsUnit.Pixel)
                gr.Dispose()
            End If
            Finally
            bitOriginal.Dispose()
            End Try
            xPic.Image = bmp
        Catch ex As Exception
            MessageBox.Show(ex.ToString, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Same fitting as the path overload. xImg is first copied into a new bitmap that is later
    ''' disposed, so the caller's bitmap is left as it was.
    ''' </summary>
    Friend Sub AjusteImagen(xImg As Bitmap, xPic As PictureBox, Optional pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        Try
            xPic.Image = Nothing
            xPic.SizeMode = pSizeMode
            If xImg Is Nothing Then Exit Sub

            Dim bitOriginal, bmp As Bitmap
            Dim HorizontalThumbnailSize, VerticalThumbnailSize As Integer
            bitOriginal = New Bitmap(xImg)

            Dim width As Double = (bitOriginal.Width / xPic.Width), height As Double = bitOriginal.Height / xPic.Height,
                thumbnaiSize As Double
            If width > 1UI Or height > 1UI Then
                If width > height Then
                    thumbnaiSize = width
                Else
                    thumbnaiSize = height
                End If
                HorizontalThumbnailSize = CInt(bitOriginal.Width / thumbnaiSize)
                VerticalThumbnailSize = CInt(bitOriginal.Height / thumbnaiSize)
                bmp = New Bitmap(HorizontalThumbnailSize, VerticalThumbnailSize)
                bmp.SetResolution(bitOriginal.HorizontalResolution, bitOriginal.VerticalResolution)
                Dim gr As Graphics = Graphics.FromImage(bmp)
                gr.InterpolationMode = InterpolationMode.HighQualityBicubic
                gr.DrawImage(bitOriginal, New Rectangle(0, 0, HorizontalThumbnailSize, VerticalThumbnailSize),
                             0, 0, bitOriginal.Width, bitOriginal.Height,
                             GraphicsUnit.Pixel)
                gr.Dispose()
            Else
                bmp = New Bitmap(bitOriginal.Width, bitOriginal.Height)
                bmp.SetResolution(bitOriginal.HorizontalResolution, bitOriginal.VerticalResolution)
                Dim gr As Graphics = Graphics.FromImage(bmp)
                gr.InterpolationMode = InterpolationMode.HighQualityBicubic
                gr.DrawImage(bitOriginal, New Rectangle(0, 0, bitOriginal.Width, bitOriginal.Height),
                             0, 0, bitOriginal.Width, bitOriginal.Height,
                             GraphicsUnit.Pixel)
                gr.Dispose()
            End If
            bitOriginal.Dispose()
            xPic.Image = bmp
        Catch ex As Exception
            MessageBox.Show(ex.ToString, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Rotates by Angulo degrees (clockwise, as in GDI+) around the image center onto a canvas of
    ''' the original size. Corners that rotate outside the canvas are cut off, and uncovered areas
    ''' stay transparent.
    ''' </summary>
    Friend Sub RotarImagen(ImagenOriginal As Bitmap, xPic As PictureBox, Angulo As Single)
        Dim bmp As Bitmap
        Dim g As Graphics

        bmp = New Bitmap(ImagenOriginal.Width, ImagenOriginal.Height)
        g = Graphics.FromImage(bmp)
        ' The order matters: move the origin to the center, rotate, then move back, so the turn
        ' pivots on the center rather than the top-left corner.
        g.TranslateTransform(ImagenOriginal.Width / 2, ImagenOriginal.Height / 2)
        g.RotateTransform(Angulo)
        g.TranslateTransform(-ImagenOriginal.Width / 2, -ImagenOriginal.Height / 2)
        g.DrawImage(ImagenOriginal, New Point(0, 0))
        g.Dispose()
        xPic.Image = bmp
    End Sub

End Module
