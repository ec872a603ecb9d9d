' Checks at startup whether a newer build of the program is published and, if so, fetches it over
' FTP and hands control to an external updater. When the form is shown with no command-line
' arguments, the Shown handler reads this program's row from the version table and compares the
' server's version.txt date with the local one. On a newer date it calls Download and then
' ActualizarVersion, in that order. Download stores the FTP address and credentials in the shared
' FTPSettings holder and reads them back to build the request. ActualizarVersion starts
' sys_act_mod.exe, closes both database connections and ends the application, so the form is
' closed normally only when no update is launched.
Imports System
Imports System.Net
Imports System.IO
Imports System.Diagnostics
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security.Cryptography


Public Class frmActualizacion
    ''' <summary>
    ''' Set by both the Shown handler and ActualizarVersion. Each recomputes it from scratch before
    ''' reading it, so no earlier value carries over between the two.
    ''' </summary>
    Dim m_blnRutaCorrecta As Boolean = false
    ''' <summary>
    ''' Shared holder for the FTP base address and credentials. The private constructor blocks
    ''' instances, so every caller reads and writes the same static values, and whatever the last
    ''' Download call stored stays there.
    ''' </summary>
    Public NotInheritable Class FTPSettings
        Private Sub New()
        End Sub
        Public Shared Property IP() As String
            Get
                Return m_IP
            End Get
            Set(value As String)
                m_IP = Value
            End Set
        End Property
        Private Shared m_IP As String
        Public Shared Property UserID() As String
            Get
                Return m_UserID
            End Get
            Set(value As String)
                m_UserID = Value
            End Set
        End Property
        Private Shared m_UserID As String
        Public Shared Property Password() As String
            Get
                Return m_Password
            End Get
            Set(value As String)
                m_Password = Value
            End Set
        End Property
        Private Shared m_Password As String
    End Class

    ''' <summary>
    ''' Checks the path and the updater executable, then launches the updater and ends this process.
    ''' Example: with the program in C:\Prog\bin, GetDirectoryName yields C:\Prog, so the updater
    ''' must be at C:\Prog\sys_act_mod\sys_act_mod.exe.
    ''' </summary>
    Private Sub ActualizarVersion(ByVal RutaServidor As string, ByVal user As String, ByVal pass As String, archivo As String)
        Dim ProcessApp As New Process()
        Dim strCarpetaActulizacion As String
        dim strRutaServidor As String = ""

        ' Convert.ToString turns Nothing into an empty string, so a null path is rejected the same
        ' way as an empty one.
        If String.IsNullOrEmpty(Convert.ToString(RutaServidor)) Then
            m_blnRutaCorrecta = False
        Else
            m_blnRutaCorrecta = True
        End If
        strCarpetaActulizacion = IO.Path.GetDirectoryName(My.Application.Info.DirectoryPath)

        ' Both a non-empty path and an existing updater are required. The flag computed above is
        ' reused as the first condition.
        If Not m_blnRutaCorrecta OrElse Not File.Exists(strCarpetaActulizacion & "\sys_act_mod\sys_act_mod.exe") Then
            m_blnRutaCorrecta = False
        Else
            m_blnRutaCorrecta = True
        End If

        If m_blnRutaCorrecta Then
            strRutaServidor = RutaServidor

            Dim test As System.Diagnostics.Process
            test = Process.GetCurrentProcess()
            ProcessApp.StartInfo.FileName = strCarpetaActulizacion & "\sys_act_mod\sys_act_mod.exe"
            ' Arguments are delimited by asterisks: a leading asterisk, then this executable's
            ' full path, the path passed in, and the fixed name sys_apolo.gdb.
            ProcessApp.StartInfo.Arguments = "*" & Application.ExecutablePath & "*" & strRutaServidor & "*" & "sys_apolo.gdb"
            ProcessApp.Start()
            ' Both connections are closed before End, which stops the application at once. Nothing
            ' after the call site in the Shown handler runs, including Me.Close.
            Variables.cn.Close()
            Variables.cnFb.Close()
            End
        End If

    End Sub

    ''' <summary>
    ''' Runs the whole update check once the form is visible. DoEvents first lets pending window
    ''' messages, such as painting, be processed before the blocking database and FTP work.
    ''' </summary>
    Private Sub frmActualizacion_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim dt As DataTable
        Dim FechaUltimaModificacion As Date
        Dim strNombreYRuta As String
        Application.DoEvents()
        Version.eliminarArchivoVersion()
        Version.VerificarArchivoVersion()

        ' Local reference date, read from version.txt in the application folder after the two
        ' Version helpers have run.
        FechaUltimaModificacion = Version.f_dtmFechaArchivoVersion(My.Application.Info.DirectoryPath, "version.txt")

        ' The check is skipped entirely when the program is started with any argument, and the
        ' form just closes.
        If My.Application.CommandLineArgs.Count = 0 Then
            ' PROGRAMA is concatenated into the query to select this program's row. Only the first
            ' row is used below.
            dt = SqlS.f_dtDataTable("SELECT * FROM version WHERE ide_programa = " & PROGRAMA, Variables.g_strConexion)
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If
            strNombreYRuta = Application.ExecutablePath 

            ' An empty descargando value or the value S blocks the update. Any other value lets
            ' the FTP route be checked.
            If pg.f_strNulo(dt.Rows(0)("descargando")) = "" OrElse dt.Rows(0)("descargando") = "S" Then
                m_blnRutaCorrecta = False
            Else
                ' Because both conditions must hold, a non-empty ruta_ftp is accepted without
                ' checking that it exists as a directory.
                If pg.f_strNulo(dt.Rows(0)("ruta_ftp")) = "" AndAlso Not Directory.Exists(pg.f_strNulo(dt.Rows(0)("ruta_ftp"))) Then
                    m_blnRutaCorrecta = False
                Else
                    m_blnRutaCorrecta = True
                End If
            End If

            If m_blnRutaCorrecta Then
                Dim FechaModificacionEnServidor As Date
                ' Server reference date, read from version.txt under ruta_ftp with the row's FTP
                ' credentials.
                FechaModificacionEnServidor = Version.f_dtmFechaArchivoVersion1(dt.Rows(0)("ruta_ftp"), "version.txt", dt.Rows(0)("usuario_ftp"), dt.Rows(0)("password_ftp"))

                pg.dtCerrar(dt)
                ' Only a strictly newer server date triggers the update, so equal dates download
                ' nothing. Download must finish before ActualizarVersion, because that call ends
                ' the process.
                If FechaModificacionEnServidor > FechaUltimaModificacion Then
                    ' The row's ruta is the local target folder, nom_exe is the base file name and
                    ' ruta_ftp is the FTP base address. With ruta_ftp R and nom_exe N, the request
                    ' is R/N.exe and the file written is ruta\N.exe.
                    Download(dt.Rows(0)("ruta"), dt.Rows(0)("nom_exe"), dt.Rows(0)("usuario_ftp"), dt.Rows(0)("password_ftp"), dt.Rows(0)("ruta_ftp"))
                    ActualizarVersion(dt.Rows(0)("ruta"), dt.Rows(0)("usuario_ftp"), dt.Rows(0)("password_ftp"), dt.Rows(0)("nom_exe"))
                End If
                

            End If
        End If

        Me.Close()
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Fetches fileName.exe from the FTP base address into filePath, writing over any existing
    ''' file.
    ''' </summary>
    Private Sub Download(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)
        frmActualizacion.FTPSettings.IP = ruta
        frmActualizacion.FTPSettings.UserID = user
        frmActualizacion.FTPSettings.Password = pass
        Dim responseStream As Stream = Nothing
        Dim fileStream As FileStream = Nothing
        Dim response As FtpWebResponse = Nothing

        Try
            'Will overwrite an existing file if there is one.
            fileStream = New FileStream(filePath & "\" & fileName & ".exe", FileMode.Create)


            Dim reqFTP2 As FtpWebRequest
            ' The address is read back from FTPSettings, which was just set above, so it matches
            ' the ruta argument of this call.
            reqFTP2 = CType(FtpWebRequest.Create(New Uri(frmActualizacion.FTPSettings.IP & "/" & fileName & ".exe")), FtpWebRequest)
            reqFTP2.Method = WebRequestMethods.Ftp.DownloadFile
            reqFTP2.UseBinary = True
            ' UseBinary keeps the executable's bytes unchanged in transfer.
            reqFTP2.Credentials = New NetworkCredential(frmActualizacion.FTPSettings.UserID, frmActualizacion.FTPSettings.Password)


            response = DirectCast(reqFTP2.GetResponse(), FtpWebResponse)
            responseStream = response.GetResponseStream()

            Dim size As Long = response.ContentLength
            Dim bufferSize As Integer = 2048
            Dim readCount As Integer
            Dim buffer As Byte() = New Byte(bufferSize - 1) {}

            ' Copies in 2048-byte chunks until Read returns 0 at the end of the stream. Each Write
            ' uses readCount, because the final chunk is usually shorter than the buffer.
            readCount = responseStream.Read(buffer, 0, bufferSize)
            While readCount > 0

                fileStream.Write(buffer, 0, readCount)
                readCount = responseStream.Read(buffer, 0, bufferSize)

            End While
            responseStream.Close()
            fileStream.Close()
            response.Close()
        Catch ex As Exception
            ' On failure, the streams and response opened so far are closed. The error is then
            ' rethrown as a plain Exception carrying only the original message, so callers cannot
            ' tell FTP errors from file errors by type.
            If responseStream IsNot Nothing Then
            responseStream.Close()
            responseStream.Dispose()
            End If
            If response IsNot Nothing Then response.Close()
            If fileStream IsNot Nothing Then fileStream.Close()
            Throw New Exception(ex.Message.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Same transfer as Download, but for the .pdb file with the same base name.
    ''' </summary>
    Private Sub Download1(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)
        frmActualizacion.FTPSettings.IP = ruta
        frmActualizacion.FTPSettings.UserID = user
        frmActualizacion.FTPSettings.Password = pass
        Dim responseStream As Stream = Nothing

        Try
            'Will overwrite an existing file if there is one.
            Dim fileStream As New FileStream(filePath & "\" & fileName & ".pdb", FileMode.Create)


            Dim reqFTP2 As FtpWebRequest
            reqFTP2 = CType(FtpWebRequest.Create(New Uri(frmActualizacion.FTPSettings.IP & "/" & fileName & ".pdb")), FtpWebRequest)
            reqFTP2.Method = WebRequestMethods.Ftp.DownloadFile
            reqFTP2.UseBinary = True
            reqFTP2.Credentials = New NetworkCredential(frmActualizacion.FTPSettings.UserID, frmActualizacion.FTPSettings.Password)


            Dim response As FtpWebResponse = DirectCast(reqFTP2.GetResponse(), FtpWebResponse)
            responseStream = response.GetResponseStream()

            Dim size As Long = response.ContentLength
            Dim bufferSize As Integer = 2048
            Dim readCount As Integer
            Dim buffer As Byte() = New Byte(bufferSize - 1) {}

            readCount = responseStream.Read(buffer, 0, bufferSize)
            While readCount > 0

                fileStream.Write(buffer, 0, readCount)
                readCount = responseStream.Read(buffer, 0, bufferSize)

            End While
            responseStream.Close()
            fileStream.Close()
            response.Close()
        Catch ex As Exception
            If responseStream IsNot Nothing Then
            responseStream.Close()
            responseStream.Dispose()
            End If
            Throw New Exception(ex.Message.ToString())
        End Try
    End Sub
     
 ''' <summary>
 ''' Same transfer as Download, but for the .xml file with the same base name.
 ''' </summary>
 Private Sub Download2(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)
        frmActualizacion.FTPSettings.IP = ruta
        frmActualizacion.FTPSettings.UserID = user
        frmActualizacion.FTPSettings.Password = pass
        Dim responseStream As Stream = Nothing

        Try
            'Will overwrite an existing file if there is one.
            Dim fileStream As New FileStream(filePath & "\" & fileName & ".xml", FileMode.Create)


            Dim reqFTP2 As FtpWebRequest
            reqFTP2 = CType(FtpWebRequest.Create(New Uri(frmActualizacion.FTPSettings.IP & "/" & fileName & ".xml")), FtpWebRequest)
            reqFTP2.Method = WebRequestMethods.Ftp.DownloadFile
            reqFTP2.UseBinary = True
            reqFTP2.Credentials = New NetworkCredential(frmActualizacion.FTPSettings.UserID, frmActualizacion.FTPSettings.Password)


            Dim response As FtpWebResponse = DirectCast(reqFTP2.GetResponse(), FtpWebResponse)
            responseStream = response.GetResponseStream()

            Dim size As Long = response.ContentLength
            Dim bufferSize As Integer = 2048
            Dim readCount As Integer
            Dim buffer As Byte() = New Byte(bufferSize - 1) {}

            readCount = responseStream.Read(buffer, 0, bufferSize)
            While readCount > 0

                fileStream.Write(buffer, 0, readCount)
                readCount = responseStream.Read(buffer, 0, bufferSize)

            End While
            responseStream.Close()
            fileStream.Close()
            response.Close()
        Catch ex As Exception
            If responseStream IsNot Nothing Then
            responseStream.Close()
            responseStream.Dispose()
            End If
            Throw New Exception(ex.Message.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Same transfer as Download, but for fileName.vshost.exe.
    ''' </summary>
    Private Sub Download3(ByVal filePath As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal ruta As String)
        frmActualizacion.FTPSettings.IP = ruta
        frmActualizacion.FTPSettings.UserID = user
        frmActualizacion.FTPSettings.Password = pass
        Dim responseStream As Stream = Nothing

        Try
            'Will overwrite an existing file if there is one.
            Dim fileStream As New FileStream(filePath & "\" & fileName & ".vshost.exe", FileMode.Create)


            Dim reqFTP2 As FtpWebRequest
            reqFTP2 = CType(FtpWebRequest.Create(New Uri(frmActualizacion.FTPSettings.IP & "/" & fileName & ".vshost.exe")), FtpWebRequest)
            reqFTP2.Method = WebRequestMethods.Ftp.DownloadFile
            reqFTP2.UseBinary = True
            reqFTP2.Credentials = New NetworkCredential(frmActualizacion.FTPSettings.UserID, frmActualizacion.FTPSettings.Password)


            Dim response As FtpWebResponse = DirectCast(reqFTP2.GetResponse(), FtpWebResponse)
            responseStream = response.GetResponseStream()

            Dim size As Long = response.ContentLength
            Dim bufferSize As Integer = 2048
            Dim readCount As Integer
            Dim buffer As Byte() = New Byte(bufferSize - 1) {}

            readCount = responseStream.Read(buffer, 0, bufferSize)
            While readCount > 0

                fileStream.Write(buffer, 0, readCount)
                readCount = responseStream.Read(buffer, 0, bufferSize)

            End While
            responseStream.Close()
            fileStream.Close()
            response.Close()
        Catch ex As Exception
            If responseStream IsNot Nothing Then
                responseStream.Close()
            responseStream.Dispose()
            End If
            Throw New Exception(ex.Message.ToString())
        End Try
    End Sub
End Class
