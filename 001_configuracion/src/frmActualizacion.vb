Imports System.Net
Imports System.IO


Public Class frmActualizacion
    ''' <summary>
    ''' Set by both ActualizarVersion and the Shown handler; each one overwrites it before reading
    ''' it, so no earlier value carries into either decision.
    ''' </summary>
    Dim m_blnRutaCorrecta As Boolean = False

    ''' <summary>
    ''' Starts the external updater and then ends this application at once. It does nothing when
    ''' RutaServidor is Nothing or empty, or when the updater executable is missing.
    ''' </summary>
    Private Sub ActualizarVersion(ByVal RutaServidor As String, ByVal user As String, ByVal pass As String, ByVal archivo As String)
        Dim rutaDestino As String
        Dim procesoActualizar As New Process

        Dim strrutaactualizacion As String = ""

        Dim infoProceso As Process

        ' Convert.ToString keeps a Nothing string as Nothing, and IsNullOrEmpty treats Nothing and
        ' an empty string alike, so either one blocks the update.
        If String.IsNullOrEmpty(Convert.ToString(RutaServidor)) Then
            m_blnRutaCorrecta = False
        Else
            m_blnRutaCorrecta = True
        End If
        ' GetDirectoryName returns the parent of the application folder. For example, C:\App\bin
        ' gives C:\App, so the updater is looked for at C:\App\sys_act_mod\sys_act_mod.exe.
        rutaDestino = IO.Path.GetDirectoryName(My.Application.Info.DirectoryPath)
        ' The flag stays True only if the server path was present and the updater file exists.
        If Not m_blnRutaCorrecta OrElse Not File.Exists(rutaDestino & "\sys_act_mod\sys_act_mod.exe") Then
            m_blnRutaCorrecta = False
        Else
            m_blnRutaCorrecta = True
        End If
        If m_blnRutaCorrecta = True Then

            strrutaactualizacion = RutaServidor

            infoProceso = System.Diagnostics.Process.GetCurrentProcess

            procesoActualizar.StartInfo.FileName = rutaDestino & "\sys_act_mod\sys_act_mod.exe"
            procesoActualizar.StartInfo.Arguments = "*" & Windows.Forms.Application.ExecutablePath & "*" & strrutaactualizacion & "*sys_apolo.gdb"
            procesoActualizar.Start()


            ' Both connections are closed explicitly because End stops the process at once without
            ' running Dispose or Finalize on live objects.
            cn.Close()
            cnFb.Close()
            End
        End If

    End Sub
    ''' <summary>
    ''' Runs the whole update check as soon as the form appears. The local version date is read
    ''' first and compared with the remote one, and the form closes itself when no update is
    ''' launched.
    ''' </summary>
    Private Sub frmActualizacion_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim strRutaInstalacion As String
        Dim dtmFechaArchivoVersion As Date
        Dim String_Consulta As String = ""

        ' Lets the form paint before the blocking database and network work below.
        Application.DoEvents()

        eliminarArchivoVersion()
        VerificarArchivoVersion()
        dtmFechaArchivoVersion = f_dtmFechaArchivoVersion(My.Application.Info.DirectoryPath, "version.txt")

        ' The check runs only when the program was started without command-line arguments; with
        ' any argument the form just closes.
        If My.Application.CommandLineArgs.Count = 0 Then
            String_Consulta = "SELECT * FROM version WHERE ide_programa = " & 18

            Dim registro As DataTable = SqlS.f_dtDataTable(String_Consulta, g_strConexion)
            ' With no version row the handler returns here, so Me.Close below is skipped and the
            ' form stays open.
            If registro.Rows.Count = 0 Then Exit Sub


            strRutaInstalacion = Application.ExecutablePath


            ' A blank descargando value or the value S blocks the update.
            If pg.f_strNulo(registro.Rows(0).Item("descargando")) = "" OrElse registro.Rows(0).Item("descargando") = "S" Then
                m_blnRutaCorrecta = False
            Else
                ' Because AndAlso stops at the first False, a non-empty ruta_ftp is accepted
                ' without the Directory.Exists call running.
                If pg.f_strNulo(registro.Rows(0).Item("ruta_ftp")) = "" AndAlso Not System.IO.Directory.Exists(pg.f_strNulo(registro.Rows(0).Item("ruta_ftp"))) Then
                    m_blnRutaCorrecta = False
                Else
                    m_blnRutaCorrecta = True
                End If
            End If

            If m_blnRutaCorrecta = True Then
                Dim dtmFechaActualizacion As Date
                ' The remote date comes from version.txt under ruta_ftp, read with the row's user
                ' and password.
                dtmFechaActualizacion = f_dtmFechaArchivoVersion1(registro.Rows(0).Item("ruta_ftp"), "version.txt", registro.Rows(0).Item("usuario_ftp"), registro.Rows(0).Item("password_ftp"))

                pg.dtCerrar(registro)
                ' Only a strictly newer remote date triggers the update. For example, remote 10:05
                ' against local 10:00 downloads, while equal dates do nothing.
                If dtmFechaActualizacion > dtmFechaArchivoVersion Then
                    ' The executable is written to ruta as nom_exe.exe before the updater is
                    ' started. When ActualizarVersion does launch the updater, it ends the
                    ' process, so Me.Close is not reached on that path.
                    Call Download(registro.Rows(0).Item("ruta"), registro.Rows(0).Item("nom_exe"), registro.Rows(0).Item("usuario_ftp"), registro.Rows(0).Item("password_ftp"), registro.Rows(0).Item("ruta_ftp"))

                    ActualizarVersion(registro.Rows(0).Item("ruta"), registro.Rows(0).Item("usuario_ftp"), registro.Rows(0).Item("password_ftp"), registro.Rows(0).Item("nom_exe"))

                End If
            End If
        End If
        Me.Close()

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub


    ''' <summary>
    ''' Downloads fileName.exe from the FTP base in ruta into the folder filePath, in binary mode
    ''' and in 2048-byte chunks. Any failure closes whatever was opened and is rethrown as a plain
    ''' Exception carrying only the message.
    ''' </summary>
    Private Sub Download(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)
        ' The shared FTPSettings values are overwritten on every call, so the last download to run
        ' decides what they hold.
        FTPSettings.IP = ruta
        FTPSettings.UserID = user
        FTPSettings.Password = pass

        Dim reqFTP As FtpWebRequest = Nothing
        Dim ftpStream As Stream = Nothing
        Dim outputStream As FileStream = Nothing
        Dim response As FtpWebResponse = Nothing
        Try
            ' FileMode.Create truncates an existing file. Because this happens before the FTP
            ' request, a failed download leaves an empty or partial local file.
            outputStream = New FileStream(filePath & "\" & fileName & ".exe", FileMode.Create)

            reqFTP = DirectCast(FtpWebRequest.Create(New Uri(FTPSettings.IP & "/" & fileName & ".exe")), FtpWebRequest)
            reqFTP.Method = WebRequestMethods.Ftp.DownloadFile
            reqFTP.UseBinary = True
            reqFTP.Credentials = New NetworkCredential(FTPSettings.UserID, FTPSettings.Password)
            response = DirectCast(reqFTP.GetResponse, FtpWebResponse)
            ftpStream = response.GetResponseStream
            Dim cl As Long = response.ContentLength
            Dim bufferSize As Integer = 2048
            Dim readCount As Integer
            Dim buffer(bufferSize - 1) As Byte

            ' Read returns 0 only at the end of the stream, so the loop copies exactly the bytes
            ' received, however short each chunk is.
            readCount = ftpStream.Read(buffer, 0, bufferSize)
            Do While readCount > 0


                outputStream.Write(buffer, 0, readCount)
                readCount = ftpStream.Read(buffer, 0, bufferSize)
            Loop

            ftpStream.Close()
            outputStream.Close()
            response.Close()
        Catch ex As Exception
            If Not ftpStream Is Nothing Then
                ftpStream.Close()
                ftpStream.Dispose()
            End If
            If Not outputStream Is Nothing Then
                outputStream.Close()
            End If
            If Not response Is Nothing Then
                response.Close()
            End If

            ' The new exception keeps the message but drops the original exception type and its
            ' stack trace.
            Throw New Exception(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same download pattern as Download, fetching fileName.pdb instead. Here the output
    ''' file and the response are declared inside the Try, so the Catch can reach only ftpStream.
    ''' </summary>
    Private Sub Download1(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)
        FTPSettings.IP = ruta
        FTPSettings.UserID = user
        FTPSettings.Password = pass

        Dim reqFTP As FtpWebRequest = Nothing
        Dim ftpStream As Stream = Nothing
        Try
            Dim outputStream As FileStream = New FileStream(filePath & "\" & fileName & ".pdb", FileMode.Create)

            reqFTP = DirectCast(FtpWebRequest.Create(New Uri(FTPSettings.IP & "/" & fileName & ".pdb")), FtpWebRequest)
            reqFTP.Method = WebRequestMethods.Ftp.DownloadFile
            reqFTP.UseBinary = True
            reqFTP.Credentials = New NetworkCredential(FTPSettings.UserID, FTPSettings.Password)
            Dim response As FtpWebResponse = DirectCast(reqFTP.GetResponse, FtpWebResponse)
            ftpStream = response.GetResponseStream
            Dim cl As Long = response.ContentLength
            Dim bufferSize As Integer = 2048
            Dim readCount As Integer
            Dim buffer(bufferSize - 1) As Byte

            readCount = ftpStream.Read(buffer, 0, bufferSize)
            Do While readCount > 0


                outputStream.Write(buffer, 0, readCount)
                readCount = ftpStream.Read(buffer, 0, bufferSize)
            Loop

            ftpStream.Close()
            outputStream.Close()
            response.Close()
        Catch ex As Exception
            If Not ftpStream Is Nothing Then
                ftpStream.Close()
                ftpStream.Dispose()
            End If

            Throw New Exception(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same download pattern, fetching fileName.xml into filePath. As in Download1, only
    ''' ftpStream is reachable from the Catch.
    ''' </summary>
    Private Sub Download2(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)
        FTPSettings.IP = ruta
        FTPSettings.UserID = user
        FTPSettings.Password = pass

        Dim reqFTP As FtpWebRequest = Nothing
        Dim ftpStream As Stream = Nothing
        Try
            Dim outputStream As FileStream = New FileStream(filePath & "\" & fileName & ".xml", FileMode.Create)

            reqFTP = DirectCast(FtpWebRequest.Create(New Uri(FTPSettings.IP & "/" & fileName & ".xml")), FtpWebRequest)
            reqFTP.Method = WebRequestMethods.Ftp.DownloadFile
            reqFTP.UseBinary = True
            reqFTP.Credentials = New NetworkCredential(FTPSettings.UserID, FTPSettings.Password)
            Dim response As FtpWebResponse = DirectCast(reqFTP.GetResponse, FtpWebResponse)
            ftpStream = response.GetResponseStream
            Dim cl As Long = response.ContentLength
            Dim bufferSize As Integer = 2048
            Dim readCount As Integer
            Dim buffer(bufferSize - 1) As Byte

            readCount = ftpStream.Read(buffer, 0, bufferSize)
            Do While readCount > 0


                outputStream.Write(buffer, 0, readCount)
                readCount = ftpStream.Read(buffer, 0, bufferSize)
            Loop

            ftpStream.Close()
            outputStream.Close()
            response.Close()
        Catch ex As Exception
            If Not ftpStream Is Nothing Then
                ftpStream.Close()
                ftpStream.Dispose()
            End If

            Throw New Exception(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same download pattern, fetching fileName.vshost.exe into filePath with the same URI
    ''' rule as the other downloads.
    ''' </summary>
    Private Sub Download3(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)
        FTPSettings.IP = ruta
        FTPSettings.UserID = user
        FTPSettings.Password = pass

        Dim reqFTP As FtpWebRequest = Nothing
        Dim ftpStream As Stream = Nothing
        Try
            Dim outputStream As FileStream = New FileStream(filePath & "\" & fileName & ".vshost.exe", FileMode.Create)

            reqFTP = DirectCast(FtpWebRequest.Create(New Uri(FTPSettings.IP & "/" & fileName & ".vshost.exe")), FtpWebRequest)
            reqFTP.Method = WebRequestMethods.Ftp.DownloadFile
            reqFTP.UseBinary = True
            reqFTP.Credentials = New NetworkCredential(FTPSettings.UserID, FTPSettings.Password)
            Dim response As FtpWebResponse = DirectCast(reqFTP.GetResponse, FtpWebResponse)
            ftpStream = response.GetResponseStream
            Dim cl As Long = response.ContentLength
            Dim bufferSize As Integer = 2048
            Dim readCount As Integer
            Dim buffer(bufferSize - 1) As Byte

            readCount = ftpStream.Read(buffer, 0, bufferSize)
            Do While readCount > 0


                outputStream.Write(buffer, 0, readCount)
                readCount = ftpStream.Read(buffer, 0, bufferSize)
            Loop

            ftpStream.Close()
            outputStream.Close()
            response.Close()
        Catch ex As Exception
            If Not ftpStream Is Nothing Then
                ftpStream.Close()
                ftpStream.Dispose()
            End If

            Throw New Exception(ex.Message.ToString)
        End Try
    End Sub


    Private Sub frmActualizacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Holds the FTP address and credentials in Shared fields, so every download in the process
    ''' reads one common set of values.
    ''' </summary>
    Public NotInheritable Class FTPSettings

        Private Shared m_IP As String
        Private Shared m_UserID As String
        Private Shared m_Password As String

        ''' <summary>
        ''' The private constructor means the class is used only through its Shared properties and
        ''' is never instantiated.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Shared Property IP As String
            Get
                Return m_IP
            End Get
            Set(ByVal value As String)
                m_IP = value
            End Set
        End Property

        Public Shared Property UserID As String
            Get
                Return m_UserID
            End Get
            Set(ByVal value As String)
                m_UserID = value
            End Set
        End Property

        Public Shared Property Password As String
            Get
                Return m_Password
            End Get
            Set(ByVal value As String)
                m_Password = value
            End Set
        End Property
    End Class
End Class
