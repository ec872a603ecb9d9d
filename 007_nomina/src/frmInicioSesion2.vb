' Signs a user in to a company database chosen from a list. On load it starts the local SQL Server
' LocalDB instance, picks a Firebird embedded client folder by OS architecture, opens an embedded
' Firebird catalog and fills cboBaseDatos with entity entries whose database and server parts
' ItemData and ItemData1 return. Choosing an entity builds g_strConexion for g_strTipoServidor and
' opens it on the Hilo thread in AbrirConexion; meanwhile tmr_Tick advances a progress bar and
' polls m_blnTerminaHilo to tear the thread down. The worker fills cboAño through Me.Invoke.
' btnAceptar then runs f_blnDatosCorrectos, f_blnUsuarioActivo and f_blnConexionExitosa in that
' order, filling the g_ user globals before the main form is shown.
Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects.SqlTools
Imports SySObjects.AccessTools
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports SySObjects
Imports System.IO

''' <summary>
''' The private fields below hold per-session connection state that is read and written both by UI
''' event handlers and by the AbrirConexion worker, whose UI work runs through Me.Invoke.
''' </summary>
Friend Class frmInicioSesion2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Every connection string built here uses this value as Connect Timeout or Connection
    ''' lifetime. It also becomes pgb.Maximum, so with 60 the bar has 60 steps, one per tmr tick,
    ''' and it is shown in the picLogin tooltip.
    ''' </summary>
    Private m_strTimpoSegundosConexion As Integer = 60 'Tiempo en segundos para esperar a que establezca conexión'
    ''' <summary>
    ''' Set to True by the worker when it finishes or fails, and reset to False just before each new
    ''' thread starts. tmr_Tick polls it to stop the thread, hide the bar and re-enable the form.
    ''' </summary>
    Private m_blnTerminaHilo As Boolean = False
    ''' <summary>
    ''' Server part of the selected entity, taken from ItemData1. Some values, such as "localhost",
    ''' choose their own SQL Server connection-string branch in cboBaseDatos_SelectedIndexChanged.
    ''' </summary>
    Private m_strServidor As String 'Nombre del servidor a conectar'
    Private m_strWindows As String
    ''' <summary>
    ''' Folder of the Firebird embedded client, set by RutaFirebird. If the architecture is neither
    ''' "x86" nor "x64" it stays unset, and the client library path built in InformacionBaseDatos is
    ''' then just "\fbembed.dll".
    ''' </summary>
    Private m_strRutaFb As String
    ''' <summary>
    ''' Each entity selection sets this to True again, and it is cleared only after a successful
    ''' catalog read or a successful worker connection. While it is True, f_blnDatosCorrectos
    ''' refuses the login and txtUsuario_Leave skips the name lookup.
    ''' </summary>
    Private m_blnNoConexion As Boolean = True 'Establece si la conexión es exitosa o no'
    ''' <summary>
    ''' Database name of the selected entity, from ItemData. Left empty, it blocks the login in
    ''' f_blnDatosCorrectos and skips the name lookup in txtUsuario_Leave.
    ''' </summary>
    Private m_strBaseDatos As String = "" 'Almacena el nombre de la base de datos seleccionada'
    ''' <summary>
    ''' Typed into lblMensajeIniciarSesion one character per tmrAnimarTexto tick.
    ''' </summary>
    Private m_strMesnsaje As String = "Ingrese el usuario y contraseña para iniciar sesión"
    ''' <summary>
    ''' Stays True until the Shown event. While it is True, cboBaseDatos_SelectedIndexChanged builds
    ''' the connection strings but starts no connection thread.
    ''' </summary>
    Private m_blnPrimeraVez As Boolean = True
    ''' <summary>
    ''' Set only inside the worker's error callback and cleared again at its end. While it is True,
    ''' tmr_Tick stops advancing the bar and keeps the timer running.
    ''' </summary>
    Private m_blnErrorConexion As Boolean = False
    ''' <summary>
    ''' When True, AbrirConexion loads years from anno_trabajo or contabilidad. Otherwise only the
    ''' server's current year is offered, and the year combo is locked.
    ''' </summary>
    Private m_blnRequiereAño As Boolean = True
    ''' <summary>
    ''' When True, any user other than sys must have a row in seg_usuario_tercero to sign in,
    ''' provided that table exists.
    ''' </summary>
    Private m_blnRequiereusuarioEnlazadoTercero As Boolean = False

    ''' <summary>
    ''' Builds the text shown in the picLogin tooltip. With no server name it reports "&lt;PC&gt;:
    ''' Conexión no establecida...". If the machine name equals the server name, ignoring case, it
    ''' reports a local connection; otherwise it shows "PC --&gt;SERVER". The database follows in
    ''' parentheses. Example: computer caja1, server srv, database nomina gives "CAJA1 --&gt;SRV
    ''' (nomina)". With an empty database the two Ifs each add a space instead, giving "CAJA1
    ''' --&gt;SRV  ".
    ''' </summary>
    Friend Function ConexionA() As String
        Dim tmpRet As String = ""
        If g_strNombreServidor.Length = 0 Then
            ConexionA = SystemInformation.ComputerName.ToUpper & ": Conexión no establecida..."
            Exit Function
        End If
        Dim tmp As String
        If SystemInformation.ComputerName.ToUpper = g_strNombreServidor.ToUpper Then
            tmp = "Conexión Local - " & SystemInformation.ComputerName.ToLower
        Else
            tmp = SystemInformation.ComputerName.ToUpper & " -->" & g_strNombreServidor.ToUpper
        End If
        tmpRet = tmp & If(g_strBaseDatos.Length <> 0, " (", " ") &
                 g_strBaseDatos &
                 If(g_strBaseDatos.Length <> 0, ")", " ")
        ConexionA = tmpRet
    End Function

    ''' <summary>
    ''' Chooses the Firebird embedded client folder that matches f_strArquitecturaOS. The folder
    ''' sits in firebird beside the application directory. The same call also labels lblWindows, and
    ''' it must run before InformacionBaseDatos, which reads m_strRutaFb.
    ''' </summary>
    Private Sub RutaFirebird()
        Dim strRuta As String
        strRuta = My.Application.Info.DirectoryPath
        If f_strArquitecturaOS() = "x86" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x86"
            lblWindows.Text = "Windows x86"
        ElseIf f_strArquitecturaOS() = "x64" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x64"
            lblWindows.Text = "Windows x64"
        End If
    End Sub

    ''' <summary>
    ''' Reopens the embedded Firebird catalog and refills the entity combo from it. Errors while
    ''' closing the old connection or clearing the combo are ignored, so a call with nothing open
    ''' still reaches the connection step. Any later error goes to f_blnError and leaves
    ''' m_blnNoConexion unchanged.
    ''' </summary>
    Private Sub InformacionBaseDatos(Optional ByVal EsPropiedadConexion As Boolean = False)
        On Error Resume Next
        cnFb.Close()
        cboBaseDatos.Items.Clear()
        cboBaseDatos.SelectedIndex = -1
        On Error GoTo 0
        On Error GoTo intError
        ' The catalog connection is embedded, with pooling off. The catalog file is gerencie.gdb
        ' in the firebird folder beside the application, and the client library comes from the
        ' folder RutaFirebird chose. The same string is kept in g_strFb for later use.
        g_strFb = "pooling=False;" &
                  "initial catalog=" & My.Application.Info.DirectoryPath & "\..\firebird\gerencie.gdb;" &
                  "character set=UNICODE_FSS;" &
                  "connection lifetime=30;" &
                  "server type=Embedded;" &
                  "user id=SYSDBA;" &
                  "password=MASTERKEY;" &
                  "client library=" & m_strRutaFb & "\fbembed.dll"
        cnFb.ConnectionString = g_strFb
        cnFb.Open()

        ' Fills cboBaseDatos from the servidor_db table, passing descripcion and the base_datos
        ' and servidor columns. ItemData and ItemData1 later read the database and server from the
        ' selected item.
        Fb.LlenarObjeto("servidor_db", "descripcion", "base_datos,  servidor", "", "", cboBaseDatos, g_strFb, -1)
        If cboBaseDatos.Items.Count > 0 Then
            ' Only btnOpcionesRed_Click passes True, which selects the first entry. That selection
            ' raises cboBaseDatos_SelectedIndexChanged, which sets up and starts the connection
            ' for that entity.
            If EsPropiedadConexion Then
                cboBaseDatos.SelectedIndex = 0
            End If
            If cboBaseDatos.Items.Count <> 0 And cboBaseDatos.SelectedIndex <> -1 Then
                m_strBaseDatos = ItemData(cboBaseDatos)
                m_strServidor = ItemData1(cboBaseDatos)
            End If
        End If
        ' The server name is derived from whatever m_strServidor holds at this point. That may be
        ' a value from an earlier selection if nothing is selected now.
        g_strNombreServidor = f_strNombreServidor(m_strServidor)
        m_blnNoConexion = False
        tTip.SetToolTip(picLogin, ConexionA() & " - Tiempo de Espera para Conexión: " & m_strTimpoSegundosConexion & " Seg.")
        Exit Sub
intError:
        f_blnError("")
    End Sub

    ''' <summary>
    ''' Checks the login inputs in a fixed order. The first failing check shows its message, focuses
    ''' the related control and returns False, the Boolean default. The order matters: the
    ''' connection flag and g_strConexion are checked before f_blnTablaExiste and f_blnEncontrado
    ''' query the database. Only when every check passes does the function return True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim strMsg As String
        Dim strClausula As String
        If m_blnNoConexion Then
            strMsg = "No se ha podido establecer conexión con <" & m_strServidor & ">, " &
                     "verifique el nombre del host(equipo remoto/servidor), que el host se encuentre encendido o conectado a la red. " & vbCrLf & vbCrLf &
                     "También, verifique el estado de todos los elementos de la red (cables, switches, router, etc.) o comuníquese con el administrador de la red. " & vbCrLf & vbCrLf &
                     "Para corregir el nombre o la dirección IP del equipo remoto haga clic en el botón <CONEXIÓN...>."

            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboBaseDatos.Focus()
            Exit Function
        ElseIf cboBaseDatos.SelectedIndex = -1 Then
            strMsg = "Seleccione la entidad."
            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboBaseDatos.Focus()
            Exit Function
        ElseIf cboAño.SelectedIndex = -1 Then
            strMsg = "Seleccione el año."
            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboAño.Focus()
            Exit Function
        ElseIf String.IsNullOrEmpty(g_strConexion) Then
            strMsg = "No se ha generado la cadena de conexión."
            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboBaseDatos.Focus()
            Exit Function
        ElseIf Not f_blnTablaExiste("seg_usuario", g_strConexion) Then
            strMsg = "No es una base de datos válida de Compañía Ejemplo S.A."
            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboBaseDatos.Focus()
            Exit Function
        ElseIf txtUsuario.TextLength = 0 Then
            strMsg = "Ingrese el nombre de usuario/login de acceso."
            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtUsuario.Focus()
            Exit Function
        ElseIf txtContraseña.TextLength = 0 Then
            strMsg = "Ingrese la contraseña de acceso."
            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtContraseña.Focus()
            Exit Function
        ElseIf m_strBaseDatos.Length = 0 Then
            strMsg = "No se ha encontrado el nombre de la base de datos." & vbCrLf & vbCrLf &
                     "Para corregir el nombre o la dirección IP del equipo remoto haga clic en el botón CONEXIÓN..."
            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            btnOpcionesRed.Focus()
            Exit Function
        ElseIf Not f_blnEncontrado("seg_usuario", "nom_usuario ='" & txtUsuario.Text.ToLower.Replace("'", "''") & "'", "nom_usuario", g_strConexion) Then
            strMsg = "El usuario no se encuentra registrado."
            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtUsuario.Focus()
            Exit Function
        End If
        f_blnDatosCorrectos = True
    End Function

    ''' <summary>
    ''' Returns True unless the user is inactive. CrearCampoUsuarioActivo runs first because the
    ''' query filters on usuario_activo, which older databases may lack. Both the name and the flag
    ''' are compared lower-cased, so a stored 'S' passes. A result with no rows shows the message
    ''' and returns False.
    ''' </summary>
    Private Function f_blnUsuarioActivo() As Boolean
        Dim strMsg As String
        Dim dt As DataTable
        f_blnUsuarioActivo = True
        CrearCampoUsuarioActivo(cn, g_strConexion)
        dt = f_dtDataTable("SELECT * FROM seg_usuario WHERE lower(nom_usuario) ='" & txtUsuario.Text.ToLower.Replace("'", "''") & "' AND lower(usuario_activo)='s'", g_strConexion)
        If dt.Rows.Count = 0 Then
            strMsg = "El usuario no se encuentra activo para ingresar al sistema."
            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            f_blnUsuarioActivo = False
        End If
    End Function

    ''' <summary>
    ''' Looks for a seg_usuario row whose name matches the lower-cased input and whose con_usuario
    ''' equals the value MD5 returns for the typed password. No row means a wrong password.
    ''' Otherwise the optional third-party link check runs, and then the g_ user globals are filled
    ''' from the first row. Any error jumps to f_blnError and returns False.
    ''' </summary>
    Public Function f_blnConexionExitosa() As Boolean
        Dim strMsg As String = ""
        Dim strUsuario As String = txtUsuario.Text
        Dim strPassword As String = txtContraseña.Text
        Dim dt As DataTable
        On Error GoTo intError
        dt = f_dtDataTable("SELECT * FROM seg_usuario WHERE nom_usuario ='" &
                           txtUsuario.Text.ToLower.Replace("'", "''") &
                           "' AND con_usuario ='" &
                           MD5(txtContraseña.Text) &
                           "' ", g_strConexion)
        If dt.Rows.Count = 0 Then
            strMsg = "La contraseña de " & txtUsuario.Text.ToUpper & " es incorrecta."
            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtContraseña.Focus()
            dtCerrar(dt)
        Else
            'En cualquier BD existe el login sys
            'Identifica si este usuario está enlazado a una persona activa o inactiva
            If txtUsuario.Text.ToLower <> "sys" Then
                ' This check applies only when m_blnRequiereusuarioEnlazadoTercero is set and the
                ' seg_usuario_tercero table exists. If the table is absent, the user is let in.
                If m_blnRequiereusuarioEnlazadoTercero Then
                    If f_blnTablaExiste("seg_usuario_tercero", g_strConexion) Then
                        ' The link is looked up by the ide_usuario of the matched user row. No
                        ' match shows the message and returns False.
                        If Not f_blnEncontrado("seg_usuario_tercero", "ide_usuario ='" & dt.Rows(0)("ide_usuario") & "'", "cod_ter", g_strConexion) Then
                            strMsg = "El usuario que intenta ingresar al sistema aún no ha sido asignado a ninguna persona (tercero) activa. Comuníquese con el administrador del sistema."
                            MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtUsuario.Focus()
                            Exit Function
                        End If
                    End If
                End If
            End If
            f_blnConexionExitosa = True
            ' These globals identify the signed-in user to the rest of the program.
            ' g_lngIdeUsuario holds the same id as g_intIdeUsuario.
            g_strNombreUsuario = dt.Rows(0)("nom_usuario")
            g_strNombreCompleto = dt.Rows(0)("nom_completo")
            g_intIdeUsuario = dt.Rows(0)("ide_usuario")
            g_lngIdeUsuario = g_intIdeUsuario
            dtCerrar(dt)
        End If
    Exit Function
