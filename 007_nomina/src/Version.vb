' Keeps a version table in the database and a version.txt stamp file next to the executable, and
' uses them to record the installed build and to detect a newer one. f_blnTablaExiste and
' f_blnCampoExiste query the catalog of SQL Server or Firebird, chosen by g_strTipoServidor. The
' two VerificarTablaVersion overloads use those checks to create the table or add missing columns.
' Actualizar_Version runs that check, then inserts or updates the row for program 17 inside the
' shared g_Tran transaction. esNuevaVersion compares the date in the local version.txt with the
' one in the folder named by ruta_ftp, and the FTP routines read or list remote files and print
' them to the console.
Imports System.Net.FtpWebRequest
Imports System.Net.WebRequest
Imports System.IO
Imports System.Net
Module Version
    ''' <summary>
    ''' Returns True only when the catalog query yields at least one row whose tabla value is not
    ''' empty. An empty name, no match or any error gives False. Both dialects compare the
    ''' lowercased name, and single quotes are doubled so the value stays inside the SQL literal.
    ''' </summary>
    Private Function f_blnTablaExiste(ByVal NombreTabla As String, ByVal Conexion As String) As Boolean
        On Error GoTo ErrProcedimiento
        Dim strSQL As String = ""
        Dim tblDatos As DataTable = Nothing
        f_blnTablaExiste = False
        If NombreTabla.Trim = "" Then Exit Function
        ' The SQL Server branch uses LIKE, so % or _ in the name act as wildcards there. The
        ' Firebird branch uses equality on LOWER(RDB$RELATION_NAME).
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strSQL = "SELECT table_name as tabla" & _
                        "	FROM 	INFORMATION_SCHEMA.TABLES" & _
                        "	WHERE table_name LIKE '" & NombreTabla.ToLower.Replace("'", "''") & "' "
            Case "FIREBIRDSQL"
                strSQL = "SELECT RDB$RELATION_NAME as tabla FROM RDB$RELATIONS WHERE LOWER (RDB$RELATION_NAME)='" & NombreTabla.ToLower.Replace("'", "''") & "' "
        End Select

        tblDatos = f_dtDataTable(strSQL, Conexion)
        If tblDatos.Rows.Count = 0 Then Exit Function
        If f_strNulo(tblDatos.Rows(0).Item("tabla")) = "" Then Exit Function
        f_blnTablaExiste = True
        Exit Function
' Errors are passed to f_blnError and then treated as if the table were not found.
ErrProcedimiento:
        Call f_blnError("")
        f_blnTablaExiste = False
        Exit Function
    End Function

    ''' <summary>
    ''' Follows the same pattern as f_blnTablaExiste, but the column must match NombreCampo and also
    ''' belong to NombreTabla. An empty column name, no row, an empty campo value or an error all
    ''' give False.
    ''' </summary>
    Private Function f_blnCampoExiste(ByVal NombreCampo As String, ByVal NombreTabla As String, ByVal Conexion As String) As Boolean
        On Error GoTo ErrProcedimiento
        Dim strSQL As String = ""
        Dim tblDatos As DataTable = Nothing
        f_blnCampoExiste = False
        If NombreCampo.Trim = "" Then Exit Function
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strSQL = "SELECT column_name as campo" &
                    " FROM INFORMATION_SCHEMA.COLUMNS" &
                    " WHERE COLUMN_NAME LIKE '" & NombreCampo.ToLower.Replace("'", "''") & "'" &
                    " AND table_name='" & NombreTabla.ToLower.Replace("'", "''") & "'"
            Case "FIREBIRDSQL"
                strSQL = "SELECT RDB$FIELD_NAME as campo" &
                    " FROM RDB$RELATION_FIELDS " &
                    " WHERE  lower(RDB$FIELD_NAME)='" & NombreCampo.ToLower.Replace("'", "''") & "'" &
                    " AND lower(RDB$RELATION_NAME)='" & NombreTabla.ToLower.Replace("'", "''") & "'"
        End Select

        tblDatos = f_dtDataTable(strSQL, Conexion)
        If tblDatos.Rows.Count = 0 Then Exit Function
        If f_strNulo(tblDatos.Rows(0).Item("campo")) = "" Then Exit Function
        f_blnCampoExiste = True
        Exit Function
