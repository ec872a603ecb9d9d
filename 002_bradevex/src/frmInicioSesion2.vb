' Runs the login screen: it starts a local SQL Server LocalDB instance, finds the embedded
' Firebird client for the OS architecture, and reads a local Firebird catalog of entities
' (database plus server) into cboBaseDatos. Choosing an entity builds g_strConexion for the active
' server type. A worker thread running AbrirConexion then opens cn and fills the year combo, while
' tmr advances a progress bar and watches m_blnTerminaHilo to tear the attempt down. Accepting
' validates the inputs, makes sure the usuario_activo column and its view exist, and compares the
' MD5 of the password. On success it stores the user in globals and shows mdinomina. The schema
' helpers switch on g_strTipoServidor between INFORMATION_SCHEMA and Firebird RDB$ system tables.
Imports System.Data
Imports System.Data.DataRow
Imports SySObjects
Imports SySObjects.SqlS
Imports SySObjects.pg
Imports SySObjects.Variables
Imports SySObjects.Red
Imports bradevex.Fb
Imports FirebirdSql.Data.FirebirdClient

Class frmInicioSesion2

    ''' <summary>
    ''' Connection timeout in seconds, although the prefix says string. The same number goes into
    ''' Connect Timeout or Connection Lifetime in the connection strings, into the tooltip text, and
    ''' into the progress bar maximum.
    ''' </summary>
    Dim m_strTimpoSegundosConexion As Integer = 60
    ''' <summary>
    ''' Set to True by both callbacks in AbrirConexion and reset to False just before each worker
    ''' starts. tmr_Tick polls it to stop the worker and re-enable the form.
    ''' </summary>
    Dim m_blnTerminaHilo As Boolean = False
    ''' <summary>
    ''' m_strRutaFb is assigned only by RutaFirebird and supplies the client library folder for the
    ''' catalog connection. m_strServidor holds the server of the selected entity, taken from its
    ''' secondary item data.
    ''' </summary>
    Dim m_strServidor, m_strWindows, m_strRutaFb As String
    ''' <summary>
    ''' Starts True. It becomes False after the catalog loads and again after a successful
    ''' AbrirConexion. It goes back to True on every entity change and on connection failure. While
    ''' it is True, f_blnDatosCorrectos refuses to log in and txtUsuario_Leave skips the full-name
    ''' lookup.
    ''' </summary>
    Dim m_blnNoConexion As Boolean = True
    Dim m_strBaseDatos As String = ""
    ''' <summary>
    ''' Text typed out one character per tick of tmrAnimarTexto.
    ''' </summary>
    Dim m_strMesnsaje As String = "Ingrese el usuario y contraseña para iniciar sesión"
    ''' <summary>
    ''' Stays True through Load, so an entity selected during loading only builds the connection
    ''' string and starts no worker. The Shown handler clears it before selecting the first entity,
    ''' which is what launches the first connection attempt.
    ''' </summary>
    Dim m_blnPrimeraVez As Boolean = True
    ''' <summary>
    ''' True only while the failure callback of AbrirConexion runs. During that time tmr_Tick stops
    ''' advancing the bar and keeps the timer alive.
    ''' </summary>
    Dim m_blnErrorConexion As Boolean = False
    ''' <summary>
    ''' When True, the years come from anno_trabajo or contabilidad. When False, the server's
    ''' current year is used and the combo is locked.
    ''' </summary>
    Dim m_blnRequiereAño As Boolean = True
    ''' <summary>
    ''' False here, so the check that a user is linked to a third party in f_blnConexionExitosa does
    ''' not run unless this value changes.
    ''' </summary>
    Dim m_blnRequiereusuarioEnlazadoTercero As Boolean = False
    ''' <summary>
    ''' Worker thread that runs AbrirConexion, created anew for each connection attempt.
    ''' </summary>
    Dim Hilo As Threading.Thread
    ''' <summary>
    ''' Balloon shown beside pgb during a connection attempt. Both outcomes of AbrirConexion
    ''' deactivate it.
    ''' </summary>
    Dim m_tltMensajeProgreso As New System.Windows.Forms.ToolTip

#Region "Conexiones"
    ''' <summary>
    ''' Builds the status text for the picLogin tooltip from the computer name, g_strNombreServidor
    ''' and g_strBaseDatos. Example: computer PC1, server srv and database nomina give "PC1
    ''' --&gt;SRV (nomina)". The same database on server PC1 gives "Conexión Local - pc1 (nomina)".
    ''' An empty database name leaves two trailing spaces instead of parentheses.
    ''' </summary>
    Friend Function ConexionA() As String
        Dim BaseDatos As String = ""
        ' Until a server name is known, only the not-connected message is returned, with no
        ' database suffix.
        If g_strNombreServidor.Length = 0 Then
            Return SystemInformation.ComputerName.ToUpper + ": Conexión no establecida..."
        End If
        If SystemInformation.ComputerName.ToUpper = g_strNombreServidor.ToUpper Then
            ConexionA = "Conexión Local - " & SystemInformation.ComputerName.ToLower
        Else
            ConexionA = SystemInformation.ComputerName.ToUpper + " -->" + g_strNombreServidor.ToUpper
        End If

        ConexionA += If(g_strBaseDatos.Length <> 0, " (", " ") + g_strBaseDatos + If(g_strBaseDatos.Length <> 0, ")", " ")
    End Function
    ''' <summary>
    ''' Must run before InformacionBaseDatos, which builds the client library path from m_strRutaFb.
    ''' An architecture other than x86 or x64 leaves the path and lblWindows unchanged.
    ''' </summary>
    Private Sub RutaFirebird()
        'Obtiene la ruta de los archivos firebird (EXE y DLL) instalados en la carpeta de la app + carpeta firebird
        Dim strRutaFbxx As String = ""

        strRutaFbxx = My.Application.Info.DirectoryPath 'carpeta de instalación de la app
        If f_strArquitecturaOS() = "x86" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x86" 'ruta en la carpeta de la app
            lblWindows.Text = "Windows x86"
        ElseIf f_strArquitecturaOS() = "x64" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x64" 'ruta en la carpeta de la app
            lblWindows.Text = "Windows x64"
        End If

    End Sub

    ''' <summary>
    ''' Loads the entity list from the servidor_db table of the sys_apolo.gdb file, opened with the
    ''' embedded Firebird server. Each item shows descripcion and carries base_datos and servidor as
    ''' item data. Pass True after the connection dialog to select the first entity at once; that
    ''' selection fires cboBaseDatos_SelectedIndexChanged, which starts a connection attempt.
    ''' </summary>
    Private Sub InformacionBaseDatos(Optional ByVal EsPropiedadConexion As Boolean = False)
        Dim i As Object
        ' Resume Next lets the reset continue when cnFb was never opened.
        On Error Resume Next

        cnFb.Close()
        cboBaseDatos.Items.Clear()
        ' Clearing the items fires SelectedIndexChanged, which marks the form not connected and
        ' exits early because the list is empty.
        cboBaseDatos.SelectedIndex = -1

        On Error GoTo 0
        On Error GoTo L0

        ' Pooling is off and the server type is Embedded, so the catalog is read in-process
        ' through fbembed.dll from the architecture folder chosen by RutaFirebird.
        g_strFb = "pooling=False;initial catalog=" & My.Application.Info.DirectoryPath & "\..\firebird\sys_apolo.gdb" & _
        ";character set=UNICODE_FSS;connection lifetime=30;server type=Embedded;user id=SYSDBA;" & _
                      "password=" & g_strPwdFb & ";client library=" & m_strRutaFb & "\fbembed.dll"

        cnFb.ConnectionString = g_strFb
        cnFb.Open()


        'Informacion del servidor y base de datos de Firebird
        Call Fb.LlenarObjeto("servidor_db", "descripcion", "base_datos,  servidor", "", _
         "", cboBaseDatos, g_strFb)

        ' With False, no item is selected after the Clear, so the entity values are read later by
        ' SelectedIndexChanged rather than here.
        If cboBaseDatos.Items.Count > 0 Then
            If EsPropiedadConexion Then
                cboBaseDatos.SelectedIndex = 0
            End If
            If cboBaseDatos.Items.Count = 0 Or cboBaseDatos.SelectedIndex = -1 Then
            Else
                m_strBaseDatos = ItemData(cboBaseDatos)
                m_strServidor = ItemData1(cboBaseDatos)
            End If
        End If
        ' Runs even when nothing is selected, so it then uses whatever m_strServidor already held.
        g_strNombreServidor = f_strNombreServidor(m_strServidor)

        ' Only records that the catalog loaded. A later entity change sets the flag back to True
        ' until the worker connects.
        m_blnNoConexion = False
        tTip.SetToolTip(picLogin, ConexionA() + " - Tiempo de Espera para Conexión: " + CStr(m_strTimpoSegundosConexion) + " Seg.")
        Exit Sub

' Any failure in opening or reading the catalog ends here, after f_blnError, and leaves
' m_blnNoConexion unchanged.
L0:
        i = f_blnError()


    End Sub

    ''' <summary>
    ''' Ordered login checks. The first one that fails shows a message, moves focus to the control
    ''' involved and leaves the function with its default False. The order matters: connection state
    ''' and g_strConexion are checked before the schema is queried, and seg_usuario is confirmed to
    ''' exist before the user is looked up. Example: with an entity and year chosen but an empty
    ''' user box, the user-name message appears and focus goes to txtUsuario.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If m_blnNoConexion Then
            MessageBox.Show("No se ha podido establecer conexión con <" + m_strServidor + ">, verifique el nombre del host(equipo remoto/servidor), que el host se encuentre encendido o conectado a la red. " + vbNewLine + vbNewLine + _
            "También, verifique el estado de todos los elementos de la red (cables, switches, router, etc.) o comuníquese con el administrador de la red. " + vbNewLine + vbNewLine + _
            "Para corregir el nombre o la dirección IP del equipo remoto haga clic en el botón <CONEXIÓN...>.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboBaseDatos.Focus()
            Exit Function
        End If
            If cboBaseDatos.SelectedIndex = -1 Then
                MessageBox.Show("Seleccione la entidad.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboBaseDatos.Focus()
                Exit Function

            ElseIf cboAño.SelectedIndex = -1 Then
                MessageBox.Show("Seleccione el año.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboAño.Focus()
                Exit Function

            ElseIf String.IsNullOrEmpty(g_strConexion) Then
                MessageBox.Show("No se ha generado la cadena de conexión.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
                cboBaseDatos.Focus()
                Exit Function

            ElseIf Not f_blnTablaExiste("seg_usuario", g_strConexion) Then
                MessageBox.Show("No es una base de datos válida de Empresa Ejemplo S.A.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
                cboBaseDatos.Focus()
                Exit Function

            ElseIf txtUsuario.TextLength = 0 Then
                MessageBox.Show("Ingrese el nombre de usuario/login de acceso.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtUsuario.Focus()
                Exit Function

            ElseIf txtContraseña.TextLength = 0 Then
                MessageBox.Show("Ingrese la contraseña de acceso.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtContraseña.Focus()
                Exit Function

            ElseIf m_strBaseDatos.Length = 0 Then
                MessageBox.Show("No se ha encontrado el nombre de la base de datos." + vbNewLine + vbNewLine + "Para corregir el nombre o la dirección IP del equipo remoto haga clic en el botón CONEXIÓN...", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                btnOpcionesRed.Focus()
                Exit Function

            ElseIf Not f_blnEncontrado("seg_usuario", "nom_usuario ='" & txtUsuario.Text.ToLower.Replace("'", "''") & "'", "nom_usuario", g_strConexion) Then
                MessageBox.Show("El usuario no se encuentra registrado.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtUsuario.Focus()
                Exit Function

            Else
                Return True
            End If


    End Function

    ''' <summary>
    ''' Returns True only when seg_usuario has a row whose name and usuario_activo flag match
    ''' case-insensitively, with the flag being s or S. Otherwise it shows a message and returns
    ''' False. The local flag is never changed, so every success path returns True.
    ''' </summary>
    Private Function f_blnUsuarioActivo() As Boolean
        Dim cadenaSQL As String
        Dim dtUsuarioActivo As DataTable
        Dim m_blnUsuarioActivo As Boolean = True

        ' Ensures the usuario_activo column exists before the query below names it; on databases
        ' without it the query could not run. The overload is chosen from the declared type of cn.
        CrearCampoUsuarioActivo(cn, g_strConexion)

        cadenaSQL = "SELECT * FROM seg_usuario WHERE lower(nom_usuario) ='" & txtUsuario.Text.ToLower.Replace("'", "''") & "' AND lower(usuario_activo)='s'"
        dtUsuarioActivo = f_dtDataTable(cadenaSQL, g_strConexion)
        If dtUsuarioActivo.Rows.Count = 0 Then
            MessageBox.Show("El usuario no se encuentra activo para ingresar al sistema.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return (False)
        End If
        Return m_blnUsuarioActivo
    End Function

    ''' <summary>
    ''' Second login stage, run after f_blnDatosCorrectos and f_blnUsuarioActivo. It looks for the
    ''' user whose stored con_usuario equals MD5 of the typed password. On a match it fills the
    ''' global user name, full name and ids. Any runtime error jumps to L0 and the function returns
    ''' its default False.
    ''' </summary>
    Public Function f_blnConexionExitosa() As Boolean
        On Error GoTo L0

        Dim dtUsuario As DataTable
        Dim cadenaSQL As String

        cadenaSQL = "SELECT * FROM seg_usuario WHERE nom_usuario ='" & txtUsuario.Text.ToLower.Replace("'", "''") & "' AND con_usuario ='" & MD5(txtContraseña.Text) & "' "
        dtUsuario = f_dtDataTable(cadenaSQL, g_strConexion)

        If dtUsuario.Rows.Count = 0 Then
            MessageBox.Show("La contraseña de " & txtUsuario.Text.ToUpper & " es incorrecta.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtContraseña.Focus()
            dtCerrar(dtUsuario)
            Return False

        Else  'Hay usuario y conraseña correctas

            ' The sys login skips the third-party link check.
            If Not (txtUsuario.Text.ToLower = "sys") Then 'administrador del programa
                If m_blnRequiereusuarioEnlazadoTercero Then
                    If f_blnTablaExiste("seg_usuario_tercero", g_strConexion) Then
                        ' The link is looked up by the ide_usuario of the matched row.
                        If Not f_blnEncontrado("seg_usuario_tercero", "ide_usuario ='" & dtUsuario.Rows(0)("ide_usuario") & "'", "cod_ter", g_strConexion) Then
                            MessageBox.Show("El usuario que intenta ingresar al sistema aún no ha sido asignado a ninguna persona (tercero) activa. " & _
                            "Comuníquese con el administrador del sistema.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtUsuario.Focus()
                            Return False
                        End If
                    End If
                End If
            End If

            g_strNombreUsuario = dtUsuario.Rows(0)("nom_usuario")
            g_strNombreCompleto = f_strNulo(dtUsuario.Rows(0)("nom_completo"))
            g_intIdeUsuario = dtUsuario.Rows(0)("ide_usuario")
            ' The same id is kept in a second global of a wider type.
            g_lngIdeUsuario = g_intIdeUsuario
            f_blnConexionExitosa = True

            dtCerrar(dtUsuario)
        End If
        Exit Function

L0:
        Dim msg As String = f_blnError()
    End Function

    ''' <summary>
    ''' Enables or disables the whole login panel and its buttons together. On enabling, Accept
    ''' stays disabled while the user box is empty, the same rule txtUsuario_TextChanged applies.
    ''' </summary>
    Private Sub ActDesFormulario(ByVal Activa As Boolean)
        Panel1.Enabled = Activa

        btnAceptar.Enabled = Activa
        If Activa = True Then
            cboBaseDatos.Focus()
            btnAceptar.Enabled = If(txtUsuario.TextLength > 0, True, False)
        End If

        btnCancelar.Enabled = Activa
        btnOpcionesRed.Enabled = Activa

    End Sub

    ''' <summary>
    ''' Runs on Hilo. cn.Open can block for up to the timeout, so it is done off the UI thread, and
    ''' all control updates are then marshalled back through Me.Invoke. Both the success and failure
    ''' callbacks set m_blnTerminaHilo so tmr_Tick cleans up, and both restore cross-thread
    ''' checking.
    ''' </summary>
    Private Sub AbrirConexion()
        Dim blnTablaExiste As Boolean = False

        Try
            cn.ConnectionString = g_strConexion
            cn.Open()

            Me.Invoke(Sub()
                          blnTablaExiste = False
                          ' Year source, in order: anno_trabajo (after ensuring its rango_regalias
                          ' column), then the distinct anno_con values of contabilidad, newest
                          ' first. blnTablaExiste here marks the fallback case, not a found table.
                          If m_blnRequiereAño Then
                              If f_blnTablaExiste("anno_trabajo", g_strConexion) Then
                                  ' The overload is chosen from the declared type of cn. It adds
                                  ' rango_regalias to anno_trabajo if that column is missing.
                                  Call CrearCampoRangoRegalias(cn, g_strConexion)
                                  Call SqlS.LlenarObjeto("anno_trabajo", "anno_trabajo.anno_trabajo", "anno_trabajo", "", "anno_trabajo.anno_trabajo DESC ", cboAño, g_strConexion, 0)
                              ElseIf f_blnTablaExiste("contabilidad", g_strConexion) Then
                                  Call SqlS.LlenarObjeto("contabilidad", "distinct anno_con", "", "", "anno_con DESC", cboAño, g_strConexion, 0)
                              Else
                                  blnTablaExiste = True
                              End If
                          Else
                              blnTablaExiste = True
                          End If

                          If blnTablaExiste = True Then
                              ' Fallback: the server's current year becomes the only item. It is
                              ' selected and the combo disabled, so the user cannot choose another
                              ' year.
                              g_dtmFechaServidor = f_dtmFechaServidor(g_strConexion)
                              cboAño.Items.Add(g_dtmFechaServidor.Year)
                              cboAño.SelectedIndex = 0
                              cboAño.Enabled = False
                          End If

                          tTip.SetToolTip(picLogin, ConexionA() & " - Tiempo de Espera para Conexión: " & CStr(m_strTimpoSegundosConexion) & " Seg.")
                          m_blnNoConexion = False
                          Cursor.Current = Cursors.Arrow
                          pgb.Visible = False
                          m_tltMensajeProgreso.Active = False
                          ActDesFormulario(True)
                          cboBaseDatos.Focus()
                          ' Signals tmr_Tick that the worker has finished.
                          m_blnTerminaHilo = True
                          ' Restores the check that was switched off before the thread started.
                          Control.CheckForIllegalCrossThreadCalls = True
                      End Sub)

        Catch ex As Exception
            ' Failure path. The form is hidden while the message box is up, and m_blnErrorConexion
            ' stays True meanwhile, so tmr_Tick neither advances the bar nor stops the timer. The
            ' flag is cleared after the form reappears, and a later tick then disables the timer.
            Me.Invoke(Sub()
                          m_blnErrorConexion = True
                          Me.Hide()
                          m_blnTerminaHilo = True
                          m_blnNoConexion = True
                          m_tltMensajeProgreso.Active = False
                          MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & _
                          "Origen: " & ex.Source & " " & vbNewLine & vbNewLine & "Descripción: " & vbNewLine & vbNewLine & ex.Message, _
                          g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                          ActDesFormulario(True)
                          Me.Visible = True
                          Me.Focus()
                          Me.Activate()
                          cboBaseDatos.Focus()
                          m_blnErrorConexion = False
                          Control.CheckForIllegalCrossThreadCalls = True
                      End Sub)

        End Try
    End Sub
#End Region

#Region "Funciones para conocer la estructura de la DB"
    ''' <summary>
    ''' Returns True when a table of that name exists in the database of Conexion. SQL Server
    ''' matches with LIKE on the lowercased name, so _ and % act as wildcards. Firebird compares the
    ''' lowercased RDB$RELATION_NAME. For any other server type the query text stays empty; if
    ''' running it raises, control lands in L0 and the result is False.
    ''' </summary>
    Friend Function f_blnTablaExiste(ByVal NombreTabla As String, ByVal Conexion As String) As Boolean
        Dim msg As String
        On Error GoTo L0

        Dim cadenaSQL As String = ""
        Dim dtTabla As DataTable = Nothing
        f_blnTablaExiste = False
        Dim objDataRow As DataRow

        ' A blank name returns False without querying.
        If NombreTabla.Trim() = "" Then Exit Function

        Select Case g_strTipoServidor
            Case "SQL SERVER"
                cadenaSQL = "SELECT table_name as tabla" & vbTab & _
                            "FROM " & vbTab & "INFORMATION_SCHEMA.TABLES" & vbTab & _
                            "WHERE table_name LIKE '" & NombreTabla.ToLower & "' "


            Case "FIREBIRDSQL"
                cadenaSQL = "SELECT RDB$RELATION_NAME as tabla FROM RDB$RELATIONS WHERE LOWER (RDB$RELATION_NAME)='" & NombreTabla.ToLower & "' "

        End Select

        dtTabla = f_dtDataTable(cadenaSQL, Conexion)

        ' No rows gives False. So does a first row whose value f_strNulo turns into an empty
        ' string.
        If dtTabla.Rows.Count = 0 Then Exit Function

        objDataRow = dtTabla.Rows.Item(0)

        With objDataRow
            Dim strValor As String
            strValor = f_strNulo(.Item("tabla"))

            If strValor = "" Then Exit Function
            Return True

        End With

        Exit Function

L0:
        msg = f_blnError()

    End Function

    ''' <summary>
    ''' Same pattern as f_blnTablaExiste, for a column of a table. Both names must be non-blank, and
    ''' both are lowercased before being embedded.
    ''' </summary>
    Private Function f_blnCampoExiste(ByVal NombreCampo As String, ByVal NombreTabla As String, ByVal Conexion As String) As Boolean
        'Hace una búsqueda en la tabla (definida por el parámetro [NombreTabla]), retorna verdadero o falso  
        Dim msg As String
        On Error GoTo L0

        Dim cadenaSQL As String = ""
        Dim dtTabla As DataTable = Nothing
        f_blnCampoExiste = False
        Dim objDataRow As DataRow

        If NombreCampo.Trim() = "" Then Exit Function
        If NombreTabla.Trim() = "" Then Exit Function

        Select Case g_strTipoServidor
            Case "SQL SERVER"
                cadenaSQL = "SELECT column_name as campo FROM INFORMATION_SCHEMA.COLUMNS WHERE " & _
                "COLUMN_NAME LIKE '" & NombreCampo.ToLower & "' AND " & _
                "table_name='" & NombreTabla.ToLower & "'"

            Case "FIREBIRDSQL"
                cadenaSQL = "SELECT RDB$FIELD_NAME as campo FROM RDB$RELATION_FIELDS  WHERE " & _
                " lower(RDB$FIELD_NAME)='" & NombreCampo.ToLower & "' AND lower(RDB$RELATION_NAME)='" & NombreTabla.ToLower & "'"

        End Select

        dtTabla = f_dtDataTable(cadenaSQL, Conexion)

        If dtTabla.Rows.Count = 0 Then Exit Function


        objDataRow = dtTabla.Rows.Item(0)

        With objDataRow
            Dim strValor As String
            strValor = f_strNulo(.Item("campo"))

            If strValor = "" Then Exit Function
            Return True

        End With

        Exit Function

L0:
        msg = f_blnError()

    End Function

    ''' <summary>
    ''' Checks that a view exposes a column. The SQL Server query joins the views with their columns
    ''' on the table name only. The Firebird query reads RDB$RELATION_FIELDS alone, so any relation
    ''' with that name and column satisfies it.
    ''' </summary>
    Friend Function f_blnCampoVistaExiste(ByVal NombreCampo As String, ByVal NombreVista As String, ByVal Conexion As String) As Boolean
        'Hace una búsqueda en la vista (definida por el parámetro [NombreTabla]), retorna verdadero o falso  
        Dim msg As String
        On Error GoTo L0

        Dim cadenaSQL As String = ""
        Dim dtTabla As DataTable = Nothing
        f_blnCampoVistaExiste = False
        Dim objDataRow As DataRow

        If NombreCampo.Trim() = "" Then Exit Function
        If NombreVista.Trim() = "" Then Exit Function


        Select Case g_strTipoServidor
            Case "SQL SERVER"
                cadenaSQL = "SELECT INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME as campo " & _
                " FROM" & _
                "  INFORMATION_SCHEMA.views INNER JOIN INFORMATION_SCHEMA.COLUMNS ON" & _
                " INFORMATION_SCHEMA.views.TABLE_NAME=INFORMATION_SCHEMA.COLUMNS.TABLE_NAME" & _
                " WHERE  INFORMATION_SCHEMA.views.table_name LIKE '" & NombreVista.ToLower & "' AND" & vbTab & _
                " INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME LIKE '" & NombreCampo.ToLower & "' "

            Case "FIREBIRDSQL"
                cadenaSQL = "SELECT rf.RDB$Field_Name as campo FROM " & _
                " RDB$Relation_Fields RF" & _
                " WHERE LOWER(rf.RDB$Relation_Name) = '" & NombreVista.ToLower & "' AND " & _
                " lower(RF.RDB$Field_Name) = '" & NombreCampo.ToLower & "' "

        End Select

        dtTabla = f_dtDataTable(cadenaSQL, Conexion)

        If dtTabla.Rows.Count = 0 Then Exit Function


        objDataRow = dtTabla.Rows.Item(0)

        With objDataRow
            Dim strValor As String
            strValor = f_strNulo(.Item("campo"))

            If strValor = "" Then Exit Function
            Return True

        End With

        Exit Function

L0:
        msg = f_blnError()

    End Function

    ''' <summary>
    ''' The Firebird branch reads RDB$VIEW_RELATIONS, which can hold several rows per view. Any
    ''' first row with a non-empty name is enough for True.
    ''' </summary>
    Friend Function f_blnVistaExiste(ByVal NombreVista As String, ByVal Conexion As String) As Boolean
        'Hace una búsqueda en la MS OBASE SQL o FIREBIRD SQL, retorna verdadero o falso 
        Dim msg As String
        On Error GoTo L0

        Dim cadenaSQL As String = ""
        Dim dtTabla As DataTable = Nothing
        f_blnVistaExiste = False
        Dim objDataRow As DataRow

        If NombreVista.Trim() = "" Then Exit Function

        Select Case g_strTipoServidor
            Case "SQL SERVER"
                cadenaSQL = "SELECT table_name as vista FROM INFORMATION_SCHEMA.views WHERE table_name LIKE '" & NombreVista.ToLower & "' "

            Case "FIREBIRDSQL"
                cadenaSQL = "SELECT RDB$VIEW_NAME as vista FROM RDB$VIEW_RELATIONS  WHERE " & _
                " lower(RDB$VIEW_NAME)='" & NombreVista.ToLower & "' "

        End Select

        dtTabla = f_dtDataTable(cadenaSQL, Conexion)

        If dtTabla.Rows.Count = 0 Then Exit Function

        objDataRow = dtTabla.Rows.Item(0)

        With objDataRow
            Dim strValor As String
            strValor = f_strNulo(.Item("vista"))

            If strValor = "" Then Exit Function
            Return True

        End With

        Exit Function

L0:
        msg = f_blnError()

    End Function

    ''' <summary>
    ''' SQL Server schema upgrade. It opens its own connection from CadenaConexion rather than using
    ''' Conexion. It drops the imagen_programa and imagen_opcion columns if present and adds
    ''' usuario_activo to SEG_USUARIO with every existing user set to S, so nobody is locked out. It
    ''' then rebuilds VIEW_SEG_USUARIO when it must expose the new column or still lists a dropped
    ''' one. ObjetoMensaje is late-bound and only needs a Text property.
    ''' </summary>
    Friend Sub CrearCampoUsuarioActivo(ByVal Conexion As System.Data.SqlClient.SqlConnection, ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo L0

        Dim cn As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(CadenaConexion)
        Dim cm As System.Data.SqlClient.SqlCommand = cn.CreateCommand()
        cn.Open()

        Dim strCadenaSql As String = ""
        Dim EsNecesarioCrearVista As Boolean = False

        ' DoEvents lets the UI repaint between the schema steps when this runs on the UI thread.
        Application.DoEvents()

        ' The existence helpers pick their query from g_strTipoServidor, not from this overload's
        ' connection type.
        If (f_blnCampoExiste("imagen_programa", "SEG_PROGRAMA", CadenaConexion)) Then
            strCadenaSql = "ALTER TABLE SEG_PROGRAMA DROP COLUMN imagen_programa; "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()
        End If

        If (f_blnCampoExiste("imagen_opcion", "SEG_OPCION", CadenaConexion)) Then
            strCadenaSql = "ALTER TABLE SEG_OPCION DROP COLUMN imagen_opcion; "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()
        End If


        If (Not f_blnCampoExiste("usuario_activo", "SEG_USUARIO", CadenaConexion)) Then
            If Not ObjetoMensaje Is Nothing Then
                ObjetoMensaje.Text = "Creando nuevo campo..."
            End If
            Application.DoEvents()

            'PRIMERO LO CREA CON EL CLAUSULA DE NO NULO, PERO VACIO; 
            'LUEGO, ACTUALIZA EL CAMPO CON EL VALOR CORRESPONDIENTE Y POR ÚLTIMO LO ACTUALIZA
            ' CON LA CLAÚSULA DE NO NULO
            strCadenaSql = "ALTER TABLE SEG_USUARIO ADD usuario_activo varchar(1) NULL "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()

            strCadenaSql = "UPDATE SEG_USUARIO SET usuario_activo='S'"
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()

            strCadenaSql = "ALTER TABLE SEG_USUARIO ALTER COLUMN usuario_activo varchar(1) NOT NULL "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()
            EsNecesarioCrearVista = True

        End If
        Application.DoEvents()

        ' The view is also rebuilt when the column already existed but the view still shows either
        ' image column.
        If Not EsNecesarioCrearVista Then
            If (f_blnCampoVistaExiste("imagen_programa", "view_seg_usuario", CadenaConexion)) Or _
                        (f_blnCampoVistaExiste("imagen_opcion", "view_seg_usuario", CadenaConexion)) Then
                EsNecesarioCrearVista = True
            End If
        End If

        If EsNecesarioCrearVista Then
            'crear la vista de usuarios SEG_USUARIO
            If Not ObjetoMensaje Is Nothing Then
                ObjetoMensaje.Text = "Creando vista..."
            End If
            Application.DoEvents()

            ' The view is dropped first because CREATE VIEW fails when the name already exists.
            If f_blnVistaExiste("VIEW_SEG_USUARIO", CadenaConexion) Then
                strCadenaSql = "DROP VIEW VIEW_SEG_USUARIO"
                cm.CommandText = strCadenaSql
                cm.ExecuteNonQuery()
            End If

            strCadenaSql = "CREATE VIEW VIEW_SEG_USUARIO AS SELECT SEG_USUARIO.Ide_Usuario, SEG_USUARIO.Nom_Usuario, " & _
            "SEG_USUARIO.Nom_Completo, SEG_USUARIO.Con_Usuario, " & _
            " SEG_PROGRAMA.Ide_Programa, SEG_PROGRAMA.Nom_Programa, SEG_OPCION.Ide_Opcion, SEG_OPCION.Nom_Opcion, " & _
            " SEG_USUARIO.Adm_Usuario, SEG_PERMISO.Per_Select, SEG_PERMISO.Per_Insert, SEG_PERMISO.Per_Update, " & _
            " SEG_PERMISO.Per_Delete, SEG_USUARIO.usuario_activo " & _
            "FROM SEG_USUARIO INNER JOIN SEG_PERMISO ON SEG_USUARIO.Ide_Usuario = SEG_PERMISO.Ide_Usuario " & _
            "INNER JOIN SEG_OPCION ON SEG_PERMISO.Ide_Opcion = SEG_OPCION.Ide_Opcion INNER JOIN SEG_PROGRAMA ON " & _
            "SEG_OPCION.Ide_Programa = SEG_PROGRAMA.Ide_Programa "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()

        End If
        cm.Dispose()
        cn.Close()

        If Not ObjetoMensaje Is Nothing Then
            ObjetoMensaje.Text = ""
        End If
        Application.DoEvents()

        Exit Sub

' Any failed statement lands here. Statements already run stay applied, the message object shows
' the error text, and the command and connection are released.
L0:
        If Not ObjetoMensaje Is Nothing Then
            ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        End If

        Application.DoEvents()
        Dim msg As String = f_blnError()
        If Not cm Is Nothing Then cm.Dispose()
        If Not cn Is Nothing Then cn.Close()

    End Sub

    ''' <summary>
    ''' Firebird variant of the same upgrade. Firebird's DROP takes no COLUMN keyword. NOT NULL is
    ''' applied by writing RDB$NULL_FLAG in the system table instead of an ALTER COLUMN, and the
    ''' view is declared with an explicit column list.
    ''' </summary>
    Friend Sub CrearCampoUsuarioActivo(ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo L0

        Dim cn As FirebirdSql.Data.FirebirdClient.FbConnection = New FirebirdSql.Data.FirebirdClient.FbConnection(CadenaConexion)
        Dim cm As FirebirdSql.Data.FirebirdClient.FbCommand = cn.CreateCommand()
        cn.Open()

        Dim strCadenaSql As String = ""
        Dim EsNecesarioCrearVista As Boolean = False

        Application.DoEvents()


        If (f_blnCampoExiste("imagen_programa", "SEG_PROGRAMA", CadenaConexion)) Then
            strCadenaSql = "ALTER TABLE SEG_PROGRAMA DROP imagen_programa; "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()
        End If

        If (f_blnCampoExiste("imagen_opcion", "SEG_OPCION", CadenaConexion)) Then
            strCadenaSql = "ALTER TABLE SEG_OPCION DROP imagen_opcion; "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()
        End If

        If Not f_blnCampoExiste("usuario_activo", "SEG_USUARIO", CadenaConexion) Then
            If Not ObjetoMensaje Is Nothing Then
                ObjetoMensaje.Text = "Creando nuevo campo..."
            End If
            Application.DoEvents()

            'PRIMERO LO CREA CON EL CLAUSULA DE NO NULO, PERO VACIO; 
            'LUEGO, ACTUALIZA EL CAMPO CON EL VALOR CORRESPONDIENTE Y POR ÚLTIMO LO ACTUALIZA
            ' CON LA CLAÚSULA DE NO NULO
            strCadenaSql = "ALTER TABLE SEG_USUARIO  ADD USUARIO_ACTIVO VARCHAR(1); "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()

            strCadenaSql = "UPDATE SEG_USUARIO SET usuario_activo='S'"
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()

            ' Set only after the UPDATE, when no row of the new column is still null.
            strCadenaSql = "UPDATE RDB$RELATION_FIELDS SET RDB$NULL_FLAG = 1 WHERE (lower(RDB$FIELD_NAME) = 'usuario_activo') AND (lower(RDB$RELATION_NAME) = 'seg_usuario'); "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()

            EsNecesarioCrearVista = True
        End If

        Application.DoEvents()

        If Not EsNecesarioCrearVista Then
            If (f_blnCampoVistaExiste("imagen_programa", "view_seg_usuario", CadenaConexion)) Or _
                        (f_blnCampoVistaExiste("imagen_opcion", "view_seg_usuario", CadenaConexion)) Then
                EsNecesarioCrearVista = True
            End If
        End If
        If EsNecesarioCrearVista Then
            'crear la vista de usuarios SEG_USUARIO
            If Not ObjetoMensaje Is Nothing Then
                ObjetoMensaje.Text = "Creando vista..."
            End If
            Application.DoEvents()

            If f_blnVistaExiste("VIEW_SEG_USUARIO", CadenaConexion) Then
                strCadenaSql = "DROP VIEW VIEW_SEG_USUARIO;"
                cm.CommandText = strCadenaSql
                cm.ExecuteNonQuery()
            End If

            strCadenaSql = "CREATE VIEW VIEW_SEG_USUARIO( IDE_USUARIO, NOM_USUARIO, NOM_COMPLETO, CON_USUARIO, " & _
            "IDE_PROGRAMA, NOM_PROGRAMA, IDE_OPCION, NOM_OPCION, ADM_USUARIO, PER_SELECT, PER_INSERT, " & _
            "PER_UPDATE, PER_DELETE, USUARIO_ACTIVO) " & _
            "AS SELECT  seg_usuario.ide_usuario, seg_usuario.nom_usuario, seg_usuario.nom_completo, " & _
            " seg_usuario.con_usuario, seg_programa.ide_programa, seg_programa.nom_programa, " & _
            " seg_opcion.ide_opcion, seg_opcion.nom_opcion, seg_usuario.adm_usuario, " & _
            " seg_permiso.per_select, seg_permiso.per_insert, seg_permiso.per_update, " & _
            " seg_permiso.per_delete, SEG_USUARIO.USUARIO_ACTIVO" & _
            " FROM seg_usuario INNER JOIN seg_permiso ON " & _
            " seg_usuario.ide_usuario = seg_permiso.ide_usuario INNER JOIN seg_opcion ON " & _
            " seg_permiso.ide_opcion = seg_opcion.ide_opcion INNER JOIN seg_programa ON " & _
            " seg_opcion.ide_programa = seg_programa.ide_programa; "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()

        End If
        cm.Dispose()
        cn.Close()

        If Not ObjetoMensaje Is Nothing Then
            ObjetoMensaje.Text = ""
        End If
        Application.DoEvents()

        Exit Sub

' Reports the failure through ObjetoMensaje and f_blnError. Statements already run stay applied.
L0:
        If Not ObjetoMensaje Is Nothing Then
            ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        End If

        Application.DoEvents()
        Dim msg As String = f_blnError()

    End Sub

    ''' <summary>
    ''' Adds rango_regalias to anno_trabajo when it is missing. Each row's anno_trabajo value is
    ''' copied into it as text, and then the column is made NOT NULL. Example: a row whose
    ''' anno_trabajo is 7 gets rango_regalias '7'. Duplicate years are simply updated twice with the
    ''' same value. An empty table skips the loop and the column still becomes NOT NULL.
    ''' </summary>
    Friend Sub CrearCampoRangoRegalias(ByVal Conexion As System.Data.SqlClient.SqlConnection, ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        'Actualiza información en la tabla ANNO_TRABAJO
        On Error GoTo L0

        Dim cn As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(CadenaConexion)
        Dim cm As System.Data.SqlClient.SqlCommand = cn.CreateCommand()
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim dt As New System.Data.DataTable()

        cn.Open()

        Dim strCadenaSql As String = ""
        Dim EsNecesarioCrearVista As Boolean = False
        Dim i As Integer

        Application.DoEvents()

        If Not f_blnCampoExiste("rango_regalias", "anno_trabajo", CadenaConexion) Then
            If Not ObjetoMensaje Is Nothing Then
                ObjetoMensaje.Text = "Creando nuevo campo..."
            End If
            Application.DoEvents()

            'PRIMERO LO CREA CON EL CLAUSULA DE NO NULO, PERO VACIO; 
            'LUEGO, ACTUALIZA EL CAMPO CON EL VALOR CORRESPONDIENTE Y POR ÚLTIMO LO ACTUALIZA
            ' CON LA CLAÚSULA DE NO NULO
            strCadenaSql = "ALTER TABLE anno_trabajo ADD rango_regalias varchar(10) NULL "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()

            ' The years are read through a data adapter on the same connection before the
            ' row-by-row updates.
            strCadenaSql = "SELECT anno_trabajo FROM ANNO_TRABAJO "
            da = New System.Data.SqlClient.SqlDataAdapter(strCadenaSql, cn)
            da.Fill(dt)

            For i = 0 To dt.Rows.Count - 1
                strCadenaSql = "UPDATE anno_trabajo SET rango_regalias='" & dt.Rows(i)("anno_trabajo") & "' " & _
                "WHERE anno_trabajo ='" & dt.Rows(i)("anno_trabajo") & "'"
                cm.CommandText = strCadenaSql
                cm.ExecuteNonQuery()
            Next i

            strCadenaSql = "ALTER TABLE anno_trabajo ALTER COLUMN rango_regalias varchar(10) NOT NULL "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()
            da.Dispose()
        End If

        Application.DoEvents()

        cm.Dispose()
        cn.Close()

        If Not ObjetoMensaje Is Nothing Then
            ObjetoMensaje.Text = ""
        End If
        Application.DoEvents()

        Exit Sub

L0:
        If Not ObjetoMensaje Is Nothing Then
            ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        End If

        Application.DoEvents()
        Dim msg As String = f_blnError()
        ' da is checked because an error before the new column was added leaves it unassigned.
        If Not da Is Nothing Then da.Dispose()
        If Not cm Is Nothing Then cm.Dispose()
        If Not cn Is Nothing Then cn.Close()

    End Sub

    ''' <summary>
    ''' Firebird variant of the column upgrade. NOT NULL is applied by setting RDB$NULL_FLAG after
    ''' every row has been filled.
    ''' </summary>
    Friend Sub CrearCampoRangoRegalias(ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        'Hace actualizaciones en la tabla ANNO_TRABAJO 
        On Error GoTo L0

        Dim cn As FirebirdSql.Data.FirebirdClient.FbConnection = New FirebirdSql.Data.FirebirdClient.FbConnection(CadenaConexion)
        Dim cm As FirebirdSql.Data.FirebirdClient.FbCommand = cn.CreateCommand()
        Dim da As FirebirdSql.Data.FirebirdClient.FbDataAdapter
        Dim dt As New System.Data.DataTable()

        cn.Open()

        Dim strCadenaSql As String = ""
        Dim EsNecesarioCrearVista As Boolean = False
        Dim i As Integer

        Application.DoEvents()

        If Not f_blnCampoExiste("rango_regalias", "anno_trabajo", CadenaConexion) Then
            If Not ObjetoMensaje Is Nothing Then
                ObjetoMensaje.Text = "Creando nuevo campo..."
            End If
            Application.DoEvents()

            'PRIMERO LO CREA CON EL CLAUSULA DE NO NULO, PERO VACIO; 
            'LUEGO, ACTUALIZA EL CAMPO CON EL VALOR CORRESPONDIENTE Y POR ÚLTIMO LO ACTUALIZA
            ' CON LA CLAÚSULA DE NO NULO
            strCadenaSql = "ALTER TABLE anno_trabajo  ADD rango_regalias VARCHAR(10); "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()


            strCadenaSql = "SELECT anno_trabajo FROM ANNO_TRABAJO "
            da = New FirebirdSql.Data.FirebirdClient.FbDataAdapter(strCadenaSql, cn)
            da.Fill(dt)

            For i = 0 To dt.Rows.Count - 1
                strCadenaSql = "UPDATE anno_trabajo SET rango_regalias='" & dt.Rows(i)("anno_trabajo") & "' " & _
                "WHERE anno_trabajo='" & dt.Rows(i)("anno_trabajo") & "'"
                cm.CommandText = strCadenaSql
                cm.ExecuteNonQuery()
            Next i

            strCadenaSql = "UPDATE RDB$RELATION_FIELDS SET RDB$NULL_FLAG = 1 WHERE (lower(RDB$FIELD_NAME) = 'rango_regalias') AND (lower(RDB$RELATION_NAME) = 'anno_trabajo'); "
            cm.CommandText = strCadenaSql
            cm.ExecuteNonQuery()

        End If

        Application.DoEvents()

        cm.Dispose()
        cn.Close()

        If Not ObjetoMensaje Is Nothing Then
            ObjetoMensaje.Text = ""
        End If
        Application.DoEvents()

        Exit Sub

L0:
        If Not ObjetoMensaje Is Nothing Then
            ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        End If

        Application.DoEvents()
        Dim msg As String = f_blnError()

    End Sub

#End Region

    ''' <summary>
    ''' The header labels come from VersionPrograma letter codes. The user picture starts as its
    ''' ErrorImage, the same image shown for any user other than sys.
    ''' </summary>
    Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        lblTitulo.Text = VersionPrograma("D").ToUpper
        lblNombreModulo.Text = VersionPrograma("N").ToUpper
        lblMensajeTitulo.Text = VersionPrograma("C").ToUpper
        lblVersion.Text = "Versión: " + VersionPrograma("V") + " - " + TipoAdministradorBaseDatos()

        On Error Resume Next
        picUsuario.Image = picUsuario.ErrorImage
        cboBaseDatos.Focus()
        On Error GoTo 0

    End Sub


#Region "Controles"

    ''' <summary>
    ''' Load order matters. Ejecutar fills txtbase for local SQL Server connections, RutaFirebird
    ''' sets the client path, and only then can InformacionBaseDatos open the catalog. Any error
    ''' stops the chain and goes to f_blnError.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.aceptar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0

        On Error GoTo L0
        Dim proc As New Process
        Dim params As New ProcessStartInfo("cmd.exe")
        ' The shell runs the LocalDB start command through cmd without waiting for it to finish.
        params.Arguments = "/c " & Chr(34) & "sqllocaldb.exe start " & "v11.0" & " -a -b -c | sqllocaldb.exe start " & "v11.0" & Chr(34)
        proc.StartInfo = params
        proc.Start()


        Ejecutar()
        RutaFirebird()
        InformacionBaseDatos(False)
        cboBaseDatos.Focus()
        Exit Sub
L0:
        f_blnError()

    End Sub

    ''' <summary>
    ''' m_blnPrimeraVez is cleared before the first entity is selected, so that selection starts the
    ''' first background connection. The Resume Next block lets a failure here not stop the form
    ''' from showing.
    ''' </summary>
    Private Sub frmInicioSesion2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        lblMensajeIniciarSesion.Text = ""
        tmrAnimarTexto.Enabled = True
        tTip.SetToolTip(picLogin, ConexionA() & " - Tiempo de Espera para Conexión: " & CStr(m_strTimpoSegundosConexion) & " Seg.")
        m_blnPrimeraVez = False
        cboBaseDatos.Focus()
        If cboBaseDatos.Items.Count <> 0 Then
            cboBaseDatos.SelectedIndex = 0
        End If
        cboBaseDatos.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Disposes the form once it has closed.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the login form.
    ''' </summary>
    Private Sub frmInicioSesion2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape 'ESC
                Me.Close()
        End Select
    End Sub

#Region "Botones"
    ''' <summary>
    ''' Login sequence: field validation, then the active-user check (which may upgrade the schema),
    ''' then the password match. The year from the combo is used only if g_intAño is still 0. On
    ''' success the login form is hidden, not closed, and mdinomina is shown.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            If f_blnDatosCorrectos() = False Then
                Exit Sub
            End If

            If Not f_blnUsuarioActivo() Then
                Exit Sub
            Else
                If f_blnConexionExitosa() = True Then
                    If g_intAño = 0 Then g_intAño = f_Val(cboAño.Text)
                    tmrAnimarTexto.Enabled = False
                    Me.Hide()
                    mdinomina.Show()

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & _
            "Origen: " & ex.Source & " " & vbNewLine & vbNewLine & "Descripción: " & vbNewLine & vbNewLine & ex.Message, _
            g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hands the selected database to the connection dialog as its default; with no entity or no
    ''' selection it passes an empty string. On OK the catalog is reloaded and its first entity
    ''' selected, which starts a new connection. Focus then goes to the first field that still needs
    ''' input.
    ''' </summary>
    Private Sub btnOpcionesRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpcionesRed.Click
        On Error Resume Next
        Dim strBaseDatosPred As String = ""

        With frmPropiedadesConexionRed
            If cboBaseDatos.Items.Count = 0 Then
                strBaseDatosPred = ""
            ElseIf cboBaseDatos.SelectedIndex <> -1 Then
                strBaseDatosPred = ItemData(cboBaseDatos)
            Else
                strBaseDatosPred = ""
            End If

            .strBaseDatosPredeterminada = strBaseDatosPred
            If .ShowDialog() = DialogResult.OK Then
                InformacionBaseDatos(True)
            End If
            If cboAño.Enabled = True And cboAño.SelectedIndex <> -1 Then
                txtUsuario.Focus()
            ElseIf cboAño.Enabled = True And cboAño.Items.Count > 0 Then
                cboAño.Focus()
            Else
                cboBaseDatos.Focus()
            End If
        End With
        On Error GoTo 0

    End Sub

#End Region

#Region "Combobox"
    ''' <summary>
    ''' Moves the shared asterisk next to the field's label while the field has focus.
    ''' </summary>
    Private Sub cboBaseDatos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBaseDatos.Enter
        AsteriscoTop(lblEntidad, True)
    End Sub

    Private Sub cboBaseDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBaseDatos.Leave
        AsteriscoTop(lblEntidad, False)
    End Sub

    ''' <summary>
    ''' Enter moves to the year combo, or to the user box when the year is locked.
    ''' </summary>
    Private Sub cboBaseDatos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBaseDatos.KeyPress
        If e.KeyChar = Chr(13) Then
            If cboAño.Enabled = True Then
                cboAño.Focus()
            Else
                txtUsuario.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Core of the connection flow. It resets the connection flag and year list so stale years
    ''' never outlive a selection. It reads the database and server from the item data, pings the
    ''' host, and builds g_strConexion for g_strTipoServidor. Unless the form is still loading, it
    ''' disables the form, shows the progress bar and tooltip, and starts Hilo on AbrirConexion.
    ''' </summary>
    Private Sub cboBaseDatos_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboBaseDatos.SelectedIndexChanged
        Dim msgError As String = ""
        Dim pstrDireccionIPHostAlterno As String = ""
        m_blnNoConexion = True
        cboAño.Items.Clear()


        If cboBaseDatos.Items.Count = 0 Then
            Exit Sub
        End If

        If cboBaseDatos.SelectedIndex = -1 Then
            Exit Sub
        End If

        Try

            ' Closes any earlier connection so the worker can reassign its connection string.
            If cn.State = ConnectionState.Open Then cn.Close()
            m_strBaseDatos = ItemData(cboBaseDatos)
            m_strServidor = ItemData1(cboBaseDatos)

            ' An entity missing either value stops here; no connection is attempted.
            If m_strBaseDatos.Trim().Length = 0 Or m_strServidor.Trim().Length = 0 Then Exit Sub

            g_strNombreServidor = f_strNombreServidor(m_strServidor)

            g_strBaseDatos = m_strBaseDatos

            cboBaseDatos.Focus()

            ' The ping runs before any connection string is built, so an unreachable host fails
            ' quickly rather than after the timeout.
            If Not HacerPing(g_strNombreServidor, False) Then
                msgError = "No se ha podido establecer conexión con <" + g_strNombreServidor + ">, verifique el nombre del host(servidor) o que el mismo se encuentre iniciado o conectado en la red. " + vbNewLine + vbNewLine
                msgError += "Para corregir el nombre o la dirección IP del equipo remoto haga clic en el botón CONEXIÓN..."
                MessageBox.Show(msgError, "Error en Conexión", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If


            If m_strBaseDatos.Length = 0 Then
                msgError = "Base de datos inválida." + vbNewLine + vbNewLine
                msgError += "Para corregir el nombre de la base de datos haga clic en el botón CONEXIÓN..."
                MessageBox.Show(msgError, "Error en Conexión", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If cboBaseDatos.SelectedIndex = -1 Then
                Exit Sub
            End If


            Select Case g_strTipoServidor
                Case "SQL SERVER"
                    ' The match is exact and case-sensitive; any other spelling takes the SQL
                    ' login branch below.
                    If m_strServidor = "localhost" Then
                        Dim osver As OperatingSystem = System.Environment.OSVersion
                        Dim buildNumber As String = osver.Version.Build

                        ' Builds below 9200 call Ejecutar again and connect through the pipe token
                        ' it left in txtbase. Other builds use the LocalDB instance path.
                        If f_Val(buildNumber) < 9200 Then 'En Windows 7
                            Ejecutar()
                            pstrDireccionIPHostAlterno = "np:\\." & txtbase.Text
                        Else 'Windos 8 y superiores
                            pstrDireccionIPHostAlterno = "(localdb)\v11.0"
                        End If

                        g_strConexion = "Data Source=" & pstrDireccionIPHostAlterno & ";Initial Catalog=" & m_strBaseDatos & _
               ";Persist Security Info=False;Integrated Security=True" & _
               ";Connect Timeout=" & CStr(m_strTimpoSegundosConexion) & ";"

                    Else
                        g_strConexion = "Data Source=" & m_strServidor & ";Initial Catalog=" & m_strBaseDatos & _
               ";Persist Security Info=False;Integrated Security=false;User ID=" & g_strInicioSesion & _
               ";Password=" & g_strPWD & ";Connect Timeout=" & CStr(m_strTimpoSegundosConexion) & ";"
                    End If

                Case "POSTGRESQL"
                    g_strConexion = "Host=" & m_strServidor & ";User Id=" & g_strInicioSesion & _
                                    ";Password=" & g_strPWD & ";Database=" & m_strBaseDatos & _
                                    ";Connection Lifetime=" & CStr(m_strTimpoSegundosConexion) & ";"

                Case "FIREBIRDSQL"
                    g_strConexion = "Server=" & m_strServidor & ";User=" & g_strInicioSesion & _
                       ";Password=" & g_strPWD & ";Database=" & m_strBaseDatos & _
                       ";CHARACTER SET=UTF8" & ";Connection lifetime=" & CStr(m_strTimpoSegundosConexion) & ";"

            End Select

            ' During loading only the connection string is prepared.
            If m_blnPrimeraVez Then Exit Sub

            ActDesFormulario(False)
            Dim MiTooltip As System.Windows.Forms.ToolTip = m_tltMensajeProgreso
            With MiTooltip
                .Active = True
                .AutomaticDelay = 500
                .AutoPopDelay = 5000
                .InitialDelay = 500
                .ShowAlways = True
                .ToolTipIcon = ToolTipIcon.Info
                .ToolTipTitle = "Conexión Remota"

                'tips
                msgError = "* Conectando con equipo remoto <" + m_strServidor + ">. " & vbNewLine
                msgError += "* Tiempo para establecer la conexión: " & CStr(m_strTimpoSegundosConexion) & " Seg." & vbNewLine
                msgError += "* Si no hay enlace, contacte al administrador de la red. "
                .SetToolTip(pgb, msgError)
                ' The balloon position is relative to pgb. Example: pgb at Left 20 and Top 400
                ' places it at (-180, 100) in pgb's coordinates.
                Dim posicion_label As New Point(pgb.Left - 200, pgb.Top - 300)
                .Show(msgError, pgb, posicion_label)

            End With
            ' The bar's maximum equals the timeout, 60 steps by default, one per tick of tmr.
            pgb.Maximum = Val(m_strTimpoSegundosConexion)
            pgb.Value = 0
            tmr.Enabled = True
            pgb.Visible = True
            m_blnTerminaHilo = False

            Hilo = New System.Threading.Thread(AddressOf AbrirConexion)
            ' Cross-thread checking stays off while the worker runs; every exit path switches it
            ' back on.
            Control.CheckForIllegalCrossThreadCalls = False
            Hilo.Start()
            cboBaseDatos.Focus()

        Catch ex As Exception
            ' A failure before or while the thread starts restores the form and marks it not
            ' connected.
            ActDesFormulario(True)
            tmr.Enabled = False
            pgb.Visible = False
            m_blnNoConexion = True
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & _
            "Origen: " & ex.Source & " " & vbNewLine & vbNewLine & "Descripción: " & vbNewLine & vbNewLine & ex.Message, _
            g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Visible = True
            cboBaseDatos.Focus()
            Control.CheckForIllegalCrossThreadCalls = True
        End Try
    End Sub

    Private Sub cboAño_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAño.Enter
        AsteriscoTop(lblAño, True)
    End Sub

    Private Sub cboAño_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAño.Leave
        AsteriscoTop(lblAño, False)
    End Sub

    ''' <summary>
    ''' Enter moves focus to the user box.
    ''' </summary>
    Private Sub cboAño_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboAño.KeyPress
        If e.KeyChar = Chr(13) Then
            txtUsuario.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen year into the three year globals. Text of four or fewer characters is
    ''' parsed directly. Longer text is treated as a display value, and the year is taken from its
    ''' item data. An emptied list zeroes all three globals. Empty text or no selection zeroes only
    ''' the working and current year.
    ''' </summary>
    Private Sub cboAño_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAño.SelectedIndexChanged
        With cboAño
            If .Items.Count = 0 Then
                g_intAñoTrabajo = 0
                g_intAñoActual = 0
                g_intAño = 0
            Else
                If .Text = "" Or .SelectedIndex = -1 Then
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
            End If
        End With
    End Sub
#End Region

#Region "Textbox"
    ''' <summary>
    ''' Accept is enabled only while a user name has been typed.
    ''' </summary>
    Private Sub txtUsuario_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.TextChanged
        btnAceptar.Enabled = If(txtUsuario.TextLength > 0, True, False)
    End Sub

    ''' <summary>
    ''' Shows the InitialImage for sys and the ErrorImage for anyone else. While connected to a
    ''' database that has seg_usuario, it fills lblNombresCompletos with the stored full name in
    ''' upper case. Errors are routed to f_blnError.
    ''' </summary>
    Private Sub txtUsuario_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.Leave
        On Error GoTo L0
        AsteriscoTop(lblUsuario, False)
        lblNombresCompletos.Text = ""
        picUsuario.Image = Nothing

        If txtUsuario.TextLength <> 0 Then
            If txtUsuario.Text.ToLower = "sys" Then
                picUsuario.Image = picUsuario.InitialImage
            Else
                picUsuario.Image = picUsuario.ErrorImage
            End If
        Else
            picUsuario.Image = picUsuario.ErrorImage
        End If

        If m_blnNoConexion Then Exit Sub
        If m_strBaseDatos.Trim().Length = 0 Then Exit Sub

        If String.IsNullOrEmpty(g_strConexion) Then Exit Sub
        If g_strConexion Is Nothing Then Exit Sub
        If cboBaseDatos.Items.Count = 0 Then Exit Sub
        If cboBaseDatos.SelectedIndex = -1 Then Exit Sub
        If Not f_blnTablaExiste("seg_usuario", g_strConexion) Then Exit Sub
        ' The lookup lowercases both sides and doubles single quotes in the typed name.
        lblNombresCompletos.Text = f_strCampo("seg_usuario", "nom_completo", "lower(nom_usuario)='" & txtUsuario.Text.ToLower.Replace("'", "''") & "'", g_strConexion).ToUpper

        Exit Sub

L0:
        Dim msg As String = f_blnError()

    End Sub

    ''' <summary>
    ''' Clears the shown full name while the user name is being edited.
    ''' </summary>
    Private Sub txtUsuario_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.Enter
        lblNombresCompletos.Text = ""
        AsteriscoTop(lblUsuario, True)
    End Sub

    ''' <summary>
    ''' Enter moves focus to the password box.
    ''' </summary>
    Private Sub txtUsuario_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUsuario.KeyPress
        If e.KeyChar = Chr(13) Then txtContraseña.Focus()
    End Sub

    Private Sub txtContraseña_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContraseña.Enter
        AsteriscoTop(lblContraseña, True)
    End Sub

    Private Sub txtContraseña_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContraseña.Leave
        AsteriscoTop(lblContraseña, False)
    End Sub

    ''' <summary>
    ''' Enter moves to Accept when it is enabled, otherwise to Cancel.
    ''' </summary>
    Private Sub txtContraseña_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtContraseña.KeyPress
        If e.KeyChar = Chr(13) Then
            If btnAceptar.Enabled Then
                btnAceptar.Focus()
            Else
                btnCancelar.Focus()
            End If
        End If
    End Sub
#End Region

#Region "Asterisco"
    ''' <summary>
    ''' A single lblAsterisco is shared by all fields. It moves to the Top of the focused field's
    ''' label and hides when the field loses focus.
    ''' </summary>
    Private Sub AsteriscoTop(ByVal ObjetoTop As Label, ByVal EsEnter As Boolean)
        Select Case EsEnter
            Case True
                lblAsterisco.Visible = True
                lblAsterisco.Top = ObjetoTop.Top
            Case False
                lblAsterisco.Visible = False
        End Select
    End Sub

#End Region

#Region "Datos del Versión"
    ''' <summary>
    ''' Opens frmReconexion as a dialog with its reconnect button hidden, so it only shows
    ''' information.
    ''' </summary>
    Private Sub picLogin_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLogin.DoubleClick
        With frmReconexion
            .btnReconectar.Visible = False
            .ShowDialog()
        End With
    End Sub
#End Region

#Region "Efecto"
    ''' <summary>
    ''' The Static counter survives between ticks. Tick k appends character k of the message, and
    ''' the timer stops once the counter reaches the message length.
    ''' </summary>
    Private Sub tmrAnimarTexto_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAnimarTexto.Tick
        Static i As Integer
        With lblMensajeIniciarSesion
            i += 1
            .Text += m_strMesnsaje.Substring(i - 1, 1)
            If i = m_strMesnsaje.Length Then
                tmrAnimarTexto.Enabled = False
                cboBaseDatos.Focus()
            End If
        End With
    End Sub
#End Region

#Region "Progress bar"
    ''' <summary>
    ''' Advances the bar by one per tick but stops it one short of the maximum, so with 60 it stays
    ''' at 59 until the worker ends. Once m_blnTerminaHilo is set, it aborts a thread that is still
    ''' alive, hides the bar and re-enables the form. The timer is switched off only when no error
    ''' is being shown.
    ''' </summary>
    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick

        If Not m_blnErrorConexion Then
            If pgb.Value < pgb.Maximum Then
                pgb.Value += 1
                If pgb.Value = pgb.Maximum Then pgb.Value -= 1
            End If
        End If

        If m_blnTerminaHilo Then
            If Hilo.IsAlive Then
                Hilo.Abort()
            End If
            pgb.Visible = False
            ActDesFormulario(True)

            If Not m_blnErrorConexion Then
                tmr.Enabled = False
                cboBaseDatos.Focus()
                m_blnErrorConexion = False
            End If
        End If
    End Sub
#End Region

#End Region

#Region "Enlaces"
    ''' <summary>
    ''' Hands a fixed address to Process.Start, so the shell opens it with its default handler.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
        Process.Start("www.proveedor.example")
    End Sub
#End Region

    Private Sub lblTitulo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitulo.Click

    End Sub

    Private Sub lblNombresCompletos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNombresCompletos.Click

    End Sub
    ''' <summary>
    ''' Runs sqllocaldb with info and with start at the same time, hidden and with output
    ''' redirected. Only the info output is parsed: x86 reads Pizza, and x64 reads Pizza4, which was
    ''' started with the info arguments. textbox1 receives the raw output or the exception message.
    ''' That text is split on spaces, commas, periods, colons and tabs, and txtbase keeps the last
    ''' non-blank token. Example: "a: b, c" leaves c.
    ''' </summary>
    Private Sub Ejecutar()

        Dim startInfo, startInfo1 As ProcessStartInfo
        Dim strArgumentos, strArgumentos1 As String
        Dim strAplicacion, strAplicacion1 As String
        Dim Pizza As Process
        Dim Pizza1 As Process


        Dim milista() As String
        Dim relista As System.IO.StreamReader
        Dim strPizza As String


        Dim re As System.IO.StreamReader
        Dim strNombre As String

        Dim startInfo3, startInfo4 As ProcessStartInfo
        Dim strArgumentos3, strArgumentos4 As String
        Dim strAplicacion3, strAplicacion4 As String
        Dim Pizza3 As Process
        Dim Pizza4 As Process


        Dim milista3() As String
        Dim relista3 As System.IO.StreamReader
        Dim strPizza3 As String


        Dim re3 As System.IO.StreamReader
        Dim strNombre3 As String


        ' x86 relies on sqllocaldb.exe being found through the search path. x64 uses a fixed
        ' install folder. Any other architecture runs nothing and leaves txtbase as it was.
        If f_strArquitecturaOS() = "x86" Then
            strArgumentos = "info v11.0"
            strAplicacion = "sqllocaldb.exe"
            strArgumentos1 = "start v11.0"
            strAplicacion1 = "sqllocaldb.exe"

            startInfo = New ProcessStartInfo(strAplicacion, strArgumentos)
            startInfo1 = New ProcessStartInfo(strAplicacion1, strArgumentos1)

            startInfo.UseShellExecute = False
            startInfo1.UseShellExecute = False
            startInfo.ErrorDialog = False
            startInfo1.ErrorDialog = False
            startInfo.CreateNoWindow = True
            startInfo1.CreateNoWindow = True
            startInfo.RedirectStandardOutput = True
            startInfo1.RedirectStandardOutput = True

            Try
                Pizza = System.Diagnostics.Process.Start(startInfo)
                Pizza1 = System.Diagnostics.Process.Start(startInfo1)
                re = Pizza.StandardOutput
                relista = Pizza1.StandardOutput
                strNombre = re.ReadToEnd()
                strPizza = re.ReadToEnd()

                re.Close()
                relista.Close()
                Pizza.Dispose()
                Pizza1.Dispose()

                ' The text is parsed back from textbox1, so what gets parsed is exactly what the
                ' box shows.
                textbox1.Text = strNombre
                'TEXTO PARA PARSEAR
                strNombre = textbox1.Text
                milista = strNombre.Split(New Char() {" "c, ","c, "."c, ":"c, vbTab})
                'LISTA
                For Each strPizza In milista
                    If strPizza.Trim <> "" Then
                        txtbase.Text = strPizza
                    End If
                Next

            Catch ex As Exception
                textbox1.Text = ex.Message
            End Try

        ElseIf f_strArquitecturaOS() = "x64" Then
            strArgumentos3 = "info v11.0"
            strAplicacion3 = "C:\Program Files\Microsoft SQL Server\110\Tools\Binn\sqllocaldb.exe"
            strArgumentos4 = "start v11.0"
            strAplicacion4 = "C:\Program Files\Microsoft SQL Server\110\Tools\Binn\sqllocaldb.exe"

            startInfo4 = New ProcessStartInfo(strAplicacion4, strArgumentos4)
            startInfo3 = New ProcessStartInfo(strAplicacion3, strArgumentos3)

            startInfo4.UseShellExecute = False
            startInfo3.UseShellExecute = False

            startInfo4.ErrorDialog = False
            startInfo3.ErrorDialog = False

            startInfo4.CreateNoWindow = True
            startInfo3.CreateNoWindow = True

            startInfo4.RedirectStandardOutput = True
            startInfo3.RedirectStandardOutput = True

            Try
                ' Pizza3 runs the start command and Pizza4 the info command, the reverse of their
                ' numbering.
                Pizza3 = System.Diagnostics.Process.Start(startInfo4)
                Pizza4 = System.Diagnostics.Process.Start(startInfo3)
                re3 = Pizza3.StandardOutput
                relista3 = Pizza4.StandardOutput
                strNombre3 = relista3.ReadToEnd()
                strPizza3 = relista3.ReadToEnd()

                relista3.Close()

                textbox1.Text = strNombre3
                'TEXTO PARA PARSEAR
                strNombre3 = textbox1.Text

                milista3 = strNombre3.Split(New Char() {" "c, ","c, "."c, ":"c, vbTab})
                'LISTA
                For Each strPizza3 In milista3
                    If strPizza3.Trim <> "" Then
                        txtbase.Text = strPizza3
                    End If
                Next

            Catch ex As Exception
                textbox1.Text = ex.Message
            End Try
        End If

    End Sub


End Class