intError:f_blnError("") 'No existe o no tiene permisos para abrir la base de datos
    End Function

    ''' <summary>
    ''' Enables or disables the whole login form. When enabling, btnAceptar is allowed only if a
    ''' user name has been typed, which is the same rule txtUsuario_TextChanged applies.
    ''' </summary>
    Private Sub ActDesFormulario(ByVal Activa As Boolean)
        Panel1.Enabled = Activa
        btnAceptar.Enabled = Activa
        If Activa Then
            cboBaseDatos.Focus()
            btnAceptar.Enabled = txtUsuario.TextLength > 0
        End If
        btnCancelar.Enabled = Activa
        btnOpcionesRed.Enabled = Activa
    End Sub

    ''' <summary>
    ''' Runs on Hilo. Opening the connection here keeps the UI thread responsive while a slow or
    ''' absent server uses up the connect timeout. Everything that touches controls runs inside
    ''' Me.Invoke on the UI thread. Both the success path and the failure path set m_blnTerminaHilo,
    ''' so tmr_Tick always gets its signal to clean up.
    ''' </summary>
    Private Sub AbrirConexion()
        Dim blnOmitir As Boolean = False
        Try
            cn.ConnectionString = g_strConexion
            cn.Open()

            Me.Invoke(Sub()
                          blnOmitir = False
                          ' Years come from the first source that exists. anno_trabajo is tried
                          ' first, after making sure it has rango_regalias, listed newest first.
                          ' Next comes distinct anno_con from contabilidad, newest first. If
                          ' neither exists, the server date is used.
                          If m_blnRequiereAño Then
                              If f_blnTablaExiste("anno_trabajo", g_strConexion) Then
                                  CrearCampoRangoRegalias(cn, g_strConexion)
                                  LlenarObjeto("anno_trabajo", "anno_trabajo.anno_trabajo", "anno_trabajo", "", "anno_trabajo.anno_trabajo DESC ", cboAño, g_strConexion, 0)
                              ElseIf f_blnTablaExiste("contabilidad", g_strConexion) Then
                                  LlenarObjeto("contabilidad", "distinct anno_con", "", "", "anno_con DESC", cboAño, g_strConexion, 0)
                              Else
                                  blnOmitir = True
                              End If
                          Else
                              blnOmitir = True
                          End If

                          ' In the fallback the combo holds just the year of the server's current
                          ' date. That year is selected and the combo is disabled, so the user
                          ' cannot pick another.
                          If blnOmitir Then
                              g_dtmFechaServidor = f_dtmFechaServidor(g_strConexion)
                              cboAño.Items.Add(g_dtmFechaServidor.Year)
                              cboAño.SelectedIndex = 0
                              cboAño.Enabled = False
                          End If

                          tTip.SetToolTip(picLogin, ConexionA() & " - Tiempo de Espera para Conexión: " & m_strTimpoSegundosConexion & " Seg.")
                          m_blnNoConexion = False
                          Cursor.Current = Cursors.Arrow
                          pgb.Visible = False
                          m_tltMensajeProgreso.Active = False
                          ActDesFormulario(True)
                          cboBaseDatos.Focus()
                          ' Tells tmr_Tick the worker is done. The cross-thread check that
                          ' cboBaseDatos_SelectedIndexChanged turned off before starting the
                          ' thread is turned back on here.
                          m_blnTerminaHilo = True
                          Control.CheckForIllegalCrossThreadCalls = True
                      End Sub)
        Catch ex As Exception
            ' On failure the form is hidden while the exception message is shown. The flags mark
            ' no connection and signal tmr_Tick. The form is then re-enabled and shown again with
            ' focus on the entity combo.
            Me.Invoke(Sub()
                          m_blnErrorConexion = True
                          Me.Hide()
                          m_blnTerminaHilo = True
                          m_blnNoConexion = True
                          m_tltMensajeProgreso.Active = False
                          MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine &
                                          "Origen: " & ex.Source & " " & vbNewLine & vbNewLine &
                                          "Descripción: " & vbNewLine & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                          ActDesFormulario(True)
                          Me.Visible = True
                          Me.Focus()
                          Activate()
                          cboBaseDatos.Focus()
                          m_blnErrorConexion = False
                          Control.CheckForIllegalCrossThreadCalls = True
                      End Sub)
        End Try
    End Sub

    'Permite verificar si existe la tabla en la BD'
    'El servidor debe estar definido
    Friend Function f_blnTablaExiste(ByVal NombreTabla As String, ByVal Conexion As String) As Boolean
        On Error GoTo intError
        Dim strSQL As String = ""
        Dim dt As DataTable = Nothing
        f_blnTablaExiste = False
        If NombreTabla.Trim = "" Then Exit Function
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                ' The vbTab pieces only serve as whitespace between the clauses of the query.
                strSQL = "SELECT table_name as tabla" & vbTab & _
                         "FROM " & vbTab & _
                         "INFORMATION_SCHEMA.TABLES" & vbTab & _
                         "WHERE table_name LIKE '" & NombreTabla.ToLower & "' "
            Case "FIREBIRDSQL"
                strSQL = "SELECT RDB$RELATION_NAME as tabla FROM RDB$RELATIONS " & _
                         "WHERE LOWER (RDB$RELATION_NAME)='" & NombreTabla.ToLower & "' "
        End Select
        dt = f_dtDataTable(strSQL, Conexion)
        If dt.Rows.Count = 0 Then Exit Function
        If f_strNulo(dt.Rows(0)("tabla")) = "" Then Exit Function
        Return True
    Exit Function
