' Detects whether a newer build of this program is available and records the installed build in a
' database table named version, on either SQL Server or Firebird. The private helpers query the
' server catalog to test whether a table or column exists. VerificarTablaVersion uses them to
' create that table, or to add any missing columns, before Actualizar_Version inserts or updates
' the row keyed by ide_programa 17. Separately, a local version.txt holds a timestamp that
' esNuevaVersion compares with a version.txt in the directory stored in ruta_ftp. The remaining
' helpers read such timestamps or list directories over FTP.
Imports System.Data.SqlClient
Imports fi = FirebirdSql.Data.FirebirdClient
Imports System.IO
Imports System.Net

Module Version

    ''' <summary>
    ''' Returns True only when the catalog query finds a row with a non-empty tabla value. It
    ''' returns the default False for a blank name, for no rows, for an empty value, and after an
    ''' error once f_blnError has run. The name is lowercased, so the SQL Server branch relies on
    ''' LIKE matching under the server's collation, while the Firebird branch lowercases the catalog
    ''' column as well.
    ''' </summary>
    Private Function f_blnTablaExiste(ByVal NombreTabla As String, ByVal Conexion As String) As Boolean

        ' Verifica si una tabla existe.

        Dim strsql As String = ""
        Dim dtDatos As DataTable = Nothing
        Dim blnTablaExiste As Boolean = False

        On Error GoTo error_Renamed

        If NombreTabla.Trim = "" Then
            Exit Function
        End If

        ' g_strTipoServidor must hold exactly "SQL SERVER" or "FIREBIRDSQL". Any other value
        ' leaves strsql as the empty string.
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strsql = _
                    "SELECT table_name as tabla" & _
                    "	FROM 	INFORMATION_SCHEMA.TABLES" & _
                    "	WHERE table_name LIKE '" & NombreTabla.ToLower & "' "
            Case "FIREBIRDSQL"
                strsql = "SELECT RDB$RELATION_NAME as tabla FROM RDB$RELATIONS WHERE LOWER (RDB$RELATION_NAME)='" & NombreTabla.ToLower & "' "
        End Select

        dtDatos = f_dtDataTable(strsql, Conexion)
        If dtDatos.Rows.Count = 0 Then
            Exit Function
        Else
            With dtDatos.Rows(0)
                If f_strNulo(.Item("tabla")) = "" Then
                    Exit Function
                End If
            End With
        End If

        Return True

' This label is reached only through On Error, because the success path returns before it.
error_Renamed:
        f_blnError()

    End Function

    ''' <summary>
    ''' Same pattern as f_blnTablaExiste, with the column filtered by table name too. Both names are
    ''' lowercased on both sides in Firebird, so callers may pass "NOM_EXE" or "nom_exe".
    ''' </summary>
    Private Function f_blnCampoExiste(ByVal NombreCampo As String, ByVal NombreTabla As String, ByVal Conexion As String) As Boolean

        ' Verifica si un campo existe.

        Dim strsql As String = ""
        Dim dtDatos As DataTable = Nothing
        Dim blnCampoExiste As Boolean = False

        On Error GoTo error_Renamed

        If NombreCampo.Trim = "" Then
            Exit Function
        End If

        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strsql = "SELECT column_name as campo" & _
                        " FROM INFORMATION_SCHEMA.COLUMNS" & _
                        " WHERE COLUMN_NAME LIKE '" & NombreCampo.ToLower & "' AND table_name='" & NombreTabla.ToLower & "'"
            Case "FIREBIRDSQL"
                strsql = "SELECT RDB$FIELD_NAME as campo FROM RDB$RELATION_FIELDS " & _
                        " WHERE  lower(RDB$FIELD_NAME)='" & NombreCampo.ToLower & "' AND " & _
                        "lower(RDB$RELATION_NAME)='" & NombreTabla.ToLower & "'"
        End Select


        dtDatos = f_dtDataTable(strsql, Conexion)
        If dtDatos.Rows.Count = 0 Then
            Exit Function
        Else
            With dtDatos.Rows(0)
                If f_strNulo(.Item("campo")) = "" Then
                    Exit Function
                End If
            End With
        End If

        Return True

error_Renamed:
        f_blnError()

    End Function

    ''' <summary>
    ''' SQL Server overload. It opens its own connection from CadenaConexion, and the Conexion
    ''' argument is not used. ObjetoMensaje is late-bound: any object with a Text property receives
    ''' progress text, and DoEvents lets the UI repaint it.
    ''' </summary>
    Private Sub VerificarTablaVersion(ByVal Conexion As SqlConnection, ByVal CadenaConexion As String, _
                                Optional ByVal ObjetoMensaje As Object = Nothing)

        ' Crea la tabla version si no existe.

        On Error GoTo error_Renamed

        Dim cn2 As New SqlConnection(CadenaConexion)
        Dim cms As SqlCommand = cn2.CreateCommand
        Dim blnEsNuevaTabla As Boolean = False
        Dim strsql As String = ""
        Dim blnExiste As Boolean = False

        cn2.Open()

        Application.DoEvents()

        ' A missing table is created with every column already present. The column checks below
        ' therefore run only for a table that already existed, and despite its name
        ' blnEsNuevaTabla is True in that case.
        If Not f_blnTablaExiste("version", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then
                ObjetoMensaje.Text = "Creando nueva tabla..."
            End If

            Application.DoEvents()

            strsql = "CREATE TABLE [version] ( [ide_programa] int NOT NULL, [nom_programa] varchar(200) NOT NULL, [ver_instalada] varchar(7) NOT NULL, [ruta] varchar(500) NULL, [nom_exe] varchar(50) NULL, [ruta_ftp] varchar(500) NULL, [usuario_ftp] varchar(50) NULL, [password_ftp] varchar(50) NULL, [descargando] varchar(1) NULL, CONSTRAINT [PK_version] PRIMARY KEY CLUSTERED ([ide_programa])) ON [PRIMARY] "
            cms.CommandText = strsql
            cms.ExecuteNonQuery()
        Else
            blnEsNuevaTabla = True
        End If


        If blnEsNuevaTabla Then

            ' Each optional column is checked and added on its own. A table created by an older
            ' layout gains only the columns it lacks, and running this again adds nothing.
            If Not f_blnCampoExiste("ruta", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."

                Application.DoEvents()

                strsql = "ALTER TABLE version ADD ruta varchar(500) NULL "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If

            If Not f_blnCampoExiste("nom_exe", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."

                Application.DoEvents()

                strsql = "ALTER TABLE version ADD nom_exe varchar(50) NULL "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If


            If Not f_blnCampoExiste("ruta_ftp", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."

                Application.DoEvents()


                strsql = "ALTER TABLE version ADD ruta_ftp varchar(500) NULL "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If


            If Not f_blnCampoExiste("usuario_ftp", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."

                Application.DoEvents()

                strsql = "ALTER TABLE version ADD usuario_ftp varchar(50) NULL "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If

            If Not f_blnCampoExiste("password_ftp", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."

                Application.DoEvents()

                strsql = "ALTER TABLE version ADD password_ftp varchar(50) NULL "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If

            If Not f_blnCampoExiste("descargando", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."

                Application.DoEvents()

                strsql = "ALTER TABLE version ADD descargando varchar(1) NULL "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If
        End If


        cms.Dispose()

        cn2.Close()

        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""

        Application.DoEvents()

        Exit Sub

' Error path: shows a fixed message, then releases the command and connection before reporting
' through f_blnError. The message box text is not cleared here.
error_Renamed:
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        If cms IsNot Nothing Then cms.Dispose()
        If cn2 IsNot Nothing Then cn2.Close()
        Application.DoEvents()
        f_blnError()

    End Sub

    ''' <summary>
    ''' Firebird overload with the same flow. Which overload runs depends on the declared type of
    ''' the connection object the caller passes.
    ''' </summary>
    Private Sub VerificarTablaVersion(ByVal Conexion As fi.FbConnection, ByVal CadenaConexion As String, _
                                Optional ByVal ObjetoMensaje As Object = Nothing)

        ' Crea la tabla version si no existe.

        On Error GoTo error_Renamed

        Dim cn2 As New fi.FbConnection(CadenaConexion)
        Dim cms As fi.FbCommand = cn2.CreateCommand
        Dim blnEsNuevaTabla As Boolean = False
        Dim strsql As String = ""
        Dim blnExiste As Boolean = False

        cn2.Open()

        Application.DoEvents()

        If Not f_blnTablaExiste("version", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then
                ObjetoMensaje.Text = "Creando nueva tabla..."
            End If

            Application.DoEvents()

            ' In Firebird the table is created first and the primary key is added by a second
            ' statement. Both run on the same command before any column check.
            strsql = "CREATE TABLE VERSION ( IDE_PROGRAMA INTEGER NOT NULL, NOM_PROGRAMA VARCHAR(200) NOT NULL COLLATE UNICODE_CI_AI, VER_INSTALADA VARCHAR(7) NOT NULL, RUTA VARCHAR(500) COLLATE UNICODE_CI_AI, NOM_EXE VARCHAR(50) COLLATE UNICODE_CI_AI, RUTA_FTP VARCHAR(500) COLLATE UNICODE_CI_AI, USUARIO_FTP VARCHAR(50) COLLATE UNICODE_CI_AI, PASSWORD_FTP VARCHAR(50) COLLATE UNICODE_CI_AI, DESCARGANDO VARCHAR(1) COLLATE UNICODE_CI_AI);"
            cms.CommandText = strsql
            cms.ExecuteNonQuery()
            strsql = "ALTER TABLE VERSION ADD PRIMARY KEY (IDE_PROGRAMA); "
            cms.CommandText = strsql
            cms.ExecuteNonQuery()

        Else
            blnEsNuevaTabla = True
        End If


        If blnEsNuevaTabla Then


            ' Column names here are mixed in case, which f_blnCampoExiste tolerates because it
            ' lowercases them. The ALTER statements rely on Firebird's unquoted identifiers being
            ' case-insensitive.
            If Not f_blnCampoExiste("ruta", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."

                Application.DoEvents()

                strsql = "ALTER TABLE version ADD ruta varchar(500) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If

            If Not f_blnCampoExiste("NOM_EXE", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."

                Application.DoEvents()

                strsql = "ALTER TABLE version ADD NOM_EXE varchar(50) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If

            If Not f_blnCampoExiste("RUTA_FTP", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."

                Application.DoEvents()

                strsql = "ALTER TABLE version ADD RUTA_FTP varchar(500) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If

            If Not f_blnCampoExiste("USUARIO_FTP", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."

                Application.DoEvents()

                strsql = "ALTER TABLE version ADD USUARIO_FTP varchar(500) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If

            If Not f_blnCampoExiste("PASSWORD_FTP", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."

                Application.DoEvents()

                strsql = "ALTER TABLE version ADD PASSWORD_FTP varchar(500) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If

            If Not f_blnCampoExiste("DESCARGANDO", "version", CadenaConexion) Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."

                Application.DoEvents()

                strsql = "ALTER TABLE version ADD DESCARGANDO varchar(500) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strsql
                cms.ExecuteNonQuery()
            End If


        End If

        cms.Dispose()

        cn2.Close()

        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""

        Application.DoEvents()

        Exit Sub

error_Renamed:
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        If cms IsNot Nothing Then cms.Dispose()
        If cn2 IsNot Nothing Then cn2.Close()
        f_blnError()

    End Sub

    ''' <summary>
    ''' Writes the running executable's name and version into the version row with id 17. An
    ''' explicit connection string overrides g_strConexion. The SQL itself runs on cn inside g_Tran,
    ''' and this method commits that transaction.
    ''' </summary>
    Friend Sub Actualizar_Version(Optional ByVal Conexion As String = "")

        Dim dtDatos As DataTable
        Dim Ide_Version As Integer
        Dim strSQL As String
        Dim csComandoSQL As New pg.SQLComando
        Dim strArchivoEXE As String = ""
        Dim strRutaExe As String = ""
        Dim strVerAssembly As String
        Dim strConexion As String = ""

        If Not String.IsNullOrEmpty(Conexion) Then
            strConexion = Conexion
        Else
            strConexion = g_strConexion
        End If

        ' Runs before On Error is set, so a failure that escapes it is not caught by this method's
        ' handler.
        VerificarTablaVersion(cn, strConexion)

        ' The file name is taken from the assembly location and then lowercased, so nom_exe is
        ' stored in lowercase, for example "app.exe".
        strRutaExe = System.Reflection.Assembly.GetExecutingAssembly().Location.ToUpper
        strArchivoEXE = IO.Path.GetFileName(System.Diagnostics.FileVersionInfo.GetVersionInfo(strRutaExe).FileName).ToLower

        strVerAssembly = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build

        On Error GoTo error_Renamed
        strSQL = "SELECT * FROM version WHERE ide_programa ='" & 17 & "'"
        dtDatos = f_dtDataTable(strSQL, strConexion)
        ' Ide_Version holds the row count, not a version number: 0 selects Insert and 1 selects
        ' Update.
        Ide_Version = dtDatos.Rows.Count

        With csComandoSQL
            .RemoveAll()
            .Tabla = "version"
            Select Case Ide_Version
                Case 0
                    .TipoComando = pg.SQLComando._TipoComando.Insert
                Case 1
                    .TipoComando = pg.SQLComando._TipoComando.Update
            End Select

            ' Only an insert supplies the key and program name. An update changes nom_exe,
            ' ver_instalada and, when present, the date column.
            If Ide_Version = 0 Then
                .Add("ide_programa", "17", True)
                .Add("nom_programa", "Nómina", True)
            End If

            If f_blnCampoExiste("fec_ultima_actualizacion", "version", strConexion) Then 'Cuando se crea nuevo campo en una versión, funciona hasta que el campo ya exista 
                g_dtmFechaServidor = f_dtmFechaServidor(strConexion)
                .Add("fec_ultima_actualizacion", f_strFormatoFecha(CStr(g_dtmFechaServidor.ToString), False), True)
            End If

            .Add("nom_exe", strArchivoEXE, True)
            .Add("ver_instalada", strVerAssembly, True)

            If Ide_Version <> 0 Then
                .WhereUpdate = "ide_programa ='" & 17 & "'"
            End If

            ' The statement is built by pg.SQLComando from the fields added above. Because it runs
            ' on g_Tran, the Commit below is what makes it permanent.
            f_intSQL(.SQL, cn, g_Tran)
        End With

        g_Tran.Commit()

' The successful path falls through to this label after Commit. f_blnError therefore runs on both
' paths, and its result alone decides whether DeshacerTransaccion rolls back g_Tran.
error_Renamed:
        If f_blnError() Then DeshacerTransaccion(g_Tran)

    End Sub

    ''' <summary>
    ''' Wraps Directory.Exists, called through an unassigned variable, which works because Exists is
    ''' shared. Any exception becomes False.
    ''' </summary>
    Friend Function f_blnComprobarDirectorio(ByVal strRutaConNombreDirectorio As String) As Boolean

        Dim dirArchivos As IO.Directory
        Try
            If dirArchivos.Exists(strRutaConNombreDirectorio) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates version.txt beside the executable only if it is absent, seeding it with the
    ''' executable's last write time. An existing file is never refreshed here, which is why
    ''' eliminarArchivoVersion exists.
    ''' </summary>
    Friend Sub VerificarArchivoVersion()
        Dim strFecha As String
        Dim dtDatos As FileInfo
        Dim wArchivo As StreamWriter
        ' Si no existe el archivo version.txt.
        If Not File.Exists(My.Application.Info.DirectoryPath + "\version.txt") Then
            wArchivo = File.CreateText(My.Application.Info.DirectoryPath + "\version.txt")
            dtDatos = My.Computer.FileSystem.GetFileInfo(Application.ExecutablePath)
            ' Assigning the Date to a String converts it using the current culture, and CDate then
            ' parses it back before the fixed yyyy-MM-dd HH:mm:ss format is applied.
            strFecha = dtDatos.LastWriteTime
            strFecha = Format(CDate(strFecha), "yyyy-MM-dd HH:mm:ss")
            wArchivo.WriteLine(strFecha)
            wArchivo.Flush()
            wArchivo.Close()
        End If
    End Sub

    ''' <summary>
    ''' Deleting the file makes the next VerificarArchivoVersion call rewrite it from the current
    ''' executable's timestamp.
    ''' </summary>
    Friend Sub eliminarArchivoVersion()
        ' Si existe el archivo version.txt.
        If File.Exists(My.Application.Info.DirectoryPath + "\version.txt") Then
            File.Delete(My.Application.Info.DirectoryPath + "\version.txt")
        End If
    End Sub

    ''' <summary>
    ''' No return type is declared, so the result is an Object holding a Date, and callers wrap it
    ''' in CDate. The initial sentinel value is returned when the file is missing or its first line
    ''' is empty.
    ''' </summary>
    Friend Function f_dtmFechaArchivoVersion(ByVal Ruta As String, ByVal Archivo As String)
        ' Retorna la fecha de modificación o creación del archivo.

        Dim dtmFechaArchivo As Date = #1/1/1900#
        Dim FileLectura As FileStream
        Dim strFecha As String
        Dim arch As StreamReader
        Dim strRutaArchivoOrigen As String

        strRutaArchivoOrigen = Ruta + "\" + Archivo
        If Not File.Exists(strRutaArchivoOrigen) Then
            Return dtmFechaArchivo
        End If
        FileLectura = New FileStream(strRutaArchivoOrigen, FileMode.Open, FileAccess.Read)
        arch = New StreamReader(FileLectura)
        ' Only the first line is read. Any further content in the file is ignored.
        strFecha = arch.ReadLine()
        arch.Close()
        FileLectura.Close()
        If strFecha <> "" Then
            ' The line is parsed with CDate and normalized to yyyy-MM-dd HH:mm:ss. Mid then takes
            ' year from characters 1–4, month from 6–7, day from 9–10, hour from 12–13, minute
            ' from 15–16 and second from 18–19 to build the Date.
            strFecha = Format(CDate(strFecha), "yyyy-MM-dd HH:mm:ss")
            dtmFechaArchivo = New Date(CInt(Mid(strFecha, 1, 4)), CInt(Mid(strFecha, 6, 2)), CInt(Mid(strFecha, 9, 2)), CInt(Mid(strFecha, 12, 2)), CInt(Mid(strFecha, 15, 2)), CInt(Mid(strFecha, 18, 2)))
        End If

        Return dtmFechaArchivo
    End Function

    ''' <summary>
    ''' FTP counterpart of f_dtmFechaArchivoVersion. Ruta and Archivo are concatenated with no
    ''' separator, so Ruta must already end with "/".
    ''' </summary>
    Friend Function f_dtmFechaArchivoVersion1(ByVal Ruta As String, ByVal Archivo As String, ByVal user As String, ByVal pass As String)
        ' Retorna la fecha de modificación o creación del archivo.
        Dim request As FtpWebRequest
        Dim dtmFechaArchivo As Date = #1/1/1900#

        Dim strRutaArchivoOrigen As String

        strRutaArchivoOrigen = Ruta + Archivo

        'Descargar el archivo con la fecha de modificación
        request = DirectCast(WebRequest.Create(strRutaArchivoOrigen), FtpWebRequest)
        Dim Crede As New NetworkCredential(user, pass)
        request.Credentials = Crede

        request.Method = WebRequestMethods.Ftp.ListDirectoryDetails

        ' This assignment replaces the previous one, so the request downloads the file's content
        ' rather than a listing.
        request.Method = WebRequestMethods.Ftp.DownloadFile


        Dim reader As New StreamReader(request.GetResponse().GetResponseStream())
        Dim Archivos As String
        ' The whole response body is treated as the timestamp text, so the remote file is expected
        ' to contain only a date.
        Archivos = reader.ReadToEnd()
        reader.Close()

        Console.WriteLine(Archivos)

        If Archivos <> "" Then
            Archivos = Format(CDate(Archivos), "yyyy-MM-dd HH:mm:ss")

            'creando la fecha
            dtmFechaArchivo = New Date(CInt(Mid(Archivos, 1, 4)), CInt(Mid(Archivos, 6, 2)), CInt(Mid(Archivos, 9, 2)), CInt(Mid(Archivos, 12, 2)), CInt(Mid(Archivos, 15, 2)), CInt(Mid(Archivos, 18, 2)))
        End If

        Return dtmFechaArchivo

    End Function

    ''' <summary>
    ''' Returns True only when the version.txt found in the ruta_ftp directory carries a later
    ''' timestamp than the local one. Every early exit returns the default False.
    ''' </summary>
    Friend Function esNuevaVersion(Optional ByVal Conexion As String = "") As Boolean

        Dim dtmFechaArchivoActual As Date

        Dim dtmFechaArchivoServidor As Date

        Dim strRutaDescarga As String
        Dim strConexion As String = ""
        Dim strDescargando As String = ""
        Dim blnEsNuevaVersion As Boolean = False

        ' Ensures the local file exists before reading it, so the local date always comes from a
        ' file and not from the sentinel, unless that file's first line is empty.
        VerificarArchivoVersion()
        dtmFechaArchivoActual = CDate(f_dtmFechaArchivoVersion(My.Application.Info.DirectoryPath, "version.txt"))

        If Not String.IsNullOrEmpty(Conexion) Then
            strConexion = Conexion
        Else
            strConexion = g_strConexion
        End If

        strRutaDescarga = Application.ExecutablePath
        ' descargando is checked first: an "S", in any case, means a download is flagged in
        ' progress, and no comparison is made. An empty or null value also skips the whole check
        ' and returns False.
        strDescargando = f_strCampo("version", "descargando", "ide_programa=" & 17, strConexion)
        If Not String.IsNullOrEmpty(strDescargando) Then
            If strDescargando.ToUpper = "S" Then
                Exit Function
            End If
            Dim strRutaBD As String = f_strCampo("version", "ruta_ftp", "ide_programa=" & 17, strConexion)
            If Not String.IsNullOrEmpty(strRutaBD) Then

                ' ruta_ftp is used here as a file-system directory, local or network, not as an
                ' FTP URL. The file is read with the local reader, not the FTP one.
                If Not Directory.Exists(strRutaBD) Then
                    Exit Function
                End If

                If Not f_blnComprobarDirectorio(strRutaBD) Then
                    Exit Function
                End If
                dtmFechaArchivoServidor = CDate(f_dtmFechaArchivoVersion(strRutaBD, "version.txt"))
                ' Dates are compared strictly. An equal server timestamp counts as not new, so the
                ' same build is never reported twice.
                If dtmFechaArchivoServidor > dtmFechaArchivoActual Then
                    Return True
                Else
                    Return False
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Requests a detailed FTP directory listing of dir with the given credentials and writes the
    ''' raw text to the console. Nothing is returned to the caller.
    ''' </summary>
    Public Sub listarFTP(ByVal dir As String, ByVal user As String, ByVal pass As String)

        Dim request As FtpWebRequest = DirectCast(WebRequest.Create(dir), FtpWebRequest)

        Dim Crede As New NetworkCredential(user, pass)
        request.Credentials = Crede
        request.Method = WebRequestMethods.Ftp.ListDirectoryDetails

        request.Method = WebRequestMethods.Ftp.ListDirectoryDetails

        Dim reader As New StreamReader(request.GetResponse().GetResponseStream())
        Dim Archivos As String
        Archivos = reader.ReadToEnd()
        Console.WriteLine(Archivos)
        reader.Close()
    End Sub

End Module
