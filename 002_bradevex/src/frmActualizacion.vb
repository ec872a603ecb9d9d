''' <summary>
''' Checks for a newer build of the program when the form is shown and, if one is found, downloads
''' it over FTP and hands off to an external updater before ending the process. The Shown handler
''' runs only when there are no command-line arguments. It reads the row for program 17 from the
''' version table and compares the remote version.txt date with the local one. If the remote date is
''' newer, it calls Download, Download1, Download2 and Download3 in that order, then
''' ActualizarVersion, which starts sys_act_mod.exe and ends this process. m_blnRutaCorrecta is
''' shared by the Shown handler and ActualizarVersion, and each sets it before reading it.
''' </summary>
Public Class frmActualizacion
    Private m_blnRutaCorrecta As Boolean = False
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Static holder for the FTP host, user and password. Each Download method overwrites all three
    ''' before it builds its request, so the values always belong to the most recent download call.
    ''' </summary>
    Public NotInheritable Class FTPSettings
        Private Shared m_IP As String
        Private Shared m_UserID As String
        Private Shared m_Password As String

        'Private Constructor to prevent instantiation.
        Private Sub New()
        End Sub

        Public Shared Property IP() As String
            Get
                Return m_IP
            End Get
            Set(ByVal value As String)
                m_IP = value
            End Set
        End Property
        Public Shared Property UserID() As String
            Get
                Return m_UserID
            End Get
            Set(ByVal value As String)
                m_UserID = value
            End Set
        End Property
        Public Shared Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal value As String)
                m_Password = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Only RutaServidor is used here. The second check overwrites the result of the first, so the
    ''' flag ends up true only when RutaServidor is non-empty and the updater executable exists.
    ''' </summary>
    Private Sub ActualizarVersion(ByVal RutaServidor As String, ByVal user As String, ByVal pass As String, ByVal archivo As String)
        Dim Proceso As New Process
        Dim strRutaServidor As String = ""
        Dim proc As Process

        If String.IsNullOrEmpty(Convert.ToString(RutaServidor)) Then
            m_blnRutaCorrecta = False
        Else
            m_blnRutaCorrecta = True
        End If
        ' The updater is looked for one level above the application folder. For example, with the
        ' application in C:\prog\bin, it checks C:\prog\sys_act_mod\sys_act_mod.exe.
        Dim var_ruta As String = IO.Path.GetDirectoryName(My.Application.Info.DirectoryPath)
        If String.IsNullOrEmpty(Convert.ToString(RutaServidor)) OrElse (Not IO.File.Exists(var_ruta & "\sys_act_mod\sys_act_mod.exe")) Then
            m_blnRutaCorrecta = False
        Else
            m_blnRutaCorrecta = True
        End If
        If m_blnRutaCorrecta Then
            strRutaServidor = RutaServidor
            proc = Process.GetCurrentProcess()
            Proceso.StartInfo.FileName = var_ruta & "\sys_act_mod\sys_act_mod.exe"
            Proceso.StartInfo.Arguments = "*" & Application.ExecutablePath & "*" & strRutaServidor & "*" & "sys_apolo.gdb"
            Proceso.Start()

            ' cn and cnFb are closed before End runs, because End stops the process at once
            ' without running Finally blocks or form closing events.
            cn.Close()
            cnFb.Close()
            End
        End If
    End Sub
    Private Sub frmActualizacion_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown

        Dim m_sqlString As String = ""

        ' Lets pending window messages, such as painting the newly shown form, run before the
        ' blocking file, database and FTP work starts.
        Application.DoEvents()
        'Eliminar archivo de versiones
        eliminarArchivoVersion()
        'Validar existencia archivo de versiones
        VerificarArchivoVersion()
        'Actualizar archivo de versiones
        Dim FechaVuelta As Date = f_dtmFechaArchivoVersion(My.Application.Info.DirectoryPath, "version.txt")
        ' The whole update check is skipped when the program was started with any command-line
        ' argument, and the form then simply closes.
        If My.Application.CommandLineArgs.Count = 0 Then 'ejecutando la aplicacion sin parametros
            m_sqlString = "SELECT * FROM version WHERE ide_programa = " & 17
            Dim dt As DataTable = f_dtDataTable(m_sqlString, g_strConexion)
            If dt.Rows.Count = 0 Then
                ' When the query returns no rows, this exits before Me.Close, so the form stays
                ' open.
                Exit Sub
            End If
            Dim strExecutablePath = System.Windows.Forms.Application.ExecutablePath
            ' An empty or "S" value in descargando blocks the update. Any other value goes on to
            ' check ruta_ftp.
            If f_strNulo(dt.Rows(0)("descargando")) = "" OrElse dt.Rows(0)("descargando") = "S" Then
                m_blnRutaCorrecta = False
            Else
                ' The flag becomes false only when ruta_ftp is empty and also not an existing
                ' directory. Any non-empty ruta_ftp is accepted.
                If f_strNulo(dt.Rows(0)("ruta_ftp")) = "" AndAlso Not IO.Directory.Exists(f_strNulo(dt.Rows(0)("ruta_ftp"))) Then
                    m_blnRutaCorrecta = False
                Else
                    m_blnRutaCorrecta = True
                End If
            End If
            If m_blnRutaCorrecta Then
                Dim FechaArchivoFuente As Date = f_dtmFechaArchivoVersion1(dt.Rows(0)("ruta_ftp"), _
                            "version.txt", dt.Rows(0)("usuario_ftp"), dt.Rows(0)("password_ftp"))
                dtCerrar(dt)
                ' Files are fetched only when the remote date is strictly later. Equal dates leave
                ' the installation as it is.
                If FechaArchivoFuente > FechaVuelta Then
                    ' The four downloads run one after another. An exception in any of them
                    ' propagates out of this handler, so the later downloads, ActualizarVersion
                    ' and Me.Close do not run.
                    Download(dt.Rows(0)("ruta"), dt.Rows(0)("nom_exe"), dt.Rows(0)("usuario_ftp"), dt.Rows(0)("password_ftp"), dt.Rows(0)("ruta_ftp"))
                    Download1(dt.Rows(0)("ruta"), dt.Rows(0)("nom_exe"), dt.Rows(0)("usuario_ftp"), dt.Rows(0)("password_ftp"), dt.Rows(0)("ruta_ftp"))
                    Download2(dt.Rows(0)("ruta"), dt.Rows(0)("nom_exe"), dt.Rows(0)("usuario_ftp"), dt.Rows(0)("password_ftp"), dt.Rows(0)("ruta_ftp"))
                    Download3(dt.Rows(0)("ruta"), dt.Rows(0)("nom_exe"), dt.Rows(0)("usuario_ftp"), dt.Rows(0)("password_ftp"), dt.Rows(0)("ruta_ftp"))
                    ' When ActualizarVersion finds the updater, it ends the process here.
                    ' Otherwise control returns, and the form closes on the next line.
                    ActualizarVersion(dt.Rows(0)("ruta"), dt.Rows(0)("usuario_ftp"), dt.Rows(0)("password_ftp"), dt.Rows(0)("nom_exe"))
                End If
            End If

        End If
        Me.Close()
    End Sub
    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub
    Private Sub Download(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)
        FTPSettings.IP = ruta
        FTPSettings.UserID = user
        FTPSettings.Password = pass
        Dim stream As IO.Stream = Nothing
        Dim fileSize As Long


        Dim reqFTP As Net.FtpWebRequest = Nothing
        stream = Nothing
        Dim outputStream As IO.FileStream = Nothing
        Dim response As Net.FtpWebResponse = Nothing
        Try
            ' FileMode.Create truncates or creates the local file before the FTP request is made.
            ' If the request then fails, the file is left empty or partly written.
            outputStream = New IO.FileStream(filePath & "\" & fileName & ".exe", IO.FileMode.Create)
            reqFTP = DirectCast(Net.FtpWebRequest.Create(New Uri(FTPSettings.IP & "/" & fileName & ".exe")), Net.FtpWebRequest)
            reqFTP.Method = Net.WebRequestMethods.Ftp.DownloadFile
            ' Binary mode transfers the bytes unchanged, which an executable needs.
            reqFTP.UseBinary = True
            reqFTP.Credentials = New Net.NetworkCredential(FTPSettings.UserID, FTPSettings.Password)
            response = DirectCast(reqFTP.GetResponse(), Net.FtpWebResponse)
            stream = response.GetResponseStream()
            ' fileSize is read here but does not take part in the copy loop.
            fileSize = response.ContentLength

            Dim bufferSize As Integer = 2048
            Dim buffer(bufferSize - 1) As Byte
            Dim readCount As Integer
            ' The copy runs in chunks of up to 2048 bytes. Read returns 0 at the end of the
            ' stream, which ends the loop. For a file of 5000 bytes the chunks could be 2048, 2048
            ' and 904.
            readCount = stream.Read(buffer, 0, bufferSize)

            While readCount > 0
                outputStream.Write(buffer, 0, readCount)
                readCount = stream.Read(buffer, 0, bufferSize)
            End While

            ' The streams and the response are closed explicitly on success, because no Using or
            ' Finally block does it.
            stream.Close()
            outputStream.Close()
            response.Close()
        Catch ex As Exception
            If Not stream Is Nothing Then
                stream.Close()
                stream.Dispose()
            End If
            If Not outputStream Is Nothing Then
                outputStream.Close()
            End If
            If Not response Is Nothing Then
                response.Close()
            End If
            ' The rethrown exception keeps only the message. The original exception type, inner
            ' details and stack trace are not carried to the caller.
            Throw New System.Exception(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same transfer as Download, for fileName.pdb. Here response is declared inside the Try, so
    ''' the catch block can close only the two streams.
    ''' </summary>
    Private Sub Download1(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)
        FTPSettings.IP = ruta
        FTPSettings.UserID = user
        FTPSettings.Password = pass
        Dim stream As IO.Stream = Nothing
        Dim fileSize As Long


        Dim reqFTP As Net.FtpWebRequest = Nothing
        stream = Nothing
        Dim outputStream As IO.FileStream = Nothing
        Try
            ' The local .pdb is truncated before the request, as in Download.
            outputStream = New IO.FileStream(filePath & "\" & fileName & ".pdb", IO.FileMode.Create)
            reqFTP = DirectCast(Net.FtpWebRequest.Create(New Uri(FTPSettings.IP & "/" & fileName & ".pdb")), Net.FtpWebRequest)
            reqFTP.Method = Net.WebRequestMethods.Ftp.DownloadFile
            reqFTP.UseBinary = True
            reqFTP.Credentials = New Net.NetworkCredential(FTPSettings.UserID, FTPSettings.Password)
            Dim response As Net.FtpWebResponse = DirectCast(reqFTP.GetResponse(), Net.FtpWebResponse)
            stream = response.GetResponseStream()
            fileSize = response.ContentLength

            Dim bufferSize As Integer = 2048
            Dim buffer(bufferSize - 1) As Byte
            Dim readCount As Integer
            readCount = stream.Read(buffer, 0, bufferSize)

            While readCount > 0
                outputStream.Write(buffer, 0, readCount)
                readCount = stream.Read(buffer, 0, bufferSize)
            End While

            stream.Close()
            outputStream.Close()
            response.Close()
        Catch ex As Exception
            If Not stream Is Nothing Then
                stream.Close()
                stream.Dispose()
            End If
            If Not outputStream Is Nothing Then
                outputStream.Close()
            End If
            ' Rethrows with the message only. The exception reaches the Shown handler and stops
            ' Download2, Download3 and ActualizarVersion.
            Throw New System.Exception(ex.Message.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Same transfer as Download1, for fileName.xml. The local file and the remote path differ only
    ''' by the extension.
    ''' </summary>
    Private Sub Download2(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)
        FTPSettings.IP = ruta
        FTPSettings.UserID = user
        FTPSettings.Password = pass
        Dim stream As IO.Stream = Nothing
        Dim fileSize As Long


        Dim reqFTP As Net.FtpWebRequest = Nothing
        stream = Nothing
        Dim outputStream As IO.FileStream = Nothing
        Try
            ' The target is filePath\fileName.xml, created or truncated before the FTP request.
            outputStream = New IO.FileStream(filePath & "\" & fileName & ".xml", IO.FileMode.Create)
            reqFTP = DirectCast(Net.FtpWebRequest.Create(New Uri(FTPSettings.IP & "/" & fileName & ".xml")), Net.FtpWebRequest)
            reqFTP.Method = Net.WebRequestMethods.Ftp.DownloadFile
            reqFTP.UseBinary = True
            reqFTP.Credentials = New Net.NetworkCredential(FTPSettings.UserID, FTPSettings.Password)
            Dim response As Net.FtpWebResponse = DirectCast(reqFTP.GetResponse(), Net.FtpWebResponse)
            stream = response.GetResponseStream()
            fileSize = response.ContentLength

            Dim bufferSize As Integer = 2048
            Dim buffer(bufferSize - 1) As Byte
            Dim readCount As Integer
            readCount = stream.Read(buffer, 0, bufferSize)

            While readCount > 0
                outputStream.Write(buffer, 0, readCount)
                readCount = stream.Read(buffer, 0, bufferSize)
            End While

            stream.Close()
            outputStream.Close()
            response.Close()
        Catch ex As Exception
            If Not stream Is Nothing Then
                stream.Close()
                stream.Dispose()
            End If
            If Not outputStream Is Nothing Then
                outputStream.Close()
            End If
            ' Rethrows with the message only, so Download3 and ActualizarVersion do not run.
            Throw New System.Exception(ex.Message.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Same transfer as Download1, for fileName.vshost.exe. It is the last download before
    ''' ActualizarVersion.
    ''' </summary>
    Private Sub Download3(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)

        FTPSettings.IP = ruta
        FTPSettings.UserID = user
        FTPSettings.Password = pass
        Dim stream As IO.Stream = Nothing
        Dim fileSize As Long


        Dim reqFTP As Net.FtpWebRequest = Nothing
        stream = Nothing
        Dim outputStream As IO.FileStream = Nothing
        Try
            ' The suffix .vshost.exe is appended in full. For fileName app, the local file is
            ' filePath\app.vshost.exe and the remote path is ruta/app.vshost.exe.
            outputStream = New IO.FileStream(filePath & "\" & fileName & ".vshost.exe", IO.FileMode.Create)
            reqFTP = DirectCast(Net.FtpWebRequest.Create(New Uri(FTPSettings.IP & "/" & fileName & ".vshost.exe")), Net.FtpWebRequest)
            reqFTP.Method = Net.WebRequestMethods.Ftp.DownloadFile
            reqFTP.UseBinary = True
            reqFTP.Credentials = New Net.NetworkCredential(FTPSettings.UserID, FTPSettings.Password)
            Dim response As Net.FtpWebResponse = DirectCast(reqFTP.GetResponse(), Net.FtpWebResponse)
            stream = response.GetResponseStream()
            fileSize = response.ContentLength

            Dim bufferSize As Integer = 2048
            Dim buffer(bufferSize - 1) As Byte
            Dim readCount As Integer
            readCount = stream.Read(buffer, 0, bufferSize)

            While readCount > 0
                outputStream.Write(buffer, 0, readCount)
                readCount = stream.Read(buffer, 0, bufferSize)
            End While

            stream.Close()
            outputStream.Close()
            response.Close()
        Catch ex As Exception
            If Not stream Is Nothing Then
                stream.Close()
                stream.Dispose()
            End If
            If Not outputStream Is Nothing Then
                outputStream.Close()
            End If
            ' Rethrows with the message only. ActualizarVersion is then skipped and the form is
            ' not closed by the Shown handler.
            Throw New System.Exception(ex.Message.ToString)
        End Try
    End Sub

End Class