intError:f_blnError("") 'No existe o no tiene permisos para abrir la base de datos
    End Function

    'Permite verificar si existe el campo en la tabla'
    'El servidor debe estar definido
    Private Function f_blnCampoExiste(ByVal NombreCampo As String, ByVal NombreTabla As String, ByVal Conexion As String) As Boolean
        On Error GoTo intError
        Dim strSQL As String = ""
        Dim dt As DataTable = Nothing
        f_blnCampoExiste = False
        If NombreCampo.Trim = "" Then Exit Function
        If NombreTabla.Trim = "" Then Exit Function
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strSQL = "SELECT column_name as campo " &
                         "FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME LIKE '" & NombreCampo.ToLower & "' " &
                         "AND table_name='" & NombreTabla.ToLower & "'"
            Case "FIREBIRDSQL"
                strSQL = "SELECT RDB$FIELD_NAME as campo " &
                         "FROM RDB$RELATION_FIELDS " &
                         " WHERE  lower(RDB$FIELD_NAME)='" & NombreCampo.ToLower & "' AND lower(RDB$RELATION_NAME)='" & NombreTabla.ToLower & "'"
        End Select
        dt = f_dtDataTable(strSQL, Conexion)
        If dt.Rows.Count = 0 Then Exit Function
        If f_strNulo(dt.Rows(0)("campo")) = "" Then Exit Function
        Return True
intError:f_blnError("") 'No existe o no tiene permisos para abrir la base de datos
        f_blnCampoExiste = True
    End Function


    'Permite verificar si existe el campo en la vista'
    'El servidor debe estar definido
    Friend Function f_blnCampoVistaExiste(ByVal NombreCampo As String, ByVal NombreVista As String, ByVal Conexion As String) As Boolean
        On Error GoTo intError
        Dim strSQL As String = ""
        Dim dt As DataTable = Nothing
        f_blnCampoVistaExiste = False
        If NombreCampo.Trim = "" Then Exit Function
        If NombreVista.Trim = "" Then Exit Function
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strSQL = "SELECT INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME as campo  " &
                         "FROM " &
                         " INFORMATION_SCHEMA.views" &
                         " INNER JOIN INFORMATION_SCHEMA.COLUMNS" &
                         " ON INFORMATION_SCHEMA.views.TABLE_NAME=INFORMATION_SCHEMA.COLUMNS.TABLE_NAME" &
                         " WHERE " &
                         " INFORMATION_SCHEMA.views.table_name LIKE '" & NombreVista.ToLower & "' AND" &
                         vbTab & " INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME LIKE '" & NombreCampo.ToLower & "' "
            Case "FIREBIRDSQL"
                strSQL = "SELECT rf.RDB$Field_Name as campo " &
                         "FROM  RDB$Relation_Fields RF " &
                         "WHERE LOWER(rf.RDB$Relation_Name) = '" & NombreVista.ToLower & "' AND  lower(RF.RDB$Field_Name) = '" & NombreCampo.ToLower & "' "
        End Select
        dt = f_dtDataTable(strSQL, Conexion)
        If dt.Rows.Count = 0 Then Exit Function
        If f_strNulo(dt.Rows(0)("campo")) = "" Then Exit Function
        Return True