ErrProcedimiento:
        Call f_blnError("")
        f_blnCampoExiste = False
        Exit Function
    End Function

    ''' <summary>
    ''' SQL Server overload. It opens its own connection from CadenaConexion; Conexion is not read
    ''' and only selects this overload by its type. It creates the version table with every column
    ''' when the table is absent; otherwise it adds each optional column that is missing.
    ''' ObjetoMensaje is late-bound, so any object with a writable Text property can show progress.
    ''' </summary>
    Private Sub VerificarTablaVersion(ByVal Conexion As SqlClient.SqlConnection, ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo ErrValidar
        Dim cn As New SqlClient.SqlConnection(CadenaConexion)
        Dim cms As SqlClient.SqlCommand = cn.CreateCommand()
        Dim blnTablaEmpleado As Boolean = False
        cn.Open()
        Dim strSQL As String = ""
        ' DoEvents lets the form repaint the status text before each blocking command runs.
        Application.DoEvents()
        ' The existence checks run through f_dtDataTable with the connection string, while the DDL
        ' runs on cn.
        If f_blnTablaExiste("version", CadenaConexion) = False Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva tabla..."
            Application.DoEvents()
            strSQL = "CREATE TABLE [version] ( " & _
                           "[ide_programa] int NOT NULL, " & _
                           "[nom_programa] varchar(200) NOT NULL, " & _
                           "[ver_instalada] varchar(7) NOT NULL, " & _
                           "[ruta] varchar(500) NULL, " & _
                           "[nom_exe] varchar(50) NULL, " & _
                           "[ruta_ftp] varchar(500) NULL, " & _
                           "[usuario_ftp] varchar(50) NULL, " & _
                           "[password_ftp] varchar(50) NULL, " & _
                           "[descargando] varchar(1) NULL, " & _
                           "CONSTRAINT [PK_version] PRIMARY KEY CLUSTERED ([ide_programa])" & _
                           ") ON [PRIMARY] "
            cms.CommandText = strSQL : cms.ExecuteNonQuery()
        Else
            ' Set only when the table already existed. A freshly created table has every column,
            ' so the per-column checks below are skipped.
            blnTablaEmpleado = True
        End If
        If blnTablaEmpleado = True Then
            ' Each block adds its column only when the catalog reports it absent, so running this
            ' again on an up-to-date table changes nothing.
            If f_blnCampoExiste("ruta", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD ruta varchar(500) NULL "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If
            If f_blnCampoExiste("nom_exe", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD nom_exe varchar(50) NULL "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If

            If f_blnCampoExiste("ruta_ftp", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD ruta_ftp varchar(500) NULL "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If

            If f_blnCampoExiste("usuario_ftp", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD usuario_ftp varchar(50) NULL "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If

            If f_blnCampoExiste("password_ftp", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD password_ftp varchar(50) NULL "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If

            If f_blnCampoExiste("descargando", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD descargando varchar(1) NULL "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If

        End If
        ' On the normal path the status text is cleared; the handler below leaves an error message
        ' instead.
        cms.Dispose()
        cn.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
' On any failure the remaining steps are skipped. The command and connection are released, the
' message shows the error, and f_blnError handles reporting.
ErrValidar:
        If cms IsNot Nothing Then cms.Dispose()
        If cn IsNot Nothing Then cn.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        Call f_blnError("")
    End Sub

    ''' <summary>
    ''' Firebird overload of the same check, chosen when the argument is an FbConnection. Text
    ''' columns use UNICODE_CI_AI collation, and the primary key is added by a separate ALTER TABLE
    ''' once the table exists.
    ''' </summary>
    Private Sub VerificarTablaVersion(ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo ErrValidar
        Dim cn As New FirebirdSql.Data.FirebirdClient.FbConnection(CadenaConexion)
        Dim cms As FirebirdSql.Data.FirebirdClient.FbCommand = cn.CreateCommand()
        Dim blnTablaEmpleado As Boolean = False
        cn.Open()
        Dim strSQL As String = ""
        Application.DoEvents()
        If f_blnTablaExiste("version", CadenaConexion) = False Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva tabla..."
            Application.DoEvents()
            strSQL = "CREATE TABLE VERSION ( " &
                            "IDE_PROGRAMA INTEGER NOT NULL, " &
                            "NOM_PROGRAMA VARCHAR(200) NOT NULL COLLATE UNICODE_CI_AI, " &
                            "VER_INSTALADA VARCHAR(7) NOT NULL, " &
                            "RUTA VARCHAR(500) COLLATE UNICODE_CI_AI, " &
                            "NOM_EXE VARCHAR(50) COLLATE UNICODE_CI_AI, " &
                            "RUTA_FTP VARCHAR(500) COLLATE UNICODE_CI_AI, " &
                            "USUARIO_FTP VARCHAR(50) COLLATE UNICODE_CI_AI, " &
                            "PASSWORD_FTP VARCHAR(50) COLLATE UNICODE_CI_AI, " &
                            "DESCARGANDO VARCHAR(1) COLLATE UNICODE_CI_AI);"
            cms.CommandText = strSQL : cms.ExecuteNonQuery()

            strSQL = "ALTER TABLE VERSION ADD PRIMARY KEY (IDE_PROGRAMA); "
            cms.CommandText = strSQL : cms.ExecuteNonQuery()
        Else
            blnTablaEmpleado = True
        End If
        If blnTablaEmpleado = True Then
            ' Firebird stores unquoted names in uppercase, but f_blnCampoExiste lowercases both
            ' sides. The mixed case of the names passed here therefore does not affect the result.
            If f_blnCampoExiste("ruta", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD ruta varchar(500) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If
            If f_blnCampoExiste("NOM_EXE", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD NOM_EXE varchar(50) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If

            If f_blnCampoExiste("RUTA_FTP", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD RUTA_FTP varchar(500) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If

            If f_blnCampoExiste("USUARIO_FTP", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD USUARIO_FTP varchar(500) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If

            If f_blnCampoExiste("PASSWORD_FTP", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD PASSWORD_FTP varchar(500) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If

            If f_blnCampoExiste("DESCARGANDO", "version", CadenaConexion) = False Then
                If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nueva campo..."
                Application.DoEvents()
                strSQL = "ALTER TABLE version ADD DESCARGANDO varchar(500) COLLATE UNICODE_CI_AI; "
                cms.CommandText = strSQL : cms.ExecuteNonQuery()
            End If

        End If
        cms.Dispose()
        cn.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
ErrValidar:
        If cms IsNot Nothing Then cms.Dispose()
        If cn IsNot Nothing Then cn.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        Call f_blnError("")
    End Sub

    ''' <summary>
    ''' Records the running build in the version row for program 17. A non-empty Conexion overrides
    ''' g_strConexion. The table check passes the module-level cn, whose declared type picks the SQL
    ''' Server or Firebird overload.
    ''' </summary>
    Friend Sub Actualizar_Version(Optional ByVal Conexion As String = "")
        Dim intFilas As Integer
        Dim strCon As String = ""
        Dim strSentencia As String = ""
        Dim SQLC As New SQLComando
        Dim strNumVersion As String = ""
        If Not String.IsNullOrEmpty(Conexion) Then
            strCon = Conexion
        Else
            strCon = g_strConexion
        End If
        VerificarTablaVersion(cn, strCon)

        ' Takes the executable's file name and lowercases it; for example, a location ending in
        ' \Nomina.exe gives nomina.exe. The earlier ToUpper has no effect on the result because of
        ' the final ToLower.
        strSentencia = IO.Path.GetFileName(System.Diagnostics.FileVersionInfo.GetVersionInfo([Reflection].Assembly.GetExecutingAssembly.Location.ToUpper).FileName).ToLower

        ' Uses Major.Minor.Build without Revision. Version 2.5.103 gives "2.5.103", seven
        ' characters, which is the declared size of ver_instalada.
        strNumVersion = My.Application.Info.Version.Major & "." &
                        My.Application.Info.Version.Minor & "." &
                        My.Application.Info.Version.Build
        ' The handler is armed only after the table check, which has its own error handling.
        On Error GoTo errInsert
        ' Counts the existing rows for program 17. The primary key on ide_programa keeps this at 0
        ' or 1, which selects Insert or Update below.
        intFilas = f_dtDataTable("SELECT * FROM version WHERE ide_programa ='" & 17 & "'", strCon).Rows.Count
        With SQLC
            .RemoveAll()
            .Tabla = "version"
            Select Case intFilas
                Case 0 : .TipoComando = SQLComando._TipoComando.Insert
                Case 1 : .TipoComando = SQLComando._TipoComando.Update
            End Select
            ' The key and name are sent only on insert; an update leaves them as stored.
            If intFilas = 0 Then
                .Add("ide_programa", "17", True)
                .Add("nom_programa", "Nómina", True)
            End If
            ' VerificarTablaVersion never creates fec_ultima_actualizacion, so this column is
            ' written only when the database already has it. The value comes from the server clock
            ' via f_dtmFechaServidor, which also refreshes g_dtmFechaServidor.
            If f_blnCampoExiste("fec_ultima_actualizacion", "version", strCon) = True Then
                g_dtmFechaServidor = f_dtmFechaServidor(strCon)
                .Add("fec_ultima_actualizacion", f_strFormatoFecha(g_dtmFechaServidor.ToString, False), True)
            End If
            .Add("nom_exe", strSentencia, True)
            .Add("ver_instalada", strNumVersion, True)
            ' Limits the update to program 17's row; inserts get no WHERE clause.
            If intFilas <> 0 Then .WhereUpdate = "ide_programa ='" & 17 & "'"
            ' Executes on cn inside the shared g_Tran, and the commit below makes the change
            ' durable.
            f_intSQL(.SQL, cn, g_Tran)
        End With
        g_Tran.Commit()
' Execution also reaches this label on success, right after the commit. DeshacerTransaccion
' therefore runs only when f_blnError reports an error.
errInsert:
        If f_blnError("") Then Call DeshacerTransaccion(g_Tran)
    End Sub
    ''' <summary>
    ''' Wraps Directory.Exists and turns any exception into False.
    ''' </summary>
    Friend Function f_blnComprobarDirectorio(ByVal strRutaConNombreDirectorio As String) As Boolean
        Try
            If IO.Directory.Exists(strRutaConNombreDirectorio) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Creates version.txt in the application folder only when it is missing. It writes the
    ''' executable's last-write time as yyyy-MM-dd HH:mm:ss, and an existing file is never
    ''' rewritten.
    ''' </summary>
    Friend Sub VerificarArchivoVersion()
        Dim strFecha As String
        If System.IO.File.Exists(My.Application.Info.DirectoryPath + "\version.txt") Then
        Else
            Dim FI As IO.StreamWriter
            FI = IO.File.CreateText(My.Application.Info.DirectoryPath + "\version.txt")
            ' The Date is turned into text by implicit conversion, then parsed back with CDate and
            ' reformatted so the file uses the fixed pattern.
            strFecha = My.Computer.FileSystem.GetFileInfo(System.Windows.Forms.Application.ExecutablePath).LastWriteTime
            strFecha = Format(CDate(strFecha), "yyyy-MM-dd HH:mm:ss")
            FI.WriteLine(strFecha)
            FI.Flush()
            FI.Close()
        End If

    End Sub
    ''' <summary>
    ''' Deleting the stamp makes the next VerificarArchivoVersion call write a new one from the
    ''' current executable's timestamp.
    ''' </summary>
    Friend Sub eliminarArchivoVersion()
        If System.IO.File.Exists(My.Application.Info.DirectoryPath + "\version.txt") Then
            IO.File.Delete(My.Application.Info.DirectoryPath + "\version.txt")
        End If
    End Sub
    ''' <summary>
    ''' Reads the first line of Ruta\Archivo as a date. A missing file or an empty first line gives
    ''' 1900-01-01, which compares earlier than any later stamp. No return type is declared, so the
    ''' result is an Object and callers wrap it in CDate.
    ''' </summary>
    Friend Function f_dtmFechaArchivoVersion(ByVal Ruta As String, ByVal Archivo As String)
        Dim dtmFechaVersionLocal As Date = New Date(1900, 1, 1)
        Dim strRutaVersion As String = Ruta + "\" + Archivo
        If System.IO.File.Exists(strRutaVersion) = False Then Return dtmFechaVersionLocal
        Dim VR As IO.FileStream : Dim SR As IO.StreamReader
        VR = New IO.FileStream(strRutaVersion, IO.FileMode.Open, IO.FileAccess.Read)
        SR = New IO.StreamReader(VR)
        Dim sLine As String = ""
        sLine = SR.ReadLine
        SR.Close() : VR.Close()
        If sLine <> "" Then
            ' The line is parsed with CDate, then reformatted to yyyy-MM-dd HH:mm:ss so fixed
            ' positions can be cut. The year is characters 1–4, month 6–7, day 9–10, hour 12–13,
            ' minute 15–16 and second 18–19.
            sLine = Format(CDate(sLine), "yyyy-MM-dd HH:mm:ss")
            dtmFechaVersionLocal = New Date(CInt(Mid(sLine, 1, 4)), CInt(Mid(sLine, 6, 2)), CInt(Mid(sLine, 9, 2)), CInt(Mid(sLine, 12, 2)), CInt(Mid(sLine, 15, 2)), CInt(Mid(sLine, 18, 2)))
        End If
        Return dtmFechaVersionLocal
    End Function

    ''' <summary>
    ''' FTP counterpart of f_dtmFechaArchivoVersion. It downloads Ruta + Archivo with the given
    ''' credentials and parses the whole body as one date, not just its first line. Ruta and Archivo
    ''' are joined without a separator, so Ruta must end with a slash. An empty body gives
    ''' 1900-01-01, and network or parse errors reach the caller.
    ''' </summary>
    Friend Function f_dtmFechaArchivoVersion1(ByVal Ruta As String, ByVal Archivo As String, ByVal user As String, ByVal pass As String)
        Dim linea As String
        Dim dtmFechaVersionLocal As Date = New Date(1900, 1, 1)
        Dim request As System.Net.FtpWebRequest = System.Net.FtpWebRequest.Create(Ruta + Archivo)
        Dim credentials As New System.Net.NetworkCredential(user, pass)
        request.Credentials = credentials
        request.Method = System.Net.WebRequestMethods.Ftp.ListDirectoryDetails
        ' This second assignment replaces the first, so the request is a file download.
        request.Method = System.Net.WebRequestMethods.Ftp.DownloadFile

        Dim response As System.Net.FtpWebResponse = request.GetResponse
        Dim responseStream As System.IO.Stream = response.GetResponseStream
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(responseStream)
        Dim result As String = sr.ReadToEnd
        sr.Close() : response.Close()
        ' The downloaded text is echoed to the console before it is parsed.
        Console.WriteLine(result)
        linea = result
        If linea <> "" Then
            linea = Format(CDate(linea), "yyyy-MM-dd HH:mm:ss")
            dtmFechaVersionLocal = New Date(CInt(Mid(linea, 1, 4)), CInt(Mid(linea, 6, 2)), CInt(Mid(linea, 9, 2)), CInt(Mid(linea, 12, 2)), CInt(Mid(linea, 15, 2)), CInt(Mid(linea, 18, 2)))
        End If
        Return dtmFechaVersionLocal
    End Function
    ''' <summary>
    ''' Returns True only when the version.txt in the folder stored in ruta_ftp for program 17
    ''' carries a later date than the local stamp. Every early exit returns the default False.
    ''' </summary>
    Friend Function esNuevaVersion(Optional ByVal Conexion As String = "") As Boolean
        Dim strCon As String = ""
        Dim strRutaFTP As String = ""
        Dim strDescargando As String = ""
        Dim blnNuevaVersionLocal As Boolean = False
        ' Ensures a local stamp exists first, so a first run compares against the executable's own
        ' timestamp rather than 1900-01-01.
        Call VerificarArchivoVersion()
        Dim dtmFechaVersionLocal As Date = CDate(Version.f_dtmFechaArchivoVersion(My.Application.Info.DirectoryPath, "version.txt"))
        If Not String.IsNullOrEmpty(Conexion) Then
            strCon = Conexion
        Else
            strCon = g_strConexion
        End If
        Dim strRutaVersionLocal As String = Application.ExecutablePath
        strDescargando = SqlS.f_strCampo("version", "descargando", "ide_programa=" & 17, strCon)
        ' The check continues only when descargando holds a value other than S. An empty value and
        ' S both end it with False.
        If String.IsNullOrEmpty(strDescargando) OrElse strDescargando.ToUpper = "S" Then Exit Function
        strRutaFTP = SqlS.f_strCampo("version", "ruta_ftp", "ide_programa=" & 17, strCon)
        If String.IsNullOrEmpty(strRutaFTP) Then Exit Function
        ' ruta_ftp is tested as a file-system folder, not an FTP address. A folder that does not
        ' exist or cannot be checked gives False.
        If Not System.IO.Directory.Exists(strRutaFTP) Then Exit Function
        If f_blnComprobarDirectorio(strRutaFTP) = False Then
            Exit Function
        End If
        ' A missing or empty remote stamp reads as 1900-01-01, which is not later than the local
        ' date. Only a strictly later date counts as new, so equal dates give False.
        If Date.Compare(CDate(Version.f_dtmFechaArchivoVersion(strRutaFTP, "version.txt")), dtmFechaVersionLocal) > 0 Then
            blnNuevaVersionLocal = True
        Else
            blnNuevaVersionLocal = False
        End If
        Return blnNuevaVersionLocal
    End Function
    ''' <summary>
    ''' Sends an FTP directory-details request for dir with the given credentials and writes the raw
    ''' listing to the console. Nothing is returned.
    ''' </summary>
    Public Sub listarFTP(ByVal dir As String, ByVal user As String, ByVal pass As String)
        Dim request As System.Net.FtpWebRequest = System.Net.FtpWebRequest.Create(dir)
        Dim credentials As New System.Net.NetworkCredential(user, pass)
        request.Credentials = credentials
        request.Method = System.Net.WebRequestMethods.Ftp.ListDirectoryDetails
        ' Both assignments set the same listing method.
        request.Method = System.Net.WebRequestMethods.Ftp.ListDirectoryDetails
        Dim response As System.Net.FtpWebResponse = request.GetResponse
        Dim responseStream As System.IO.Stream = response.GetResponseStream
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(responseStream)
        Dim result As String = sr.ReadToEnd
        Console.WriteLine(result)
        sr.Close()
    End Sub
End Module
