' Signs a user into one of several databases listed in a local embedded Firebird catalog. On load
' the form starts the local SQL Server instance, picks the Firebird client folder by OS
' architecture and fills the entity combo from that catalog. Choosing an entity pings its server,
' builds the global connection string for the configured server type, opens the shared connection
' and fills the working-year combo. Accept then runs checks in a fixed order: input, active flag,
' administrator flag for Seguridad, then password and person assignment. After these pass it
' stores the user in globals and shows the main menu. The m_ fields, globals such as g_strConexion
' and g_strFb, and the shared connections cn and cnFb carry state between these handlers.
Imports System.Data
Imports System.IO
Imports SySObjects
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient

Class frmInicioSesion2
    ''' <summary>
    ''' Server value taken from the selected item's ItemData1. It is resolved through
    ''' Red.f_strNombreServidor and used as Data Source, Host or Server in the connection strings.
    ''' </summary>
    Dim m_strServidor As String
    Dim m_strWindows As String
    ''' <summary>
    ''' Folder holding fbembed.dll, set by ConfigINI. It stays Nothing when the architecture is
    ''' neither x86 nor x64, and the client library path then reduces to just the file name.
    ''' </summary>
    Dim m_strRutaFb As String
    ''' <summary>
    ''' True after a failed ping or a missing versionsql.txt. While it is True, f_blnDatosCorrectos
    ''' and txtUsuario_Leave stop early. Each new selection and each catalog reload resets it to
    ''' False.
    ''' </summary>
    Dim m_blnNoConexion As Boolean
    ''' <summary>
    ''' Database name from the selected item's ItemData. An empty value makes validation ask the
    ''' user to fix it in the options dialog.
    ''' </summary>
    Dim m_strBaseDatos As String = ""
    ''' <summary>
    ''' Text revealed one character per timer tick by tmrAnimarTexto_Tick.
    ''' </summary>
    Dim m_strMesnsaje As String = "Ingrese el usuario y contraseña para iniciar sesión"
    ''' <summary>
    ''' True until the Shown event. While it is True, cboBaseDatos_SelectedIndexChanged builds
    ''' g_strConexion but returns before opening cn, so no database is opened during Load.
    ''' </summary>
    Dim m_blnPrimeraVez As Boolean = True
    ''' <summary>
    ''' Connect Timeout in seconds. It is used only in the localhost SQL Server connection string.
    ''' </summary>
    Dim m_strTimpoSegundosConexion As Integer = 60
    Dim m_blnEsSeguridad As Boolean = (PROGRAMA = 16) ' only Seguridad (program 16) admits administrators alone; 011 links this login
    Public Sub New()
        ' This call is required by the designer. 
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call. 
        lblTitulo.Text = VersionPrograma("D").ToUpper
        lblNombreModulo.Text = VersionPrograma("N").ToUpper
        lblVersion.Text = "Versión: " & VersionPrograma("V") & " - " & TipoAdministradorBaseDatos()
        ' Resume Next keeps a missing or failing ErrorImage from aborting construction of the
        ' form.
        On Error Resume Next
        picUsuario.Image = picUsuario.ErrorImage
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds the tooltip text for picLogin from the machine name, Red.g_strNombreServidor and the
    ''' global g_strBaseDatos, which only the selection handler sets. Example: machine PC1, server
    ''' SRV and database CONTA give "PC1 &gt;&gt; SRV (CONTA)". If the machine is the server, the
    ''' result is "Conexión Local - pc1 (CONTA)". With no database the parentheses become two
    ''' trailing spaces.
    ''' </summary>
    Friend Function ConexionA() As String
        Dim cadena As String = ""
        Dim strLocal As String
        If Red.g_strNombreServidor.Length = 0 Then
            cadena = System.Windows.Forms.SystemInformation.ComputerName.ToUpper & ": Conexión no establecida..."
        Else
            ' Both sides are upper-cased, so the local-machine test ignores case.
            If System.Windows.Forms.SystemInformation.ComputerName.ToUpper = Red.g_strNombreServidor.ToUpper Then
                strLocal = "Conexión Local - " & System.Windows.Forms.SystemInformation.ComputerName.ToLower
            Else
                strLocal = System.Windows.Forms.SystemInformation.ComputerName.ToUpper & " >> " & Red.g_strNombreServidor.ToUpper
            End If
            cadena = strLocal & If(g_strBaseDatos.Length <> 0, " (", " ") &
                g_strBaseDatos & If(g_strBaseDatos.Length <> 0, ")", " ")
        End If
        Return cadena
    End Function

    ''' <summary>
    ''' ConfigINI must run first, because InformacionBaseDatos puts m_strRutaFb into the embedded
    ''' client library path.
    ''' </summary>
    Private Sub CargaInicial()
        ConfigINI()
        InformacionBaseDatos()
    End Sub
    Private Sub ConfigINI()
        If f_strArquitecturaOS() = "x86" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x86"
            lblWindows.Text = "Windows x86"
        ElseIf f_strArquitecturaOS() = "x64" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x64"
            lblWindows.Text = "Windows x64"
        End If
    End Sub
    ''' <summary>
    ''' Reloads the entity list from the embedded catalog. When EsPropiedadConexion is True, for
    ''' example after the options dialog returns OK, it also selects the first entity.
    ''' </summary>
    Private Sub InformacionBaseDatos(Optional ByVal EsPropiedadConexion As Boolean = False)
        ' The close and clear run under Resume Next, so the first call, when cnFb is not yet open,
        ' does not fail.
        On Error Resume Next
        cnFb.Close()
        cboBaseDatos.Items.Clear()
        cboBaseDatos.SelectedIndex = -1
        On Error GoTo 0
        ' Embedded Firebird string for the local catalog file, with pooling off and the client DLL
        ' taken from the folder chosen by ConfigINI.
        g_strFb = "pooling=False;initial catalog=" & My.Application.Info.DirectoryPath & "\..\firebird\gerencie.gdb;" &
            "character set=UNICODE_FSS;connection lifetime=30;server type=Embedded;" &
            "user id=SYSDBA;password=MASTERKEY;client library=" & m_strRutaFb & "\fbembed.dll"
        cnFb.ConnectionString = g_strFb : cnFb.Open()
        ' Fills the combo with descripcion as display text. Later code reads ItemData as the
        ' database name and ItemData1 as the server.
        Fb.LlenarObjeto("servidor_db", "descripcion", "base_datos,  servidor",
                       "", "", cboBaseDatos, g_strFb, -1)
        If cboBaseDatos.Items.Count > 0 Then
            ' Setting the index here raises SelectedIndexChanged, which rebuilds and, after Shown,
            ' opens the connection for the new first item.
            If EsPropiedadConexion Then cboBaseDatos.SelectedIndex = 0
            ' The fields are refreshed only when something ended up selected; otherwise they keep
            ' their previous values.
            If cboBaseDatos.Items.Count <> 0 And cboBaseDatos.SelectedIndex <> -1 Then
                m_strBaseDatos = cboBaseDatos.ItemData
                m_strServidor = cboBaseDatos.ItemData1
            End If
        End If
        ' Title read without a filter. The selection handler later replaces it with the
        ' description filtered by server.
        lblMensajeTitulo.Text = Fb.f_strCampo("servidor_db", "descripcion", g_strFb).ToUpper
        Red.g_strNombreServidor = Red.f_strNombreServidor(m_strServidor)
        m_blnNoConexion = False
        tTip.SetToolTip(Me.picLogin, ConexionA)
    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, showing a message and focusing the
    ''' control to fix. It returns True only when every check passes and the lower-cased user name
    ''' exists in seg_usuario. Single quotes in the name are doubled before it goes into the filter.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboBaseDatos.SelectedIndex = -1 Then
            System.Windows.Forms.MessageBox.Show("Debe seleccionar la entidad.", g_strApp, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            cboBaseDatos.Focus()
        ElseIf txtUsuario.TextLength = 0 Then
            System.Windows.Forms.MessageBox.Show("Debe ingresar el nombre del usuario.", g_strApp, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            txtUsuario.Focus()
        ElseIf txtContraseña.TextLength = 0 Then
            System.Windows.Forms.MessageBox.Show("Debe ingresar la contraseña del usuario.", g_strApp, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            txtContraseña.Focus()
        ElseIf m_blnNoConexion Then
            System.Windows.Forms.MessageBox.Show("No se ha encontrado el host o servidor. " &
                "Para corregir el nombre o la dirección IP del equipo remoto haga clic en el botón Opciones...", g_strApp, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            btnOpcionesRed.Focus()
        ElseIf m_strBaseDatos.Length = 0 Then
            System.Windows.Forms.MessageBox.Show("No se ha encontrado el nombre de la base de datos. " &
                                                 "Para corregir el nombre de la base de datos haga clic en el botón OPCIONES...", g_strApp, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            btnOpcionesRed.Focus()
        Else
            ' Matching uses the lower-cased text, so a stored name with upper-case letters is
            ' reported as not registered.
            If Not SqlS.f_blnEncontrado("seg_usuario", "nom_usuario ='" & txtUsuario.Text.ToLower.Replace("'", "''") & "'", "nom_usuario", g_strConexion) Then
                System.Windows.Forms.MessageBox.Show("El usuario no se encuentra registrado.", g_strApp, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                txtUsuario.Focus()
            Else
                Return True
            End If
        End If
        Return False
    End Function


    ''' <summary>
    ''' Looks up a column of a table or view in INFORMATION_SCHEMA whatever g_strTipoServidor holds.
    ''' It returns False for blank names, for no matching row, and after an error handled by
    ''' f_blnError.
    ''' </summary>
    Friend Function f_blnCampoExisteVistaSQL(ByVal NombreVista As String, ByVal NombreCampo As String,
        ByVal Conexion As String) As Boolean
        Dim blnRsp As Boolean : On Error GoTo HayError
        Dim dtm1 As DataTable : dtm1 = Nothing
        blnRsp = False
        If NombreVista.Trim = "" Then Exit Function
        If NombreCampo.Trim = "" Then Exit Function
        dtm1 = SqlS.f_dtDataTable("SELECT column_name as campo FROM " &
          "INFORMATION_SCHEMA.columns WHERE table_name='" &
          NombreVista & "' AND  column_name='" & NombreCampo & "' ",
          Conexion)
        If dtm1.Rows.Count = 0 Then Exit Function
        If f_strNulo(dtm1.Rows(0)("campo")) = "" Then Exit Function
        Return True
HayError:
        f_blnError()
    End Function
    ''' <summary>
    ''' Checks a table name against the catalog of the configured server type. The result is False
    ''' for a blank name, for no row, or after an error; the error reaches f_blnError and the
    ''' default return stays False.
    ''' </summary>
    Friend Function f_blnTablaExiste(ByVal NombreTabla As String, Conexion As String) As Boolean
        Dim strSql As String, dtm1 As DataTable, blnRsp As Boolean
        On Error GoTo EE
        strSql = "" : dtm1 = Nothing : blnRsp = False
        If NombreTabla.Trim = "" Then Exit Function
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                ' The vbTab characters only separate the SQL keywords and act as whitespace.
                strSql = "SELECT table_name as tabla" & vbTab & "FROM " & vbTab & "INFORMATION_SCHEMA.TABLES" & vbTab & "WHERE table_name " &
                         "LIKE '" & NombreTabla.ToLower & "' "
            Case "POSTGRESQL"

            Case "FIREBIRDSQL"
                ' LOWER on both sides makes the Firebird comparison case-insensitive, since system
                ' names are stored upper-case.
                strSql = "SELECT RDB$RELATION_NAME as tabla FROM RDB$RELATIONS " &
                    "WHERE LOWER (RDB$RELATION_NAME)='" & NombreTabla.ToLower & "' "
        End Select
        dtm1 = SqlS.f_dtDataTable(strSql, Conexion)
        If dtm1.Rows.Count = 0 Then Exit Function
        If f_strNulo(dtm1.Rows(0)("tabla")) = "" Then Exit Function
        Return True
EE:
        f_blnError()
    End Function
    ''' <summary>
    ''' Same pattern as f_blnTablaExiste, keyed by column and table, with both names lower-cased.
    ''' CrearCampoUsuarioActivo uses it to decide which schema changes are still pending.
    ''' </summary>
    Private Function f_blnCampoExiste(ByVal NombreCampo As String,
                                     ByVal NombreTabla As String, Conexion As String) As Boolean
        Dim strSql As String, dtm1 As DataTable, blnRsp As Boolean
        On Error GoTo EE
        strSql = "" : dtm1 = Nothing : blnRsp = False
        If NombreCampo.Trim = "" Then Exit Function

        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strSql = "SELECT column_name as campo FROM INFORMATION_SCHEMA.COLUMNS " &
                    "WHERE COLUMN_NAME LIKE '" & NombreCampo.ToLower & "' AND table_name='" & NombreTabla.ToLower & "'"
            Case "POSTGRESQL"

            Case "FIREBIRDSQL"
                strSql = "SELECT RDB$FIELD_NAME as campo FROM RDB$RELATION_FIELDS " &
                    " WHERE  lower(RDB$FIELD_NAME)='" & NombreCampo.ToLower & "' " &
                    "AND lower(RDB$RELATION_NAME)='" & NombreTabla.ToLower & "'"
        End Select

        dtm1 = SqlS.f_dtDataTable(strSql, Conexion)
        If dtm1.Rows.Count = 0 Then Exit Function
        If f_strNulo(dtm1.Rows(0)("campo")) = "" Then Exit Function
        Return True
EE:
        f_blnError()
    End Function
    ''' <summary>
    ''' Checks a view name. On Firebird, RDB$VIEW_RELATIONS can hold several rows per view, and a
    ''' non-empty first row is enough.
    ''' </summary>
    Friend Function f_blnVistaExiste(ByVal NombreVista As String, Conexion As String) As Boolean
        Dim strSql As String = "", dtm1 As DataTable = Nothing, blnRsp As Boolean = False
        On Error GoTo EE
        If NombreVista.Trim = "" Then Exit Function
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strSql = "SELECT table_name as vista FROM INFORMATION_SCHEMA.views " &
                   "WHERE table_name LIKE '" & NombreVista.ToLower & "' "
            Case "POSTGRESQL"

            Case "FIREBIRDSQL"
                strSql = "SELECT RDB$VIEW_NAME as vista FROM RDB$VIEW_RELATIONS " _
                        & " WHERE  lower(RDB$VIEW_NAME)='" & NombreVista.ToLower & "' "
        End Select


        dtm1 = SqlS.f_dtDataTable(strSql, Conexion)
        If dtm1.Rows.Count = 0 Then Exit Function
        If f_strNulo(dtm1.Rows(0)("vista")) = "" Then Exit Function
        Return True
EE:
        f_blnError()
    End Function
    ''' <summary>
    ''' Brings the security schema up to date on SQL Server through its own connection built from
    ''' CadenaConexion, so the Conexion argument is not read. Its existence checks go through
    ''' f_blnCampoExiste, so g_strTipoServidor must be "SQL SERVER" for them to query the right
    ''' catalog. ObjetoMensaje is late-bound and may be any object with a Text property; DoEvents
    ''' lets it repaint between steps.
    ''' </summary>
    Friend Sub CrearCampoUsuarioActivo(ByVal Conexion As SqlClient.SqlConnection,
            ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo EE
        Dim cnLoc As New SqlConnection(CadenaConexion)
        Dim cmm As SqlCommand = cnLoc.CreateCommand
        Dim strSql As String = ""
        Dim blnCorreDatos As Boolean = False
        cnLoc.Open()
        Application.DoEvents()
        ' The image columns are dropped only when present, so repeated calls do nothing here.
        If f_blnCampoExiste("imagen_programa", "SEG_PROGRAMA", CadenaConexion) Then
            strSql = "ALTER TABLE SEG_PROGRAMA DROP COLUMN imagen_programa; "
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()
        End If

        If f_blnCampoExiste("imagen_opcion", "SEG_OPCION", CadenaConexion) Then
            strSql = "ALTER TABLE SEG_OPCION DROP COLUMN imagen_opcion; "
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()
        End If

        ' The new column is added nullable, filled with 'S' for all existing users, and only then
        ' made NOT NULL. Adding it as NOT NULL straight away would fail on a table that already
        ' has rows.
        If Not f_blnCampoExiste("usuario_activo", "SEG_USUARIO", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
            Application.DoEvents()
            strSql = "ALTER TABLE SEG_USUARIO ADD usuario_activo varchar(1) NULL "
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()
            strSql = "UPDATE SEG_USUARIO SET usuario_activo='S'"
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()
            strSql = "ALTER TABLE SEG_USUARIO ALTER COLUMN usuario_activo varchar(1) NOT NULL "
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()
            blnCorreDatos = True
        End If
        Application.DoEvents()
        ' The view is rebuilt only in the same call that added usuario_activo, so the existing
        ' view gets the new column once. Later calls leave the view alone.
        If blnCorreDatos Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando vista..."
            Application.DoEvents()
            If f_blnVistaExiste("VIEW_SEG_USUARIO", CadenaConexion) Then
                strSql = "DROP VIEW VIEW_SEG_USUARIO"
                cmm.CommandText = strSql : cmm.ExecuteNonQuery()
            End If
            ' Joins each user to permissions, options and programs. Users without any permission
            ' row do not appear in the view.
            strSql = "CREATE VIEW VIEW_SEG_USUARIO AS SELECT SEG_USUARIO.Ide_Usuario, " &
                "SEG_USUARIO.Nom_Usuario, SEG_USUARIO.Nom_Completo, SEG_USUARIO.Con_Usuario, " &
                " SEG_PROGRAMA.Ide_Programa, SEG_PROGRAMA.Nom_Programa, SEG_OPCION.Ide_Opcion, " &
                "SEG_OPCION.Nom_Opcion, " &
                " SEG_USUARIO.Adm_Usuario, SEG_PERMISO.Per_Select, SEG_PERMISO.Per_Insert, SEG_PERMISO.Per_Update, " &
                " SEG_PERMISO.Per_Delete, SEG_USUARIO.usuario_activo" &
                " FROM SEG_USUARIO INNER JOIN SEG_PERMISO ON SEG_USUARIO.Ide_Usuario = SEG_PERMISO.Ide_Usuario" &
                " INNER JOIN SEG_OPCION ON SEG_PERMISO.Ide_Opcion = SEG_OPCION.Ide_Opcion" &
                " INNER JOIN SEG_PROGRAMA ON SEG_OPCION.Ide_Programa = SEG_PROGRAMA.Ide_Programa "
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()

        End If
        cmm.Dispose()
        cnLoc.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
EE:
        ' On error the command and connection are released, and the message object shows the
        ' failure before f_blnError runs.
        If cmm IsNot Nothing Then cmm.Dispose()
        If cnLoc IsNot Nothing Then cnLoc.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        f_blnError()
    End Sub
    ''' <summary>
    ''' Firebird version of the same upgrade. It uses Firebird's DROP syntax without COLUMN, and it
    ''' sets NOT NULL by writing RDB$NULL_FLAG in the system table after the column has been filled
    ''' with 'S'.
    ''' </summary>
    Friend Sub CrearCampoUsuarioActivo(ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection,
        ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo EE
        Dim cnLoc As New FirebirdSql.Data.FirebirdClient.FbConnection(CadenaConexion)
        Dim cmm As FirebirdSql.Data.FirebirdClient.FbCommand = cnLoc.CreateCommand
        Dim strSql As String = ""
        Dim blnCorreDatos As Boolean = False
        cnLoc.Open()
        Application.DoEvents()
        If f_blnCampoExiste("imagen_programa", "SEG_PROGRAMA", CadenaConexion) Then
            strSql = "ALTER TABLE SEG_PROGRAMA DROP imagen_programa; "
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()
        End If

        If f_blnCampoExiste("imagen_opcion", "SEG_OPCION", CadenaConexion) Then
            strSql = "ALTER TABLE SEG_OPCION DROP imagen_opcion; "
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()
        End If
        If Not f_blnCampoExiste("usuario_activo", "SEG_USUARIO", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
            Application.DoEvents()
            strSql = "ALTER TABLE SEG_USUARIO  ADD USUARIO_ACTIVO VARCHAR(1); "
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()
            strSql = "UPDATE SEG_USUARIO SET usuario_activo='S'"
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()
            ' Firebird system names are upper-case, so the literals USUARIO_ACTIVO and SEG_USUARIO
            ' must stay upper-case to match.
            strSql = "UPDATE RDB$RELATION_FIELDS SET RDB$NULL_FLAG = 1 " _
                         & "WHERE (RDB$FIELD_NAME = 'USUARIO_ACTIVO') AND (RDB$RELATION_NAME = 'SEG_USUARIO'); "
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()
            blnCorreDatos = True
        End If
        Application.DoEvents()
        If blnCorreDatos Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando vista..."
            Application.DoEvents()
            If f_blnVistaExiste("VIEW_SEG_USUARIO", CadenaConexion) Then
                strSql = "DROP VIEW VIEW_SEG_USUARIO;"
                cmm.CommandText = strSql : cmm.ExecuteNonQuery()
            End If
            'se adiciono campo clave de acceso (USUARIO_ACTIVO) a las sentencias
            strSql = "CREATE VIEW VIEW_SEG_USUARIO( IDE_USUARIO, NOM_USUARIO, NOM_COMPLETO, CON_USUARIO, " _
                & "IDE_PROGRAMA, NOM_PROGRAMA, IDE_OPCION, NOM_OPCION, ADM_USUARIO, " _
                & "PER_SELECT, PER_INSERT, PER_UPDATE, PER_DELETE, USUARIO_ACTIVO) AS " _
                & "SELECT  seg_usuario.ide_usuario, seg_usuario.nom_usuario, seg_usuario.nom_completo, " _
                & " seg_usuario.con_usuario, seg_programa.ide_programa, seg_programa.nom_programa, " _
                & " seg_opcion.ide_opcion, seg_opcion.nom_opcion, seg_usuario.adm_usuario, " _
                & " seg_permiso.per_select, seg_permiso.per_insert, seg_permiso.per_update, " _
                & " seg_permiso.per_delete, SEG_USUARIO.USUARIO_ACTIVO" _
                & " FROM seg_usuario INNER JOIN seg_permiso ON " _
                & " seg_usuario.ide_usuario = seg_permiso.ide_usuario INNER JOIN seg_opcion ON " _
                & " seg_permiso.ide_opcion = seg_opcion.ide_opcion INNER JOIN seg_programa ON " _
                & " seg_opcion.ide_programa = seg_programa.ide_programa; "
            cmm.CommandText = strSql : cmm.ExecuteNonQuery()
        End If
        cmm.Dispose()
        cnLoc.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
EE:
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        f_blnError()
    End Sub
    ''' <summary>
    ''' Runs the schema upgrade before checking, so usuario_activo exists even on an older database.
    ''' Which overload runs depends on the type of cn. After the first upgrade the checks find the
    ''' column and nothing is altered. Returns False only when no row has this name with
    ''' usuario_activo 'S'.
    ''' </summary>
    Private Function f_blnUsuarioActivo() As Boolean
        Dim blnRsp As Boolean = True
        CrearCampoUsuarioActivo(cn, g_strConexion)
        If SqlS.f_dtDataTable("SELECT * FROM seg_usuario WHERE nom_usuario ='" &
                txtUsuario.Text.ToLower.Replace("'", "''") & "' AND usuario_activo='S'", g_strConexion).Rows.Count = 0 Then
            System.Windows.Forms.MessageBox.Show("El usuario no se encuentra activo para ingresar al sistema.", g_strApp,
                                                 System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            blnRsp = False
        End If
        Return blnRsp
    End Function
    ''' <summary>
    ''' Called only when m_blnEsSeguridad is True. Returns False when the user exists but
    ''' adm_usuario is not 'S'.
    ''' </summary>
    Private Function f_blnUsuarioAdministrador() As Boolean
        Dim blnRsp As Boolean = True
        If SqlS.f_dtDataTable("SELECT * FROM seg_usuario WHERE nom_usuario ='" &
                txtUsuario.Text.ToLower.Replace("'", "''") & "' AND adm_usuario='S'", g_strConexion).Rows.Count = 0 Then
            System.Windows.Forms.MessageBox.Show("El usuario no es administrador.", g_strApp,
                                                 System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            blnRsp = False
        End If
        Return blnRsp
    End Function
    ''' <summary>
    ''' Matches the lower-cased name and the MD5 of the typed password against con_usuario. The
    ''' caller reaches this only after f_blnDatosCorrectos and the active check, so the name is
    ''' already known to exist.
    ''' </summary>
    Public Function f_blnConexionExitosa() As Boolean
        On Error GoTo EE
        Dim dtmTmp As DataTable = SqlS.f_dtDataTable("SELECT * FROM seg_usuario WHERE nom_usuario ='" &
                    txtUsuario.Text.ToLower.Replace("'", "''") & "' AND con_usuario ='" & MD5(txtContraseña.Text) & "' ", g_strConexion)
        ' No row here means the name exists but the password hash differs. The function exits with
        ' its default False.
        If dtmTmp.Rows.Count = 0 Then
            System.Windows.Forms.MessageBox.Show("La contraseña del usuario." & txtUsuario.Text.ToUpper &
                " es incorrecta.", g_strApp, System.Windows.Forms.MessageBoxButtons.OK,
                System.Windows.Forms.MessageBoxIcon.Stop)
            txtUsuario.Focus() : dtCerrar(dtmTmp) : Exit Function
        End If
        ' Every name except "sys" must be linked to a person in ges_usuario_tercero, but only when
        ' that table exists in the database.
        If txtUsuario.Text.ToLower <> "sys" AndAlso f_blnTablaExiste("ges_usuario_tercero", g_strConexion) Then
            If Not SqlS.f_blnEncontrado("ges_usuario_tercero",
                                        "ide_usuario ='" & dtmTmp.Rows(0)("ide_usuario") & "'",
                                        "cod_ter", g_strConexion) Then
                System.Windows.Forms.MessageBox.Show("El usuario que intenta ingresar al sistema aún no ha sido asignado a ninguna persona (tercero) activa.", g_strApp,
                                         System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                txtUsuario.Focus() : Exit Function
            End If
        End If
        ' The result becomes True before the globals are filled, so an error while reading the row
        ' still returns True. Control also falls through into EE on success, so f_blnError is
        ' reached then too.
        f_blnConexionExitosa = True
        'VariablesGlobales asignadas
        g_strNombreUsuario = dtmTmp.Rows(0)("nom_usuario")
        g_strNombreCompleto = dtmTmp.Rows(0)("nom_completo")
        g_intIdeUsuario = dtmTmp.Rows(0)("ide_usuario")
        dtCerrar(dtmTmp)
EE:
        f_blnError()
    End Function

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) _
        Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Starts the local SQL Server instance through cmd.exe without waiting for it. It then runs
    ''' Ejecutar, which fills txtbase. CargaInicial and a second InformacionBaseDatos follow, so the
    ''' catalog is read twice during Load.
    ''' </summary>
    Private Sub frm_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load
        On Error Resume Next
        btnAceptar.Image = My.Resources.aceptar
        btnCancelar.Image = My.Resources.cancelar
        On Error GoTo 0
        Dim procesoInicio As New Process()
        Dim infoProcesoInicio = New ProcessStartInfo("cmd.exe")
        infoProcesoInicio.Arguments = "/c ""sqllocaldb.exe start v11.0 -a -b -c | sqllocaldb.exe start v11.0"""
        procesoInicio.StartInfo = infoProcesoInicio
        procesoInicio.Start()

        Ejecutar()
        CargaInicial() : InformacionBaseDatos()
        txtUsuario.Focus()
    End Sub

    ''' <summary>
    ''' m_blnPrimeraVez is cleared before the index is set, so if this raises SelectedIndexChanged
    ''' the handler goes on to open cn and load the years. If index 0 is already selected, the event
    ''' does not fire.
    ''' </summary>
    Private Sub frmInicioSesion2_Shown(sender As Object, e As EventArgs) _
        Handles MyBase.Shown
        On Error Resume Next
        lblMensajeIniciarSesion.Text = "" : tmrAnimarTexto.Enabled = True
        tTip.SetToolTip(Me.picLogin, ConexionA)
        m_blnPrimeraVez = False
        If cboBaseDatos.Items.Count <> 0 Then cboBaseDatos.SelectedIndex = 0
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Each check shows its own message, and a failure ends the click with the form still open. Any
    ''' exception from the checks is shown instead of ending the program.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Try
            If Not f_blnDatosCorrectos() Then Exit Sub
            If Not f_blnUsuarioActivo() Then Exit Sub
            If m_blnEsSeguridad Then
                If Not f_blnUsuarioAdministrador() Then Exit Sub
            End If
            If f_blnConexionExitosa() Then
                tmrAnimarTexto.Enabled = False
                ' On success the form is hidden rather than closed, and the default instance of
                ' mdiMenu is shown.
                Me.DialogResult = DialogResult.OK
                Me.Hide()
                mdiMenu.Show()
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " &
                "" & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine &
                "Descripción: " & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub txtUsuario_TextChanged(sender As Object, e As EventArgs) Handles txtUsuario.TextChanged
        ' Accept is enabled only while a user name is typed; f_blnDatosCorrectos still checks the
        ' other fields.
        btnAceptar.Enabled = txtUsuario.TextLength > 0
    End Sub

    Private Sub lblSoftwareYsoluciones_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Process.Start("www.empresa.example")
    End Sub

    ''' <summary>
    ''' Rebuilds the session for the chosen entity. It copies the item's database and server into
    ''' the fields and globals, checks the server with a ping, builds g_strConexion for
    ''' g_strTipoServidor, and after Shown opens cn and fills the year combo. Clearing cboAño first
    ''' means a failed or early exit leaves no year to choose.
    ''' </summary>
    Private Sub cboBaseDatos_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles cboBaseDatos.SelectedIndexChanged
        cboAño.Items.Clear()
        If cboBaseDatos.Items.Count = 0 Then Exit Sub
        If cboBaseDatos.SelectedIndex <> -1 Then
            Try
                ' cn is closed first because its ConnectionString can only be changed while it is
                ' closed.
                If cn.State = ConnectionState.Open Then cn.Close()
                m_strBaseDatos = cboBaseDatos.ItemData
                m_strServidor = cboBaseDatos.ItemData1
                Red.g_strNombreServidor = Red.f_strNombreServidor(m_strServidor)
                g_strBaseDatos = m_strBaseDatos : m_blnNoConexion = False
                ' On a failed ping, m_blnNoConexion blocks Accept until another entity or the
                ' options dialog succeeds.
                If Not Red.HacerPing(Red.g_strNombreServidor, False) Then
                    m_blnNoConexion = True
                    MessageBox.Show("No se ha podido establecer conexión con <" & Red.g_strNombreServidor & ">, por favor verifique el nombre del " _
                            & "host o servidor." _
                            & vbNewLine & vbNewLine _
                            & "Para corregir el nombre o la dirección IP del equipo remoto haga clic en el botón CONEXIÓN...",
                        "Error en Conexión",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    btnOpcionesRed.Focus()
                    Exit Sub
                End If
                If m_strBaseDatos.Length = 0 Then
                    MessageBox.Show("Base de datos inválida." _
                            & vbNewLine & vbNewLine _
                            & "Para corregir el nombre de la base de datos haga clic en el botón CONEXIÓN...",
                        "Error en Conexión",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Dim vrl As String = ""
                If cboBaseDatos.SelectedIndex <> -1 Then
                    'Asignando directamente la cadena de conexión a la base de datos
                    Select Case g_strTipoServidor

                        Case "SQL SERVER"
                            If m_strServidor = "localhost" Then
                                ' Below build 9200, Ejecutar runs again so txtbase holds the last
                                ' word of the sqllocaldb info output, which becomes the named-pipe
                                ' data source. Otherwise the data source is the whole text of
                                ' versionsql.txt, including any trailing line break.
                                If f_Val(Environment.OSVersion.Version.Build) < 9200 Then
                                    Ejecutar()
                                    vrl = "np:\\." & txtbase.Text
                                Else
                                    Dim rutaArchivo As String = My.Application.Info.DirectoryPath & "\..\db\versionsql.txt"
                                    If System.IO.File.Exists(rutaArchivo) Then
                                        vrl = System.IO.File.ReadAllText(rutaArchivo)
                                    Else
                                        MessageBox.Show("El archivo no existe en la ruta especificada.")
                                        m_blnNoConexion = True
                                        Exit Sub
                                    End If
                                End If
                                ' Local SQL Server uses Windows authentication with empty
                                ' credentials and the m_strTimpoSegundosConexion timeout.
                                g_strConexion = "Data Source=" & vrl & ";" _
                             & "Initial Catalog=" & m_strBaseDatos & ";" _
                            & "Persist Security Info=False;" _
                            & "Integrated Security=true;" _
                            & "User ID=" & ";" _
                            & "Password=" & ";Connect Timeout=" & m_strTimpoSegundosConexion & ";"
                            Else
                                ' Remote SQL Server uses the global login and password, with no
                                ' Connect Timeout, so the provider default applies.
                                g_strConexion = "Data Source=" & m_strServidor & ";" _
                            & "Initial Catalog=" & m_strBaseDatos & ";" _
                            & "Persist Security Info=False;" _
                            & "Integrated Security=false;" _
                            & "User ID=" & g_strInicioSesion & ";" _
                            & "Password=" & g_strPwd & ";"

                            End If
                        Case "POSTGRESQL"
                            g_strConexion = "Host=" & m_strServidor & ";User Id=" & g_strInicioSesion &
                                             ";Password=" & g_strPwd & ";Database=" & m_strBaseDatos &
                                             ";Connection Lifetime=120000;"
                        Case "FIREBIRDSQL"
                            g_strConexion = "Server=" & m_strServidor & ";" & "User=" & g_strInicioSesion & ";Password=" & g_strPwd & ";" & "Database=" & m_strBaseDatos & ";" & "CHARACTER SET=UTF8;Connection lifetime=120000;"
                    End Select
                    ' During Load the string is kept in g_strConexion but nothing is opened. The
                    ' title and tooltip updates below are skipped too.
                    If m_blnPrimeraVez Then Exit Sub
                    cn.ConnectionString = g_strConexion : cn.Open()
                    ' Years come from anno_trabajo, else distinct anno_pre from presupuesto,
                    ' newest first. If neither table exists, the only choice is the server date's
                    ' year and the combo is locked. Seguridad always takes this last path.
                    If Not m_blnEsSeguridad Then
                        If f_blnTablaExiste("anno_trabajo", g_strConexion) Then
                            SqlS.LlenarObjeto("anno_trabajo", "anno_trabajo",
                                              "", "", "anno_trabajo DESC ", cboAño, g_strConexion, 0)
                        ElseIf f_blnTablaExiste("presupuesto", g_strConexion) Then
                            SqlS.LlenarObjeto("presupuesto", "distinct anno_pre",
                                              "", "", "anno_pre DESC", cboAño, g_strConexion, 0)
                        Else
                            g_dtmFechaServidor = SqlS.f_dtmFechaServidor(g_strConexion)
                            cboAño.Items.Add(g_dtmFechaServidor.Year)
                            cboAño.SelectedIndex = 0 : cboAño.Enabled = False
                        End If
                    Else
                        g_dtmFechaServidor = SqlS.f_dtmFechaServidor(g_strConexion)
                        cboAño.Items.Add(g_dtmFechaServidor.Year)
                        cboAño.SelectedIndex = 0 : cboAño.Enabled = False
                    End If
                    tTip.SetToolTip(Me.picLogin, ConexionA)
                End If
                If cboBaseDatos.Items.Count > 0 Then
                    ' The title now comes from the catalog row for the selected server.
                    If cboBaseDatos.SelectedIndex <> -1 Then _
                        lblMensajeTitulo.Text = Fb.f_strCampo("servidor_db", "descripcion",
                                                              "servidor='" & cboBaseDatos.ItemData1 & "'",
                                                              g_strFb).ToUpper
                End If
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
            Catch ex As Exception
                MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " &
                    "" & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine &
                    "Descripción: " & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    Private Sub cboAño_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles cboAño.SelectedIndexChanged
        ' An empty year stores 0 in g_intAñoTrabajo; otherwise the text goes through f_Val.
        If cboAño.Text = "" Then g_intAñoTrabajo = 0 : Exit Sub
        g_intAñoTrabajo = f_Val(cboAño.Text)
    End Sub

    ''' <summary>
    ''' Resets the user picture, using InitialImage for "sys" and ErrorImage for anyone else. The
    ''' full name is looked up only when an entity is selected and reachable, has a database name,
    ''' and g_strConexion is set. Both sides of the name comparison are lower-cased.
    ''' </summary>
    Private Sub txtUsuario_Leave(sender As Object, e As EventArgs) _
        Handles txtUsuario.Leave
        lblNombresCompletos.Text = ""
        picUsuario.Image = Nothing : picUsuario.Image = picUsuario.ErrorImage
        If txtUsuario.TextLength <> 0 Then
            If txtUsuario.Text.ToLower = "sys" Then picUsuario.Image = picUsuario.InitialImage
        End If
        If cboBaseDatos.Items.Count = 0 Then Exit Sub
        If cboBaseDatos.SelectedIndex = -1 Then Exit Sub
        If m_blnNoConexion Then Exit Sub
        If m_strBaseDatos.Trim.Length = 0 Then Exit Sub
        'Cambio del 18 de abril del 2013
        If g_strConexion Is Nothing OrElse String.IsNullOrEmpty(g_strConexion) Then Exit Sub
        If txtUsuario.TextLength <> 0 Then
            lblNombresCompletos.Text = SqlS.f_strCampo("seg_usuario", "nom_completo",
                                                    "lower(nom_usuario)='" & txtUsuario.Text.ToLower.Replace("'", "''") & "'",
                                                    g_strConexion).ToUpper
        Else
            picUsuario.Image = picUsuario.ErrorImage
        End If
    End Sub

    Private Sub txtUsuario_Enter(sender As Object, e As EventArgs) _
        Handles txtUsuario.Enter
        ' The asterisk marker moves next to the label of the field that gets focus; the other
        ' Enter handlers below do the same.
        lblNombresCompletos.Text = "" : lblAsterisco.Top = lblUsuario.Top
    End Sub

    Private Sub frmInicioSesion2_KeyDown(sender As Object, e As KeyEventArgs) _
        Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub picLogin_DoubleClick(sender As Object, e As EventArgs) _
        Handles picLogin.DoubleClick
        ' Opens the default instance of frmReconexion as a modal dialog with its reconnect button
        ' hidden.
        With frmReconexion
            .btnReconectar.Visible = False
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Passes the selected database to the options dialog as its default. On OK the catalog is
    ''' reloaded with EsPropiedadConexion True, so the first entity is selected and its connection
    ''' rebuilt.
    ''' </summary>
    Private Sub btnOpcionesRed_Click(sender As Object, e As EventArgs) Handles btnOpcionesRed.Click
        Dim strBaseDatosPredeterminada As String = ""
        With frmPropiedadesConexionRed
            If cboBaseDatos.Items.Count = 0 Then
                strBaseDatosPredeterminada = ""
            Else
                If cboBaseDatos.SelectedIndex <> -1 Then
                    strBaseDatosPredeterminada = cboBaseDatos.ItemData
                Else
                    strBaseDatosPredeterminada = ""
                End If
            End If
            .strBaseDatosPredeterminada = strBaseDatosPredeterminada
            If .ShowDialog() = DialogResult.OK Then
                InformacionBaseDatos(True)
            End If
        End With
        txtUsuario.Focus()
    End Sub
    ''' <summary>
    ''' Number of characters of m_strMesnsaje already shown by the animation.
    ''' </summary>
    Dim m_intPosicion As Integer
    Private Sub tmrAnimarTexto_Tick(sender As Object, e As EventArgs) _
        Handles tmrAnimarTexto.Tick
        With lblMensajeIniciarSesion
            ' Tick n appends character n-1. For a 10-character message, tick 10 appends the last
            ' character and stops the timer, so Substring never reads past the end.
            m_intPosicion += 1 : lblMensajeIniciarSesion.Text += m_strMesnsaje.Substring(m_intPosicion - 1, 1)
            If m_intPosicion = m_strMesnsaje.Length Then tmrAnimarTexto.Enabled = False
        End With
    End Sub

    Private Sub cboBaseDatos_Enter(sender As Object, e As EventArgs) _
        Handles cboBaseDatos.Enter
        lblAsterisco.Top = lblEntidad.Top
    End Sub

    Private Sub cboAño_Enter(sender As Object, e As EventArgs) _
        Handles cboAño.Enter
        lblAsterisco.Top = lblAño.Top
    End Sub

    Private Sub txtContraseña_Enter(sender As Object, e As EventArgs) _
        Handles txtContraseña.Enter
        lblAsterisco.Top = lblContraseña.Top
    End Sub

    Private Sub lblNombreModulo_Click(sender As Object, e As EventArgs) _
        Handles lblNombreModulo.Click

    End Sub

    ''' <summary>
    ''' Runs sqllocaldb with "info v11.0" and "start v11.0", hidden and with redirected output. On
    ''' x86 the tool is found through the search path; on x64 it is taken from a fixed folder. Only
    ''' the info output is kept in textbox1. Its last non-blank token ends up in txtbase, which the
    ''' selection handler uses as the named-pipe suffix. On any other architecture nothing runs.
    ''' </summary>
    Private Sub Ejecutar()
        If f_strArquitecturaOS() = "x86" Then
            Dim inst As String = "info v11.0"
            Dim inst2 As String = "start v11.0"
            Dim ejecutable As String = "sqllocaldb.exe"
            Dim ejecutable2 As String = "sqllocaldb.exe"
            Dim info As New ProcessStartInfo(ejecutable, inst)
            Dim info2 As New ProcessStartInfo(ejecutable2, inst2)
            info.UseShellExecute = False
            info2.UseShellExecute = False
            info.ErrorDialog = False
            info2.ErrorDialog = False
            info.CreateNoWindow = True
            info2.CreateNoWindow = True
            info.RedirectStandardOutput = True
            info2.RedirectStandardOutput = True
            Try
                Dim proceso As Process = Process.Start(info)
                Dim proceso2 As Process = Process.Start(info2)
                Dim salida As StreamReader = proceso.StandardOutput
                Dim salida2 As StreamReader = proceso2.StandardOutput
                ' The info output is read to the end before the start output, so each ReadToEnd
                ' waits for its own process to finish writing.
                Dim resultado As String = salida.ReadToEnd()
                Dim resultado2 As String = salida2.ReadToEnd()
                salida.Close() : textbox1.Text = resultado
                salida2.Close()
                proceso.Dispose() : proceso2.Dispose()
                ' Splitting on space, comma, period, colon and tab and overwriting txtbase on each
                ' non-blank token leaves the last token. Empty output leaves txtbase unchanged.
                Dim words As String() = textbox1.Text.Split(New Char() {" "c, ","c, "."c, ":"c, vbTab})
                For Each word As String In words
                    If Not word.Trim() = "" Then
                        txtbase.Text = word
                    End If
                Next
            Catch ex As Exception
                ' When a process cannot start, the exception text goes to textbox1 and txtbase
                ' keeps its previous value.
                textbox1.Text = ex.Message()
            End Try
        ElseIf f_strArquitecturaOS() = "x64" Then
            Dim inst As String = "info v11.0"
            Dim inst2 As String = "start v11.0"
            Dim ejecutable2 As String = "C:\Program Files\Microsoft SQL Server\110\Tools\Binn\sqllocaldb.exe"
            Dim ejecutable As String = "C:\Program Files\Microsoft SQL Server\110\Tools\Binn\sqllocaldb.exe"
            Dim info2 As New ProcessStartInfo(ejecutable2, inst2)
            Dim info As New ProcessStartInfo(ejecutable, inst)
            info2.UseShellExecute = False
            info.UseShellExecute = False
            info2.ErrorDialog = False
            info.ErrorDialog = False
            info2.CreateNoWindow = True
            info.CreateNoWindow = True
            info2.RedirectStandardOutput = True
            info.RedirectStandardOutput = True
            Try
                Dim proceso2 As Process = Process.Start(info2)
                Dim proceso As Process = Process.Start(info)
                Dim salida2 As StreamReader = proceso2.StandardOutput
                Dim salida As StreamReader = proceso.StandardOutput
                Dim resultado As String = salida.ReadToEnd()
                Dim resultado2 As String = salida2.ReadToEnd()
                salida.Close() : textbox1.Text = resultado
                salida2.Close()
                proceso.Dispose() : proceso2.Dispose()
                Dim words As String() = textbox1.Text.Split(New Char() {" "c, ","c, "."c, ":"c, vbTab})
                For Each word As String In words
                    If Not word.Trim() = "" Then
                        txtbase.Text = word
                    End If
                Next
            Catch ex As Exception
                textbox1.Text = ex.Message()
            End Try
        End If

    End Sub

End Class