intError:f_blnError("") 'No existe o no tiene permisos para abrir la base de datos
        f_blnCampoVistaExiste = True
    End Function


    'Permite verificar si existe la vista en la BD'
    'El servidor debe estar definido
    Friend Function f_blnVistaExiste(ByVal NombreVista As String, ByVal Conexion As String) As Boolean
        On Error GoTo intError
        Dim strSQL As String = ""
        Dim dt As DataTable = Nothing
        f_blnVistaExiste = False
        If NombreVista.Trim = "" Then Exit Function
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strSQL = "SELECT table_name as vista FROM INFORMATION_SCHEMA.views WHERE table_name LIKE '" & NombreVista.ToLower & "' "
            Case "FIREBIRDSQL"
                strSQL = "SELECT RDB$VIEW_NAME as vista FROM RDB$VIEW_RELATIONS " &
                         " WHERE  lower(RDB$VIEW_NAME)='" & NombreVista.ToLower & "' "

        End Select
        dt = f_dtDataTable(strSQL, Conexion)
        If dt.Rows.Count = 0 Then Exit Function
        If f_strNulo(dt.Rows(0)("vista")) = "" Then Exit Function
        Return True
intError:f_blnError("") 'No existe o no tiene permisos para abrir la base de datos
        f_blnVistaExiste = True
    End Function

    'Crea el nuevo campos
    Friend Sub CrearCampoUsuarioActivo(ByVal Conexion As SqlConnection, _
                                ByVal CadenaConexion As String, _
                                Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo intError
        Dim cnVentas As SqlConnection = New SqlConnection(CadenaConexion)
        Dim cmdVentas As SqlCommand = cnVentas.CreateCommand()
        Dim strSql As String = ""
        Dim blnCambios As Boolean = False
        cnVentas.Open()

        Application.DoEvents()
        ' Drops the image columns from SEG_PROGRAMA and SEG_OPCION when they are still present.
        If f_blnCampoExiste("imagen_programa", "SEG_PROGRAMA", CadenaConexion) Then
            strSql = "ALTER TABLE SEG_PROGRAMA DROP COLUMN imagen_programa; "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
        End If

        If f_blnCampoExiste("imagen_opcion", "SEG_OPCION", CadenaConexion) Then
            strSql = "ALTER TABLE SEG_OPCION DROP COLUMN imagen_opcion; "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
        End If

        'Tabla Seg_Usuario
        If Not f_blnCampoExiste("usuario_activo", "SEG_USUARIO", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
            Application.DoEvents()
            ' The column is added as nullable, every existing user is set to 'S', and only then is
            ' NOT NULL imposed. Applying NOT NULL before filling would fail on rows that already
            ' exist.
            strSql = "ALTER TABLE SEG_USUARIO ADD usuario_activo varchar(1) NULL "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
            strSql = "UPDATE SEG_USUARIO SET usuario_activo='S'"
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
            strSql = "ALTER TABLE SEG_USUARIO ALTER COLUMN usuario_activo varchar(1) NOT NULL "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
            blnCambios = True
        End If
        Application.DoEvents()
        ' Even when the column already existed, the view is rebuilt if it still exposes one of the
        ' dropped image columns.
        If Not blnCambios Then
            If f_blnCampoVistaExiste("imagen_programa", "view_seg_usuario", CadenaConexion) _
            Or f_blnCampoVistaExiste("imagen_opcion", "view_seg_usuario", CadenaConexion) Then
                blnCambios = True
            End If
        End If

        If blnCambios Then
            Dim strVista As String = "VIEW_SEG_USUARIO"
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando vista..."
            Application.DoEvents()
            ' An existing view is dropped first because CREATE VIEW fails when the name is taken.
            If f_blnVistaExiste(strVista, CadenaConexion) Then
                strSql = "DROP VIEW " & strVista
                cmdVentas.CommandText = strSql
                cmdVentas.ExecuteNonQuery()
            End If

            ' The view joins users, permissions, options and programs, and includes
            ' usuario_activo, so anything reading the view can filter on it.
            strSql = "CREATE VIEW " & strVista & " AS " &
                     "SELECT SEG_USUARIO.Ide_Usuario, SEG_USUARIO.Nom_Usuario, SEG_USUARIO.Nom_Completo, SEG_USUARIO.Con_Usuario, " & _
                     " SEG_PROGRAMA.Ide_Programa, SEG_PROGRAMA.Nom_Programa, SEG_OPCION.Ide_Opcion, SEG_OPCION.Nom_Opcion, " & _
                     " SEG_USUARIO.Adm_Usuario, SEG_PERMISO.Per_Select, SEG_PERMISO.Per_Insert, SEG_PERMISO.Per_Update, " & _
                     " SEG_PERMISO.Per_Delete, SEG_USUARIO.usuario_activo " & _
                     "FROM SEG_USUARIO INNER JOIN SEG_PERMISO ON SEG_USUARIO.Ide_Usuario = SEG_PERMISO.Ide_Usuario INNER JOIN SEG_OPCION ON SEG_PERMISO.Ide_Opcion = SEG_OPCION.Ide_Opcion INNER JOIN SEG_PROGRAMA ON SEG_OPCION.Ide_Programa = SEG_PROGRAMA.Ide_Programa "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
        End If
        cmdVentas.Dispose()
        cnVentas.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
' On any error ObjetoMensaje shows the failure text and f_blnError handles the error. Statements
' that already ran before the failure stay applied.
intError:
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        f_blnError("") 'No existe o no tiene permisos para abrir la base de datos
    End Sub
    ''' <summary>
    ''' Firebird version of the same upgrade. It uses Firebird syntax, DROP without COLUMN, and sets
    ''' NOT NULL by writing RDB$NULL_FLAG in the system table after the column has been filled.
    ''' </summary>
    Friend Sub CrearCampoUsuarioActivo(ByVal Conexion As FbConnection, _
                                ByVal CadenaConexion As String, _
                                Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo intError
        Dim cnVentas As FbConnection = New FbConnection(CadenaConexion)
        Dim cmdVentas As FbCommand = cnVentas.CreateCommand()
        Dim strSql As String = ""
        Dim blnCambios As Boolean = False
        cnVentas.Open()

        Application.DoEvents()
        If f_blnCampoExiste("imagen_programa", "SEG_PROGRAMA", CadenaConexion) Then
            strSql = "ALTER TABLE SEG_PROGRAMA DROP imagen_programa; "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
        End If

        If f_blnCampoExiste("imagen_opcion", "SEG_OPCION", CadenaConexion) Then
            strSql = "ALTER TABLE SEG_OPCION DROP imagen_opcion; "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
        End If


        'Tabla Seg_Usuario
        If Not f_blnCampoExiste("usuario_activo", "SEG_USUARIO", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
            Application.DoEvents()
            strSql = "ALTER TABLE SEG_USUARIO " & _
            " ADD USUARIO_ACTIVO VARCHAR(1); "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
            strSql = "UPDATE SEG_USUARIO SET usuario_activo='S'"
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
            ' Setting RDB$NULL_FLAG to 1 marks usuario_activo as NOT NULL. This is done only after
            ' every row has received 'S'.
            strSql = "UPDATE RDB$RELATION_FIELDS" & _
             " SET RDB$NULL_FLAG = 1" & _
             " WHERE (lower(RDB$FIELD_NAME) = 'usuario_activo') AND (lower(RDB$RELATION_NAME) = 'seg_usuario'); "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
            blnCambios = True
        End If
        Application.DoEvents()
        If Not blnCambios Then
            If f_blnCampoVistaExiste("imagen_programa", "view_seg_usuario", CadenaConexion) _
            Or f_blnCampoVistaExiste("imagen_opcion", "view_seg_usuario", CadenaConexion) Then
                blnCambios = True
            End If
        End If

        If blnCambios Then
            Dim strVista As String = "VIEW_SEG_USUARIO"
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando vista..."
            Application.DoEvents()
            If f_blnVistaExiste(strVista, CadenaConexion) Then
                strSql = "DROP VIEW VIEW_SEG_USUARIO;"
                cmdVentas.CommandText = strSql
                cmdVentas.ExecuteNonQuery()
            End If
            ' Firebird takes the view's column names as an explicit list matching the select list
            ' in order.
            strSql = "CREATE VIEW VIEW_SEG_USUARIO" & _
            "( IDE_USUARIO, NOM_USUARIO, NOM_COMPLETO, CON_USUARIO, IDE_PROGRAMA, " & _
            "NOM_PROGRAMA, IDE_OPCION, NOM_OPCION, ADM_USUARIO, PER_SELECT, PER_INSERT, " & _
            "PER_UPDATE, PER_DELETE, USUARIO_ACTIVO) AS SELECT " & _
            " seg_usuario.ide_usuario, seg_usuario.nom_usuario, seg_usuario.nom_completo, " & _
            " seg_usuario.con_usuario, seg_programa.ide_programa, seg_programa.nom_programa, " & _
            " seg_opcion.ide_opcion, seg_opcion.nom_opcion, seg_usuario.adm_usuario, " & _
            " seg_permiso.per_select, seg_permiso.per_insert, seg_permiso.per_update, " & _
            " seg_permiso.per_delete, SEG_USUARIO.USUARIO_ACTIVO" & _
            " FROM seg_usuario INNER JOIN seg_permiso ON " & _
            " seg_usuario.ide_usuario = seg_permiso.ide_usuario INNER JOIN seg_opcion ON " & _
            " seg_permiso.ide_opcion = seg_opcion.ide_opcion INNER JOIN seg_programa ON " & _
            " seg_opcion.ide_programa = seg_programa.ide_programa; "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
        End If
        cmdVentas.Dispose()
        cnVentas.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
intError:
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        f_blnError("") 'No existe o no tiene permisos para abrir la base de datos
    End Sub

    'Crea el nuevo campo
    Friend Sub CrearCampoRangoRegalias(ByVal Conexion As SqlConnection, _
                                ByVal CadenaConexion As String, _
                                Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo intError
        Dim cnVentas As SqlConnection = New SqlConnection(CadenaConexion)
        Dim cmdVentas As SqlCommand = cnVentas.CreateCommand()
        Dim dtData As DataTable = New DataTable
        Dim strSql As String = ""
        Dim intFila As Integer
        cnVentas.Open()

        Application.DoEvents()

        If Not f_blnCampoExiste("rango_regalias", "anno_trabajo", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
            Application.DoEvents()
            strSql = "ALTER TABLE anno_trabajo" & _
            " ADD rango_regalias varchar(10) NULL "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()

            strSql = "SELECT anno_trabajo FROM ANNO_TRABAJO "
            Dim adData As New SqlDataAdapter(strSql, cnVentas)
            adData.Fill(dtData)
            ' One UPDATE per year row, each matched by its own anno_trabajo value, so every
            ' existing row is filled before the NOT NULL change.
            For intFila = 0 To dtData.Rows.Count - 1
                strSql = "UPDATE anno_trabajo SET rango_regalias='" & dtData.Rows(intFila)("anno_trabajo") & "' " & _
                         "WHERE anno_trabajo ='" & dtData.Rows(intFila)("anno_trabajo") & "'"
                cmdVentas.CommandText = strSql
                cmdVentas.ExecuteNonQuery()
            Next intFila

            strSql = "ALTER TABLE anno_trabajo ALTER COLUMN rango_regalias varchar(10) NOT NULL "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()
        End If
        Application.DoEvents()
        cmdVentas.Dispose()
        cnVentas.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
intError:
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        f_blnError("") 'No existe o no tiene permisos para abrir la base de datos
    End Sub
    ''' <summary>
    ''' Firebird version of the rango_regalias upgrade. It follows the same add, fill, then
    ''' constrain order, and sets NOT NULL through RDB$NULL_FLAG in the system table.
    ''' </summary>
    Friend Sub CrearCampoRangoRegalias(ByVal Conexion As FbConnection, _
                                ByVal CadenaConexion As String, _
                                Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo intError
        Dim cnVentas As FbConnection = New FbConnection(CadenaConexion)
        Dim cmdVentas As FbCommand = cnVentas.CreateCommand()
        Dim dtData As DataTable = New DataTable
        Dim strSql As String = ""
        Dim intFila As Integer
        cnVentas.Open()

        Application.DoEvents()

        If Not f_blnCampoExiste("rango_regalias", "anno_trabajo", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
            Application.DoEvents()
            strSql = "ALTER TABLE anno_trabajo " & _
            " ADD rango_regalias VARCHAR(10); "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()

            strSql = "SELECT anno_trabajo FROM ANNO_TRABAJO "
            Dim adData As New FbDataAdapter(strSql, cnVentas)
            adData.Fill(dtData)

            For intFila = 0 To dtData.Rows.Count - 1
                strSql = "UPDATE anno_trabajo SET rango_regalias='" & dtData.Rows(intFila)("anno_trabajo") & "' " & _
                         "WHERE anno_trabajo='" & dtData.Rows(intFila)("anno_trabajo") & "'"
                cmdVentas.CommandText = strSql
                cmdVentas.ExecuteNonQuery()
            Next intFila

            strSql = "UPDATE RDB$RELATION_FIELDS" & _
             " SET RDB$NULL_FLAG = 1" & _
             " WHERE (lower(RDB$FIELD_NAME) = 'rango_regalias') AND (lower(RDB$RELATION_NAME) = 'anno_trabajo'); "
            cmdVentas.CommandText = strSql
            cmdVentas.ExecuteNonQuery()

        End If

        Application.DoEvents()


        cmdVentas.Dispose()
        cnVentas.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
intError:
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        f_blnError("") 'No existe o no tiene permisos para abrir la base de datos
    End Sub

    ''' <summary>
    ''' Worker thread for AbrirConexion. A new one is created for each connection attempt, and
    ''' tmr_Tick aborts it if it is still alive once m_blnTerminaHilo is set.
    ''' </summary>
    Private Hilo As System.Threading.Thread

    ''' <summary>
    ''' Fills the title, module, caption and version labels from VersionPrograma codes and
    ''' TipoAdministradorBaseDatos. The user picture starts as its ErrorImage; errors in that step
    ''' are ignored.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        lblTitulo.Text = VersionPrograma("D").ToUpper
        lblNombreModulo.Text = VersionPrograma("N").ToUpper
        lblMensajeTitulo.Text = VersionPrograma("C").ToUpper
        lblVersion.Text = "Versión: " & VersionPrograma("V") & " - " & TipoAdministradorBaseDatos()

        On Error Resume Next
        picUsuario.Image = picUsuario.ErrorImage
        cboBaseDatos.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Balloon tooltip shown beside the progress bar during a connection attempt. The worker
    ''' deactivates it when it finishes.
    ''' </summary>
    Private m_tltMensajeProgreso As New ToolTip
    ''' <summary>
    ''' Load order matters. LocalDB is started first, Ejecutar then reads the instance info into
    ''' txtbase, and RutaFirebird sets the client folder before InformacionBaseDatos opens the
    ''' catalog with it. Errors setting the button images are ignored; later errors go to
    ''' f_blnError.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        btnAceptar.Image = My.Resources.Recursos.aceptar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0
        On Error GoTo intError
        Dim myProcess As New Process()
        Dim myProcessStartInfo As New ProcessStartInfo("cmd.exe")
        ' cmd.exe runs two sqllocaldb start commands joined by a pipe. The process is started and
        ' not waited for.
        myProcessStartInfo.Arguments = "/c ""sqllocaldb.exe start v11.0 -a -b -c | sqllocaldb.exe start v11.0"""
        myProcess.StartInfo = (myProcessStartInfo)
        myProcess.Start()

        Ejecutar()
        RutaFirebird()
        InformacionBaseDatos()
        cboBaseDatos.Focus()

    Exit Sub
intError:
        f_blnError("")
    End Sub

    ''' <summary>
    ''' Starts the typed welcome text. m_blnPrimeraVez is cleared before index 0 is selected, so
    ''' that selection starts the first connection thread. The combo is at -1 after
    ''' InformacionBaseDatos without True, so the change event does fire.
    ''' </summary>
    Private Sub frmInicioSesion2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        On Error Resume Next
        lblMensajeIniciarSesion.Text = ""
        tmrAnimarTexto.Enabled = True
        tTip.SetToolTip(picLogin, ConexionA() & " - Tiempo de Espera para Conexión: " & m_strTimpoSegundosConexion & " Seg.")
        m_blnPrimeraVez = False
        cboBaseDatos.Focus()
        If cboBaseDatos.Items.Count <> 0 Then
            cboBaseDatos.SelectedIndex = 0
        End If
        cboBaseDatos.Focus()
        On Error GoTo 0
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frmInicioSesion2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Runs the three checks in order; each one shows its own message and stops the sign-in. On
    ''' success g_intAño falls back to the year text only if cboAño_SelectedIndexChanged left it at
    ''' 0. The login form is hidden, not closed, before the main form is shown.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            If Not f_blnDatosCorrectos() Then Exit Sub
            If Not f_blnUsuarioActivo() Then Exit Sub
            If f_blnConexionExitosa() Then
                If g_intAño = 0 Then g_intAño = f_Val(cboAño.Text)
                tmrAnimarTexto.Enabled = False

                Me.Hide()
                FormularioPrincipal().Show()
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine &
                            "Origen: " & ex.Source & " " & vbNewLine & vbNewLine &
                            "Descripción: " & vbNewLine & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens frmPropiedadesConexionRed with the selected entity's database as the default, or empty
    ''' when none is selected. If the dialog returns OK, the catalog is reloaded with the first
    ''' entity auto-selected. Focus then moves to the first field still needing input.
    ''' </summary>
    Private Sub btnOpcionesRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpcionesRed.Click
        On Error Resume Next
        Dim strBD As String = ""
        With frmPropiedadesConexionRed
            If cboBaseDatos.Items.Count = 0 Then
                strBD = ""
            Else
                If cboBaseDatos.SelectedIndex <> -1 Then
                    strBD = ItemData(cboBaseDatos)
                Else
                    strBD = ""
                End If
            End If
            .strBaseDatosPredeterminada = strBD
            If .ShowDialog() = DialogResult.OK Then
                InformacionBaseDatos(True)
            End If

            If cboAño.Enabled And cboAño.SelectedIndex <> -1 Then
                txtUsuario.Focus()
            ElseIf cboAño.Enabled And cboAño.Items.Count > 0 Then
                cboAño.Focus()
            Else
                cboBaseDatos.Focus()
            End If
        End With
        On Error GoTo 0
    End Sub


    Private Sub cboBaseDatos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBaseDatos.Enter
        AsteriscoTop(lblEntidad)
    End Sub

    Private Sub cboBaseDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBaseDatos.Leave
        AsteriscoTop(lblEntidad, False)
    End Sub

    Private Sub cboBaseDatos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBaseDatos.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            ' Enter skips the year combo when it is disabled, as it is in the server-date
            ' fallback.
            If cboAño.Enabled Then cboAño.Focus() Else txtUsuario.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sets up a connection for the chosen entity. It marks the form as not connected, clears the
    ''' years, closes any open connection and reads the database and server. A blank database or
    ''' server stops the handler silently. The server must answer HacerPing, and then g_strConexion,
    ''' plus g_strConexion1 for some SQL Server cases, is built for g_strTipoServidor. After the
    ''' first showing it disables the form, shows the progress bar and tooltip, and starts
    ''' AbrirConexion on a new thread.
    ''' </summary>
    Private Sub cboBaseDatos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBaseDatos.SelectedIndexChanged
        Dim strMsg As String = ""
        Dim pt As Point
        Dim strServidor As String = ""
        m_blnNoConexion = True
        cboAño.Items.Clear()
        If cboBaseDatos.Items.Count <> 0 Then
            If cboBaseDatos.SelectedIndex <> -1 Then

                'Intenta identificar si hay una conexión previa
                Try
                    If cn.State = ConnectionState.Open Then cn.Close()
                    m_strBaseDatos = ItemData(cboBaseDatos)
                    m_strServidor = ItemData1(cboBaseDatos)
                    If m_strBaseDatos.Trim.Length = 0 Or m_strServidor.Trim.Length = 0 Then
                        Exit Sub
                    End If
                    g_strNombreServidor = f_strNombreServidor(m_strServidor)
                    g_strBaseDatos = m_strBaseDatos

                    cboBaseDatos.Focus()
                    If Not HacerPing(g_strNombreServidor, False) Then
                        strMsg = "No se ha podido establecer conexión con <" & g_strNombreServidor & ">, verifique el nombre del host(servidor) o que el mismo se encuentre iniciado o conectado en la red. " & vbCrLf & "" & vbCrLf
                        strMsg = strMsg & "Para corregir el nombre o la dirección IP del equipo remoto haga clic en el botón CONEXIÓN..."
                        MessageBox.Show(strMsg, "Error en Conexión", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    If m_strBaseDatos.Length = 0 Then
                        strMsg = "Base de datos inválida." & vbCrLf & "" & vbCrLf
                        strMsg = strMsg & "Para corregir el nombre de la base de datos haga clic en el botón CONEXIÓN..."
                        MessageBox.Show(strMsg, "Error en Conexión", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    If cboBaseDatos.SelectedIndex = -1 Then Exit Sub

                    ' The ServidorLicencias app setting is the data source for g_strConexion1,
                    ' which always uses the gerencie catalog.
                    Dim sRemoto = System.Configuration.ConfigurationManager.AppSettings("ServidorLicencias")

                    'Crea las cadenas de conexión de acuerdo al servidor'
                    Select Case g_strTipoServidor
                        Case "SQL SERVER"
                            If m_strServidor = "localhost" Then
                                ' On builds below 9200, Ejecutar is run again so txtbase holds the
                                ' last token of the instance info, and that token is appended to
                                ' the local named-pipe prefix. Newer builds read the server name
                                ' from db\versionsql.txt beside the application. If that file is
                                ' missing, the message is shown and the Data Source stays empty.
                                If Val(Environment.OSVersion.Version.Build) < 9200 Then 'Windows menor a 8
                                    Ejecutar()
                                    strServidor = "np:\\." & txtbase.Text
                                Else 'Windows 8 O superior
                                    Dim sPath As String = My.Application.Info.DirectoryPath & "\..\db\versionsql.txt"
                                    If System.IO.File.Exists(sPath) Then
                                        strServidor = System.IO.File.ReadAllText(sPath)
                                    Else
                                        MessageBox.Show("El archivo no existe en la ruta especificada.")
                                    End If
                                End If

                                'local
                                g_strConexion = "Data Source=" & strServidor & _
                                            ";Initial Catalog=" & m_strBaseDatos & _
                                            ";Persist Security Info=False;Integrated Security=false;" & _
                                            "User ID=" & g_strInicioSesion & _
                                            ";Password=" & g_strPWD & _
                                            ";Connect Timeout=" & m_strTimpoSegundosConexion & ";"

                                'Remoto
                                g_strConexion1 = "Data Source=" & sRemoto & _
                                            ";Initial Catalog=gerencie" & _
                                            ";Persist Security Info=False;Integrated Security=false;" & _
                                            "User ID=" & g_strInicioSesion & _
                                            ";Password=" & g_strPWD & _
                                            ";Connect Timeout=" & m_strTimpoSegundosConexion & ";"

                            ElseIf m_strServidor = "203.0.113.20" Then
                                g_strConexion = "Data Source=" & m_strServidor & ";Initial Catalog=" & m_strBaseDatos & _
                                                ";Integrated Security=false;User ID=" & g_strInicioSesionnube & ";Password=" & g_strPwdnube & _
                                                ";Connect Timeout=" & m_strTimpoSegundosConexion & ";"
                            Else
                                'privado
                                g_strConexion = "Data Source=" & m_strServidor & _
                                            ";Initial Catalog=" & m_strBaseDatos & _
                                            ";Persist Security Info=False;Integrated Security=false;" & _
                                            "User ID=" & g_strInicioSesion & _
                                            ";Password=" & g_strPWD & _
                                            ";Connect Timeout=" & m_strTimpoSegundosConexion & ";"
                                'Remoto
                                g_strConexion1 = "Data Source=" & sRemoto & _
                                            ";Initial Catalog=gerencie" & _
                                            ";Persist Security Info=False;Integrated Security=false;" & _
                                            "User ID=" & g_strInicioSesion & _
                                            ";Password=" & g_strPWD & _
                                            ";Connect Timeout=" & m_strTimpoSegundosConexion & ";"
                            End If
                        ' PostgreSQL and Firebird servers get only g_strConexion, with the timeout
                        ' used as the connection lifetime.
                        Case "POSTGRESQL"
                            g_strConexion = "Host=" & m_strServidor & _
                                        ";User Id=" & g_strInicioSesion & _
                                        ";Password=" & g_strPWD & _
                                        ";Database=" & m_strBaseDatos & _
                                        ";Connection Lifetime=" & m_strTimpoSegundosConexion & ";"
                        Case "FIREBIRDSQL"
                            g_strConexion = "Server=" & m_strServidor & _
                                        ";User=" & g_strInicioSesion & _
                                        ";Password=" & g_strPWD & _
                                        ";Database=" & m_strBaseDatos & _
                                        ";CHARACTER SET=UTF8" & _
                                        ";Connection lifetime=" & m_strTimpoSegundosConexion & ";"
                    End Select

                    ' Before the form is shown, only the connection strings are prepared; no
                    ' thread is started.
                    If m_blnPrimeraVez Then
                        Exit Sub
                    End If
                    ActDesFormulario(False)
                    With m_tltMensajeProgreso
                        .Active = True
                        .AutomaticDelay = 500
                        .AutoPopDelay = 5000
                        .InitialDelay = 500
                        .ShowAlways = True
                        .ToolTipIcon = ToolTipIcon.Info
                        .ToolTipTitle = "Conexión Remota"
                        strMsg = "* Conectando con equipo remoto <" & m_strServidor & ">. " & vbCrLf
                        strMsg = strMsg & "* Tiempo para establecer la conexión: " & m_strTimpoSegundosConexion & " Seg." & vbCrLf
                        strMsg = strMsg & "* Si no hay enlace, contacte al administrador de la red. "
                        .SetToolTip(pgb, strMsg)
                        ' The tooltip point is the bar's own Left and Top minus 200 and 300. For
                        ' example, a bar at Left 20, Top 320 gives the point (-180, 20).
                        pt = New Point(pgb.Left - 200, pgb.Top - 300)
                        .Show(strMsg, pgb, pt)
                    End With
                    ' Val turns the timeout into the bar's step count, for example 60 steps.
                    pgb.Maximum = Val(m_strTimpoSegundosConexion)
                    pgb.Value = 0
                    tmr.Enabled = True
                    pgb.Visible = True
                    m_blnTerminaHilo = False
                    Hilo = New System.Threading.Thread(AddressOf AbrirConexion)
                    ' Cross-thread checks are off while the worker runs; both of its completion
                    ' paths turn them back on.
                    Control.CheckForIllegalCrossThreadCalls = False
                    Hilo.Start()
                    cboBaseDatos.Focus()
                Exit Sub

                Catch ex As Exception
                    ActDesFormulario(True)
                    tmr.Enabled = False
                    pgb.Visible = False
                    m_blnNoConexion = True
                    MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine &
                                    "Origen: " & ex.Source & " " & vbNewLine & vbNewLine &
                                    "Descripción: " & vbNewLine & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.Visible = True
                    cboBaseDatos.Focus()
                    Control.CheckForIllegalCrossThreadCalls = True
                End Try
            End If
        End If
        Exit Sub
    End Sub
    Private Sub cboAño_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAño.Enter
        AsteriscoTop(lblAño)
    End Sub

    Private Sub cboAño_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAño.Leave
        AsteriscoTop(lblAño, False)
    End Sub

    Private Sub cboAño_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboAño.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            txtUsuario.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Publishes the chosen year to the three year globals. Text longer than four characters is
    ''' treated as a label whose year is taken from ItemData; shorter text is the year itself, for
    ''' example "2021" gives 2021 in all three. An empty list resets all three to 0. No selection
    ''' resets two of them but keeps g_intAño.
    ''' </summary>
    Private Sub cboAño_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAño.SelectedIndexChanged
        With cboAño
            If .Items.Count = 0 Then
                g_intAñoTrabajo = 0
                g_intAñoActual = 0
                g_intAño = 0
            ElseIf .Text = "" Or .SelectedIndex = -1 Then
                g_intAñoTrabajo = 0
                g_intAñoActual = 0
            Else

                If .Text.Trim.Length > 4 Then
                    g_intAñoTrabajo = f_Val(ItemData(cboAño))
                    g_intAñoActual = g_intAñoTrabajo
                    g_intAño = g_intAñoTrabajo
                Else
                    g_intAñoTrabajo = f_Val(cboAño.Text)
                    g_intAñoActual = g_intAñoTrabajo
                    g_intAño = g_intAñoTrabajo
                End If
            End If
        End With
    End Sub

    Private Sub txtUsuario_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.TextChanged
        btnAceptar.Enabled = txtUsuario.TextLength > 0
    End Sub

    ''' <summary>
    ''' Shows the sys picture for the sys login and the default picture otherwise. It then fills the
    ''' full name only when a connection is up, a database and entity are selected, and seg_usuario
    ''' exists; any failed guard leaves the label blank. The name is matched lower-cased and shown
    ''' upper-cased.
    ''' </summary>
    Private Sub txtUsuario_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.Leave
        On Error GoTo intError
        AsteriscoTop(lblUsuario, False)
        lblNombresCompletos.Text = ""
        picUsuario.Image = Nothing
        If txtUsuario.TextLength = 0 Then
            picUsuario.Image = picUsuario.ErrorImage
        Else
            If txtUsuario.Text.ToLower = "sys" Then
                picUsuario.Image = picUsuario.InitialImage
            Else
                picUsuario.Image = picUsuario.ErrorImage
            End If
        End If
        If m_blnNoConexion Then : Exit Sub : End If
        If m_strBaseDatos.Trim.Length = 0 Then : Exit Sub : End If
        If String.IsNullOrEmpty(g_strConexion) Then : Exit Sub : End If
        If g_strConexion Is Nothing Then : Exit Sub : End If
        If cboBaseDatos.Items.Count = 0 Then : Exit Sub : End If
        If cboBaseDatos.SelectedIndex = -1 Then : Exit Sub : End If
        If Not f_blnTablaExiste("seg_usuario", g_strConexion) Then : Exit Sub : End If
        lblNombresCompletos.Text = f_strCampo("seg_usuario", "nom_completo", "lower(nom_usuario)='" & txtUsuario.Text.ToLower.Replace("'", "''") & "'", g_strConexion).ToUpper
    Exit Sub
intError:f_blnError("")
    End Sub

    Private Sub txtUsuario_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.Enter
        lblNombresCompletos.Text = ""
        AsteriscoTop(lblUsuario)
    End Sub

    Private Sub txtUsuario_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUsuario.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            txtContraseña.Focus()
        End If
    End Sub

    Private Sub txtContraseña_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContraseña.Enter
        AsteriscoTop(lblContraseña)
    End Sub

    Private Sub txtContraseña_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContraseña.Leave
        AsteriscoTop(lblContraseña, False)
    End Sub

    Private Sub txtContraseña_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtContraseña.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            ' Enter moves to Aceptar when it is enabled, which requires a typed user name, and
            ' otherwise to Cancelar.
            If btnAceptar.Enabled Then btnAceptar.Focus() Else btnCancelar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' One shared asterisk label marks the focused field. It is moved to the Top of that field's
    ''' caption label on Enter and hidden on Leave.
    ''' </summary>
    Private Sub AsteriscoTop(ByVal ObjetoTop As Label, Optional ByVal EsEnter As Boolean = True)
        Select Case EsEnter
            Case True
                lblAsterisco.Visible = True
                lblAsterisco.Top = ObjetoTop.Top
            Case Else
                lblAsterisco.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Opens frmReconexion modally with its reconnect button hidden.
    ''' </summary>
    Private Sub picLogin_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLogin.DoubleClick
        With frmReconexion
            .btnReconectar.Visible = False
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' c is Static, so it keeps counting across ticks. Each tick appends character c-1 of the
    ''' message, so a message of N characters takes N ticks. When c reaches the length, the timer
    ''' stops and focus returns to the entity combo.
    ''' </summary>
    Private Sub tmrAnimarTexto_Tick(sender As Object, e As EventArgs) Handles tmrAnimarTexto.Tick
        Static c As Integer
        With lblMensajeIniciarSesion
        End With
        c = c + 1
        lblMensajeIniciarSesion.Text += m_strMesnsaje.Substring(c - 1, 1)
        If c = m_strMesnsaje.Length Then
            tmrAnimarTexto.Enabled = False
            cboBaseDatos.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Advances the bar one step per tick but never lets it reach Maximum: a step that would hit it
    ''' is undone. With 60 steps the bar waits at 59 until the worker finishes. Once
    ''' m_blnTerminaHilo is set, a live thread is aborted, the bar is hidden and the form
    ''' re-enabled. The timer stops only if no connection error is flagged.
    ''' </summary>
    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        If Not m_blnErrorConexion Then
            If pgb.Value < pgb.Maximum Then
                pgb.Value += 1
                If pgb.Value = pgb.Maximum Then
                    pgb.Value = pgb.Value - 1
                End If
            End If
        End If
        If m_blnTerminaHilo Then
            If Hilo.IsAlive Then Hilo.Abort()
            pgb.Visible = False
            ActDesFormulario(True)
            If Not m_blnErrorConexion Then
                tmr.Enabled = False
                cboBaseDatos.Focus()
                m_blnErrorConexion = False
            End If
        End If
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("www.empresa.example")
    End Sub

    Private Sub lblTitulo_Click(sender As Object, e As EventArgs) Handles lblTitulo.Click

    End Sub

    Private Sub lblNombresCompletos_Click(sender As Object, e As EventArgs) Handles lblNombresCompletos.Click

    End Sub

    ''' <summary>
    ''' Runs sqllocaldb info and start hidden, with output redirected, and parses the output of the
    ''' info process in both branches. The x86 branch finds sqllocaldb.exe by name; the x64 branch
    ''' uses the full install path in the literal. The raw output goes to textbox1, and the last
    ''' non-blank token is stored in txtbase.
    ''' </summary>
    Private Sub Ejecutar()

        If f_strArquitecturaOS() = "x86" Then


            Dim qury As String = "info v11.0"		 'Query
            Dim query1 As String = "sqllocaldb.exe"			 'Query
            Dim start As String = "start v11.0"		 'Query	
            Dim start1 As String = "sqllocaldb.exe"			 'Query
            Dim startInfo As New ProcessStartInfo(query1, qury)
            Dim startInfo1 As New ProcessStartInfo(start1, start)
            startInfo.UseShellExecute = False

            startInfo1.UseShellExecute = False

            startInfo.ErrorDialog = False

            startInfo1.ErrorDialog = False

            startInfo.CreateNoWindow = True
            startInfo1.CreateNoWindow = True
            startInfo.RedirectStandardOutput = True

            startInfo1.RedirectStandardOutput = True

            Try
                'Iniciamos proceso
                Dim proc As Process = Process.Start(startInfo)

                Dim proc1 As Process = Process.Start(startInfo1)
                'Capturamos la salida del flujo estándar
                Dim sOut As StreamReader = proc.StandardOutput

                Dim sOut1 As StreamReader = proc1.StandardOutput
                'Leemos la salida del flujo
                Dim sRes As String = sOut.ReadToEnd()

                Dim sRes1 As String = sOut.ReadToEnd()
                'Cerramos flujo de salida
                sOut.Close()
                'Mostramos resultado por pantalla
                textbox1.Text = sRes
                Dim texto As String = textbox1.Text
                ' Splits on space, comma, period, colon and tab; the loop keeps overwriting
                ' txtbase, so the last non-blank token wins. For example, "Name: A, Owner: B"
                ' gives B.
                Dim palabra() As String = texto.Split(New Char() {" "c, ","c, "."c, ":"c, vbTab})
                For Each parte As String In palabra
                    If parte.Trim <> "" Then
                        txtbase.Text = parte
                    End If
                Next
            Catch ex As Exception
                ' If a process fails to start, the exception message goes to textbox1 and txtbase
                ' keeps its previous value.
                textbox1.Text = ex.Message
            End Try
        ElseIf f_strArquitecturaOS() = "x64" Then

            Dim qury As String = "info v11.0"		 'Query
            Dim query1 As String = "C:\Program Files\Microsoft SQL Server\110\Tools\Binn\sqllocaldb.exe"		 'Query
            Dim start As String = "start v11.0"		 'Query	
            Dim start1 As String = "C:\Program Files\Microsoft SQL Server\110\Tools\Binn\sqllocaldb.exe"		 'Query
            Dim startInfo As New ProcessStartInfo(start1, start)
            Dim startInfo1 As New ProcessStartInfo(query1, qury)
            startInfo.UseShellExecute = False

            startInfo1.UseShellExecute = False

            startInfo.ErrorDialog = False

            startInfo1.ErrorDialog = False

            startInfo.CreateNoWindow = True
            startInfo1.CreateNoWindow = True
            startInfo.RedirectStandardOutput = True

            startInfo1.RedirectStandardOutput = True

            Try
                'Iniciamos proceso
                Dim proc As Process = Process.Start(startInfo)
                Dim proc1 As Process = Process.Start(startInfo1)
                'Capturamos la salida del flujo estándar
                Dim sOut As StreamReader = proc.StandardOutput
                Dim sOut1 As StreamReader = proc1.StandardOutput
                'Leemos la salida del flujo
                Dim sRes As String = sOut1.ReadToEnd()
                Dim sRes1 As String = sOut1.ReadToEnd()
                'Cerramos flujo de salida
                sOut1.Close()
                'Mostramos resultado por pantalla
                textbox1.Text = sRes
                Dim texto As String = textbox1.Text
                ' Same tokenising as the x86 branch. The parsed text is again the info process
                ' output, read here from sOut1.
                Dim palabra() As String = texto.Split(New Char() {" "c, ","c, "."c, ":"c, vbTab})
                For Each parte As String In palabra
                    If parte.Trim <> "" Then
                        txtbase.Text = parte

                    End If
                Next
            Catch ex As Exception
                textbox1.Text = ex.Message
            End Try
        End If
    End Sub


End Class
