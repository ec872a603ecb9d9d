' Runs a login screen that connects to a company database, picks a working year and checks a user
' name and password. On load it starts the local SQL instance through sqllocaldb and picks the
' embedded Firebird client folder for the OS architecture. It then reads the list of databases
' from an embedded Firebird catalog into cboBaseDatos. Choosing an entry builds g_strConexion for
' SQL Server or Firebird; after the form is first shown, the choice also opens that connection on
' the worker thread Hilo, while timer tmr fills a progress bar until the worker sets
' m_blnTerminaHilo. Accepting runs f_blnDatosCorrectos, f_blnUsuarioActivo and
' f_blnConexionExitosa in that order before opening the main window, and the schema helpers add
' the usuario_activo and rango_regalias columns on either engine when they are missing.
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Imports System.Threading
Imports System.Security.Permissions
Imports System.Security.Principal
Imports System.IO.File
Imports System.Runtime.InteropServices


Friend Class frmInicioSesion2
    ''' <summary>
    ''' Connection timeout in seconds. It feeds both connection string formats, the tooltips, and
    ''' the progress bar maximum, so with 60 the bar has 60 one-step ticks.
    ''' </summary>
    Dim m_strTimpoSegundosConexion As Integer = 60
    ''' <summary>
    ''' Set by AbrirConexion on success and on failure, and polled by tmr_Tick, which then aborts
    ''' the worker if it is still alive, hides the bar and re-enables the form.
    ''' </summary>
    Dim m_blnTerminaHilo As Boolean = False
    ''' <summary>
    ''' Server part of the selected catalog entry, read with ItemData1; if nothing gets selected it
    ''' keeps its previous value.
    ''' </summary>
    Dim m_strServidor As String
    Dim m_strWindows As String
    ''' <summary>
    ''' Folder that holds fbembed.dll, set by RutaFirebird; InformacionBaseDatos needs it to open
    ''' the catalog, so RutaFirebird must run first.
    ''' </summary>
    Dim m_strRutaFb As String
    ''' <summary>
    ''' True until a connection is in place. f_blnDatosCorrectos refuses to log in while it is set,
    ''' and txtUsuario_Leave skips the full-name lookup.
    ''' </summary>
    Dim m_blnNoConexion As Boolean = True
    Dim m_strBaseDatos As String = ""  'Nombre base de datos
    ''' <summary>
    ''' Typed into lblMensajeIniciarSesion one character per tick by tmrAnimarTexto_Tick.
    ''' </summary>
    Dim m_strMesnsaje As String = "Ingrese el usuario y contraseña para iniciar sesión" 'Mensaje Animado que se muestra al iniciar el formulario
    ''' <summary>
    ''' While True, cboBaseDatos_SelectedIndexChanged only builds the connection string and returns
    ''' before starting the worker thread. Shown clears it before selecting the first entry.
    ''' </summary>
    Dim m_blnPrimeraVez As Boolean = True
    ''' <summary>
    ''' Raised by the failure branch of AbrirConexion while the error message is up; tmr_Tick stops
    ''' moving the bar and keeps the timer running while it is set.
    ''' </summary>
    Dim m_blnErrorConexion As Boolean = False
    ''' <summary>
    ''' When True, the year list comes from anno_trabajo or contabilidad; when False, or when
    ''' neither table exists, the only year offered is the server's current year.
    ''' </summary>
    Dim m_blnRequiereAño As Boolean = True
    ''' <summary>
    ''' When True, users other than "sys" must have a row in seg_usuario_tercero before
    ''' f_blnConexionExitosa lets them in.
    ''' </summary>
    Dim m_blnRequiereusuarioEnlazadoTercero As Boolean = False
    ''' <summary>
    ''' Worker that runs AbrirConexion. A new thread is created for each connection attempt in
    ''' cboBaseDatos_SelectedIndexChanged.
    ''' </summary>
    Dim Hilo As System.Threading.Thread
    ''' <summary>
    ''' Balloon tooltip shown over the progress bar while the worker connects; AbrirConexion turns
    ''' it off on both outcomes.
    ''' </summary>
    Dim m_tltMensajeProgreso As New System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Builds the tooltip text for picLogin from the computer name, the resolved server name and
    ''' g_strBaseDatos. For example, computer PC1 with server SRV and database conta gives "PC1
    ''' --&gt;SRV (conta)"; if the server name matches the computer name it gives "Conexión Local -
    ''' pc1 (conta)"; if no server name is set yet it gives "PC1: Conexión no establecida...".
    ''' </summary>
    Friend Function ConexionA() As String
        Dim strDatosConexion As String = ""
        If Red.g_strNombreServidor.Length = 0 Then
            strDatosConexion = System.Windows.Forms.SystemInformation.ComputerName.ToUpper & ": Conexión no establecida..."
        Else
            ' The names are compared in upper case, so a server written "pc1" on computer PC1
            ' counts as a local connection.
            strDatosConexion = If(System.Windows.Forms.SystemInformation.ComputerName.ToUpper <> Red.g_strNombreServidor.ToUpper, _
                                System.Windows.Forms.SystemInformation.ComputerName.ToUpper & " -->" & Red.g_strNombreServidor.ToUpper, _
                                "Conexión Local - " & System.Windows.Forms.SystemInformation.ComputerName.ToLower)
            ' When g_strBaseDatos is empty, the text gets two spaces (" " & "" & " ") instead of
            ' the name in brackets.
            strDatosConexion = strDatosConexion + If(g_strBaseDatos.Length <> 0, " (", " ") & g_strBaseDatos & If(g_strBaseDatos.Length <> 0, ")", " ")
        End If
        Return strDatosConexion
    End Function

    ''' <summary>
    ''' Chooses the Firebird client folder next to the program directory and shows the architecture
    ''' in lblWindows. Any value of pg.f_strArquitecturaOS other than "x86" or "x64" leaves both
    ''' unchanged.
    ''' </summary>
    Private Sub RutaFirebird()
        Dim strRuta As String = ""
        Dim strDirectorio As String = My.Application.Info.DirectoryPath
        If pg.f_strArquitecturaOS = "x86" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x86"
            lblWindows.Text = "Windows x86"
        ElseIf pg.f_strArquitecturaOS = "x64" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x64"
            lblWindows.Text = "Windows x64"
        End If
    End Sub

    ''' <summary>
    ''' Reloads the list of databases from the embedded catalog gerencie.gdb into cboBaseDatos. Each
    ''' item's text is the description, and base_datos and servidor are stored as item data, which
    ''' ItemData and ItemData1 read back. When EsPropiedadConexion is True (after the connection
    ''' dialog returns OK), the first entry is selected, which fires
    ''' cboBaseDatos_SelectedIndexChanged and starts a new connection attempt.
    ''' </summary>
    Private Sub InformacionBaseDatos(Optional ByVal EsPropiedadConexion As Boolean = False)
        ' Errors are ignored here because cnFb may not be open yet. Clearing the items can raise
        ' SelectedIndexChanged, which exits early on an empty list.
        On Error Resume Next
        cnFb.Close()
        cboBaseDatos.Items.Clear()
        cboBaseDatos.SelectedIndex = -1
        On Error GoTo 0
        On Error GoTo Err_Renamed
        ' The client library path comes from m_strRutaFb, so the embedded server DLL matches the
        ' OS architecture chosen by RutaFirebird.
        g_strFb = "pooling=False;initial catalog=" & My.Application.Info.DirectoryPath & "\..\firebird\gerencie.gdb;character set=UNICODE_FSS;connection lifetime=30;server type=Embedded;user id=SYSDBA;password=MASTERKEY;client library=" & m_strRutaFb & "\fbembed.dll"
        cnFb.ConnectionString = g_strFb
        cnFb.Open()
        Fb.LlenarObjeto("servidor_db", "descripcion", "base_datos,  servidor", "", "", cboBaseDatos, g_strFb, -1)
        If cboBaseDatos.Items.Count > 0 Then
            If EsPropiedadConexion Then
                cboBaseDatos.SelectedIndex = 0
            End If
            ' Item data is only read when an entry is selected; otherwise m_strBaseDatos and
            ' m_strServidor keep what they held before.
            If cboBaseDatos.Items.Count <> 0 And Not cboBaseDatos.SelectedIndex = -1 Then
                m_strBaseDatos = ItemData(cboBaseDatos)
                m_strServidor = ItemData1(cboBaseDatos)
            End If
        End If
        Red.g_strNombreServidor = Red.f_strNombreServidor(m_strServidor)
        ' Reading the catalog counts as connected here; the next database selection sets the flag
        ' back to True until its own connection succeeds.
        m_blnNoConexion = False
        tTip.SetToolTip(picLogin, ConexionA() & " - Tiempo de Espera para Conexión: " & CStr(m_strTimpoSegundosConexion) & " Seg.")
        Exit Sub
' f_blnError gets an empty string and its result is ignored, so a catalog failure leaves the list
' empty without a message from this method.
Err_Renamed:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Checks the login preconditions in a fixed order. The first failing check shows its message,
    ''' focuses the control to correct, and leaves the default False. The connection string and the
    ''' seg_usuario table are checked before the user lookup, because that lookup queries
    ''' seg_usuario through g_strConexion.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If m_blnNoConexion Then
            MessageBox.Show("No se ha podido establecer conexión con <" & m_strServidor & ">, verifique el nombre del host(equipo remoto/servidor), que el host se encuentre encendido o conectado a la red. " & vbNewLine & vbNewLine & _
                            "También, verifique el estado de todos los elementos de la red (cables, switches, router, etc.) o comuníquese con el administrador de la red. " & vbNewLine & vbNewLine & _
                            "Para corregir el nombre o la dirección IP del equipo remoto haga clic en el botón <CONEXIÓN...>.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboBaseDatos.Focus()
        ElseIf cboBaseDatos.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione la entidad.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboBaseDatos.Focus()
        ElseIf cboAño.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el año.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboAño.Focus()
        ElseIf String.IsNullOrEmpty(Convert.ToString(g_strConexion)) Then
            MessageBox.Show("No se ha generado la cadena de conexión.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboBaseDatos.Focus()
        ElseIf Not f_blnTablaExiste("seg_usuario", g_strConexion) Then
            MessageBox.Show("No es una base de datos válida de Compañía Ejemplo S.A.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboBaseDatos.Focus()
        ElseIf txtUsuario.TextLength = 0 Then
            MessageBox.Show("Ingrese el nombre de usuario/login de acceso.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtUsuario.Focus()
        ElseIf txtContraseña.TextLength = 0 Then
            MessageBox.Show("Ingrese la contraseña de acceso.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtContraseña.Focus()
        ElseIf m_strBaseDatos.Length = 0 Then
            MessageBox.Show("No se ha encontrado el nombre de la base de datos." & vbNewLine & vbNewLine & "Para corregir el nombre o la dirección IP del equipo remoto haga clic en el botón CONEXIÓN...", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            btnOpcionesRed.Focus()
        ElseIf Not SqlS.f_blnEncontrado("seg_usuario", "nom_usuario ='" & txtUsuario.Text.ToLower.Replace("'", "''") & "'", "nom_usuario", g_strConexion) Then
            MessageBox.Show("El usuario no se encuentra registrado.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtUsuario.Focus()
        Else
            f_blnDatosCorrectos = True
        End If
    End Function

    ''' <summary>
    ''' Makes sure seg_usuario has the usuario_activo column, then requires the typed user to have
    ''' it set to 's' or 'S'. Which CrearCampoUsuarioActivo overload runs is decided at compile time
    ''' by the declared type of cn.
    ''' </summary>
    Private Function f_blnUsuarioActivo() As Boolean
        Dim blnActivo As Boolean = True
        ' The column must exist before the query below filters on it; on a database without it the
        ' column is created and every user is set to 'S'.
        CrearCampoUsuarioActivo(cn, g_strConexion, Nothing)
        Dim dt As DataTable
        Dim strSQL As String = "SELECT * FROM seg_usuario WHERE lower(nom_usuario) ='" & txtUsuario.Text.ToLower.Replace("'", "''") & "' AND lower(usuario_activo)='s'"
        dt = SqlS.f_dtDataTable(strSQL, g_strConexion)
        ' Zero rows means the user is unknown or inactive, and the message treats both cases as
        ' inactive.
        If dt.Rows.Count = 0 Then
            MessageBox.Show("El usuario no se encuentra activo para ingresar al sistema.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            blnActivo = False
        End If
        Return blnActivo
    End Function

    ''' <summary>
    ''' Verifies the password by comparing pg.MD5 of the typed text with con_usuario for the
    ''' lower-cased user name, and then the optional link to a third party. On success it copies the
    ''' user's name, full name and id into the globals the rest of the program reads.
    ''' </summary>
    Public Function f_blnConexionExitosa() As Boolean
        On Error GoTo Err_Renamed
        Dim dt As DataTable
        ' Unlike f_blnUsuarioActivo, the column is not wrapped in lower() here, so a stored name
        ' with capitals matches only if the database comparison ignores case.
        Dim strSQL As String = "SELECT * FROM seg_usuario WHERE nom_usuario ='" & txtUsuario.Text.ToLower.Replace("'", "''") & "' AND con_usuario ='" & pg.MD5(txtContraseña.Text) & "' "
        dt = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dt.Rows.Count = 0 Then
            MessageBox.Show("La contraseña de " & txtUsuario.Text.ToUpper & " es incorrecta.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtContraseña.Focus()
            ' The password fails when no row matches; the function returns its default False.
            dtCerrar(dt)
            Exit Function
        End If
        ' The "sys" user in any case skips the third-party check.
        If txtUsuario.Text.ToLower <> "sys" Then
            If m_blnRequiereusuarioEnlazadoTercero Then
                ' When the link table does not exist, the check is skipped and the user is let in.
                If f_blnTablaExiste("seg_usuario_tercero", g_strConexion) Then
                    If Not SqlS.f_blnEncontrado("seg_usuario_tercero", "ide_usuario ='" & dt.Rows(0)("ide_usuario") & "'", "cod_ter", g_strConexion) Then
                        MessageBox.Show("El usuario que intenta ingresar al sistema aún no ha sido asignado a ninguna persona (tercero) activa. Comuníquese con el administrador del sistema.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtUsuario.Focus()
                        Exit Function
                    End If
                End If
            End If
        End If
        ' The result is set before the row values are read, so it stays True even if a later
        ' assignment raises an error and jumps to the handler.
        f_blnConexionExitosa = True
        g_strNombreUsuario = dt.Rows(0)("nom_usuario")
        g_strNombreCompleto = dt.Rows(0)("nom_completo")
        g_intIdeUsuario = dt.Rows(0)("ide_usuario")
        dtCerrar(dt)
' No Exit Function comes before this label, so the success path also runs through f_blnError with
' an empty string.
Err_Renamed:
        Dim strError As String = ""
        f_blnError(strError)
    End Function

    ''' <summary>
    ''' Enables or disables the input panel and buttons while a connection is running. On enabling,
    ''' Accept depends on a non-empty user name, the same rule as txtUsuario_TextChanged.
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
    ''' Runs on the worker thread Hilo. It opens cn off the UI thread so the form's timer can keep
    ''' animating. All control updates are passed to the UI thread with Me.Invoke, which blocks the
    ''' worker until the delegate returns. Both outcomes set m_blnTerminaHilo so tmr_Tick can finish
    ''' the wait.
    ''' </summary>
    Private Sub AbrirConexion()
        Dim blnVarificarEmpresaEstandar As Boolean = False

        Try

            cn.ConnectionString = g_strConexion
            cn.Open()

            ' Years come from anno_trabajo first, after its rango_regalias column is ensured, then
            ' from the distinct anno_con values of contabilidad, in descending order.
            Me.Invoke(Sub()
                          blnVarificarEmpresaEstandar = False

                          If m_blnRequiereAño Then
                              If f_blnTablaExiste("anno_trabajo", g_strConexion) Then
                                  CrearCampoRangoRegalias(cn, g_strConexion, Nothing)
                                  SqlS.LlenarObjeto("anno_trabajo", "anno_trabajo.anno_trabajo", "anno_trabajo", "", "anno_trabajo.anno_trabajo DESC ", cboAño, g_strConexion, 0)
                              ElseIf f_blnTablaExiste("contabilidad", g_strConexion) Then
                                  SqlS.LlenarObjeto("contabilidad", "distinct anno_con", "", "", "anno_con DESC", cboAño, g_strConexion, 0)
                              Else
                                  blnVarificarEmpresaEstandar = True
                              End If
                          Else
                              blnVarificarEmpresaEstandar = True
                          End If

                          ' The fallback offers only the year of the server's date, selects it and
                          ' locks the combo, so the user cannot choose another year.
                          If blnVarificarEmpresaEstandar = True Then
                              g_dtmFechaServidor = SqlS.f_dtmFechaServidor(g_strConexion)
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
                          m_blnTerminaHilo = True
                          ' Restores the cross-thread check that cboBaseDatos_SelectedIndexChanged
                          ' turned off before starting this thread.
                          Control.CheckForIllegalCrossThreadCalls = True
                      End Sub)

        Catch ex As Exception

            ' The form is hidden while the message box is up and shown again after.
            ' m_blnErrorConexion stays True during that time, so tmr_Tick stops advancing the bar.
            Me.Invoke(Sub()
                          m_blnErrorConexion = True
                          Me.Hide()
                          m_blnTerminaHilo = True
                          m_blnNoConexion = True
                          m_tltMensajeProgreso.Active = False
                          MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & vbNewLine & "Descripción: " & vbNewLine & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                          ActDesFormulario(True)
                          Me.Visible = True
                          Me.Focus()
                          Activate()
                          cboBaseDatos.Focus()
                          m_blnErrorConexion = False
                          Control.CheckForIllegalCrossThreadCalls = True
                      End Sub)
            Exit Sub

        End Try
    End Sub

    ''' <summary>
    ''' Reports whether a table exists by querying the catalog of the engine named in
    ''' g_strTipoServidor. A blank name returns False without a query, and errors go to f_blnError
    ''' with the result still False. For any other server type the SQL text stays empty.
    ''' </summary>
    Friend Function f_blnTablaExiste(ByVal NombreTabla As String, ByVal Conexion As String) As Boolean
        On Error GoTo Err_Renamed
        Dim strSQL As String = ""
        Dim dt As DataTable = Nothing
        f_blnTablaExiste = False
        If NombreTabla.Trim = "" Then Exit Function
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                ' The SQL Server query uses LIKE, so underscores in the name act as
                ' single-character wildcards: "seg_usuario" also matches a table named
                ' "segxusuario".
                strSQL = "SELECT table_name as tabla" & vbTab & "FROM " & vbTab & "INFORMATION_SCHEMA.TABLES" & vbTab & "WHERE table_name LIKE '" & NombreTabla.ToLower & "' "
            Case "FIREBIRDSQL"
                strSQL = "SELECT RDB$RELATION_NAME as tabla FROM RDB$RELATIONS WHERE LOWER (RDB$RELATION_NAME)='" & NombreTabla.ToLower & "' "
        End Select
        ' Only the first row is checked, and a null or empty name counts as missing.
        dt = SqlS.f_dtDataTable(strSQL, Conexion)
        If dt.Rows.Count = 0 Then Exit Function
        If f_strNulo(dt.Rows(0)("tabla")) = "" Then Exit Function
        f_blnTablaExiste = True
        Exit Function
Err_Renamed:
        Dim strError As String = ""
        f_blnError(strError)
    End Function

    ''' <summary>
    ''' Same pattern as f_blnTablaExiste, for a column of a given table. Both names are lower-cased,
    ''' and a blank column or table name returns False without a query.
    ''' </summary>
    Private Function f_blnCampoExiste(ByVal NombreCampo As String, ByVal NombreTabla As String, ByVal Conexion As String) As Boolean
        On Error GoTo Err_Renamed
        Dim strSQL As String = ""
        Dim dt As DataTable = Nothing
        f_blnCampoExiste = False
        If NombreCampo.Trim = "" Then Exit Function
        If NombreTabla.Trim = "" Then Exit Function
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strSQL = "SELECT column_name as campo FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME LIKE '" & NombreCampo.ToLower & "' AND table_name='" & NombreTabla.ToLower & "'"
            Case "FIREBIRDSQL"
                strSQL = "SELECT RDB$FIELD_NAME as campo FROM RDB$RELATION_FIELDS  WHERE  lower(RDB$FIELD_NAME)='" & NombreCampo.ToLower & "' AND lower(RDB$RELATION_NAME)='" & NombreTabla.ToLower & "'"
        End Select
        dt = SqlS.f_dtDataTable(strSQL, Conexion)
        If dt.Rows.Count = 0 Then Exit Function
        If f_strNulo(dt.Rows(0)("campo")) = "" Then Exit Function
        f_blnCampoExiste = True
        Exit Function
Err_Renamed:
        Dim strError As String = ""
        f_blnError(strError)
    End Function

    ''' <summary>
    ''' Checks for a column of a view. On SQL Server it joins the views list with the column list by
    ''' name; on Firebird it reads RDB$RELATION_FIELDS, which also lists table columns, so a table
    ''' with the given name matches too.
    ''' </summary>
    Friend Function f_blnCampoVistaExiste(ByVal NombreCampo As String, ByVal NombreVista As String, ByVal Conexion As String) As Boolean
        On Error GoTo Err_Renamed
        Dim strSQL As String = ""
        Dim dt As DataTable = Nothing
        f_blnCampoVistaExiste = False
        If NombreCampo.Trim = "" Then Exit Function
        If NombreVista.Trim = "" Then Exit Function
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strSQL = "SELECT INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME as campo  FROM  INFORMATION_SCHEMA.views INNER JOIN INFORMATION_SCHEMA.COLUMNS ON INFORMATION_SCHEMA.views.TABLE_NAME=INFORMATION_SCHEMA.COLUMNS.TABLE_NAME WHERE  INFORMATION_SCHEMA.views.table_name LIKE '" & NombreVista.ToLower & "' AND" & vbTab & " INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME LIKE '" & NombreCampo.ToLower & "' "
            Case "FIREBIRDSQL"
                strSQL = "SELECT rf.RDB$Field_Name as campo FROM  RDB$Relation_Fields RF WHERE LOWER(rf.RDB$Relation_Name) = '" & NombreVista.ToLower & "' AND  lower(RF.RDB$Field_Name) = '" & NombreCampo.ToLower & "' "
        End Select
        dt = SqlS.f_dtDataTable(strSQL, Conexion)
        If dt.Rows.Count = 0 Then Exit Function
        If f_strNulo(dt.Rows(0)("campo")) = "" Then Exit Function
        f_blnCampoVistaExiste = True
        Exit Function
Err_Renamed:
        Dim strError As String = ""
        f_blnError(strError)
    End Function

    ''' <summary>
    ''' Checks for a view by name. On Firebird, RDB$VIEW_RELATIONS holds one row for each relation
    ''' the view reads, so a view can return several rows; only the first is checked.
    ''' </summary>
    Friend Function f_blnVistaExiste(ByVal NombreVista As String, ByVal Conexion As String) As Boolean
        On Error GoTo Err_Renamed
        Dim strSQL As String = ""
        Dim dt As DataTable = Nothing
        f_blnVistaExiste = False
        If NombreVista.Trim = "" Then Exit Function
        Select Case g_strTipoServidor
            Case "SQL SERVER"
                strSQL = "SELECT table_name as vista FROM INFORMATION_SCHEMA.views WHERE table_name LIKE '" & NombreVista.ToLower & "' "
            Case "FIREBIRDSQL"
                strSQL = "SELECT RDB$VIEW_NAME as vista FROM RDB$VIEW_RELATIONS  WHERE  lower(RDB$VIEW_NAME)='" & NombreVista.ToLower & "' "
        End Select
        dt = SqlS.f_dtDataTable(strSQL, Conexion)
        If dt.Rows.Count = 0 Then Exit Function
        If f_strNulo(dt.Rows(0)("vista")) = "" Then Exit Function
        f_blnVistaExiste = True
        Exit Function
Err_Renamed:
        Dim strError As String = ""
        f_blnError(strError)
    End Function

    ''' <summary>
    ''' Migrates the SQL Server security schema on its own connection opened from CadenaConexion. It
    ''' drops the image columns from SEG_PROGRAMA and SEG_OPCION, adds usuario_activo when missing,
    ''' and rebuilds VIEW_SEG_USUARIO when the column was just added or the view still has an image
    ''' column. ObjetoMensaje is late-bound: any object with a Text property can receive the
    ''' progress messages.
    ''' </summary>
    Friend Sub CrearCampoUsuarioActivo(ByVal Conexion As SqlConnection, ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo Err_Renamed
        Dim cnn As New SqlConnection(CadenaConexion)
        Dim cmd As SqlCommand = cnn.CreateCommand()
        cnn.Open()
        Dim strSQL As String = ""
        Dim blnCrearVista As Boolean = False
        Application.DoEvents()
        ' Existence checks go through the helpers, which pick their query by g_strTipoServidor, so
        ' that setting must match this SQL Server overload.
        If f_blnCampoExiste("imagen_programa", "SEG_PROGRAMA", CadenaConexion) Then
            strSQL = "ALTER TABLE SEG_PROGRAMA DROP COLUMN imagen_programa; "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        End If
        If f_blnCampoExiste("imagen_opcion", "SEG_OPCION", CadenaConexion) Then
            strSQL = "ALTER TABLE SEG_OPCION DROP COLUMN imagen_opcion; "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        End If
        If Not f_blnCampoExiste("usuario_activo", "SEG_USUARIO", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
            Application.DoEvents()
            ' The column is added as nullable, filled with 'S' for every existing user, and only
            ' then made NOT NULL. Making it NOT NULL first would fail on tables that already have
            ' rows.
            strSQL = "ALTER TABLE SEG_USUARIO ADD usuario_activo varchar(1) NULL "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "UPDATE SEG_USUARIO SET usuario_activo='S'"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "ALTER TABLE SEG_USUARIO ALTER COLUMN usuario_activo varchar(1) NOT NULL "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            blnCrearVista = True
        End If
        Application.DoEvents()
        If Not blnCrearVista Then
            ' With Or, both view checks always run, even when the first already returns True.
            If f_blnCampoVistaExiste("imagen_programa", "view_seg_usuario", CadenaConexion) Or f_blnCampoVistaExiste("imagen_opcion", "view_seg_usuario", CadenaConexion) Then
                blnCrearVista = True
            End If
        End If
        If blnCrearVista Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando vista..."
            Application.DoEvents()
            ' The existing view is dropped before CREATE VIEW, because the view cannot be created
            ' while one with the same name exists.
            If f_blnVistaExiste("VIEW_SEG_USUARIO", CadenaConexion) Then
                strSQL = "DROP VIEW VIEW_SEG_USUARIO"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
            End If
            strSQL = "CREATE VIEW VIEW_SEG_USUARIO AS SELECT SEG_USUARIO.Ide_Usuario, SEG_USUARIO.Nom_Usuario, SEG_USUARIO.Nom_Completo, SEG_USUARIO.Con_Usuario,  " & _
                     "SEG_PROGRAMA.Ide_Programa, SEG_PROGRAMA.Nom_Programa, SEG_OPCION.Ide_Opcion, SEG_OPCION.Nom_Opcion,  " & _
                     "SEG_USUARIO.Adm_Usuario, SEG_PERMISO.Per_Select, SEG_PERMISO.Per_Insert, SEG_PERMISO.Per_Update,  " & _
                     "SEG_PERMISO.Per_Delete, SEG_USUARIO.usuario_activo FROM SEG_USUARIO INNER JOIN SEG_PERMISO ON SEG_USUARIO.Ide_Usuario = SEG_PERMISO.Ide_Usuario " & _
                     "INNER JOIN SEG_OPCION ON SEG_PERMISO.Ide_Opcion = SEG_OPCION.Ide_Opcion INNER JOIN SEG_PROGRAMA ON SEG_OPCION.Ide_Programa = SEG_PROGRAMA.Ide_Programa "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        End If
        cmd.Dispose()
        cnn.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
' On error the message object shows a failure text, f_blnError is called, and the command and
' connection are released.
Err_Renamed:
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        Dim strError As String = ""
        f_blnError(strError)
        If cmd IsNot Nothing Then cmd.Dispose()
        If cnn IsNot Nothing Then cnn.Close()
    End Sub

    ''' <summary>
    ''' Firebird version of the same migration. It uses DROP without the COLUMN keyword and
    ''' terminates statements with semicolons. NOT NULL is set by writing RDB$NULL_FLAG = 1 on the
    ''' field's row in RDB$RELATION_FIELDS after every row has been filled with 'S'.
    ''' </summary>
    Friend Sub CrearCampoUsuarioActivo(ByVal Conexion As FbConnection, ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo Err_Renamed
        Dim cnn As New FbConnection(CadenaConexion)
        Dim cmd As FbCommand = cnn.CreateCommand()
        cnn.Open()
        Dim strSQL As String = ""
        Dim blnCrearVista As Boolean = False
        Application.DoEvents()
        If f_blnCampoExiste("imagen_programa", "SEG_PROGRAMA", CadenaConexion) Then
            strSQL = "ALTER TABLE SEG_PROGRAMA DROP imagen_programa; "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        End If
        If f_blnCampoExiste("imagen_opcion", "SEG_OPCION", CadenaConexion) Then
            strSQL = "ALTER TABLE SEG_OPCION DROP imagen_opcion; "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        End If
        If Not f_blnCampoExiste("usuario_activo", "SEG_USUARIO", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
            Application.DoEvents()
            strSQL = "ALTER TABLE SEG_USUARIO  ADD USUARIO_ACTIVO VARCHAR(1); "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "UPDATE SEG_USUARIO SET usuario_activo='S'"
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            ' Names are matched in lower case because Firebird stores unquoted identifiers in
            ' upper case.
            strSQL = "UPDATE RDB$RELATION_FIELDS SET RDB$NULL_FLAG = 1 WHERE (lower(RDB$FIELD_NAME) = 'usuario_activo') AND (lower(RDB$RELATION_NAME) = 'seg_usuario'); "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            blnCrearVista = True
        End If
        Application.DoEvents()
        If Not blnCrearVista Then
            If f_blnCampoVistaExiste("imagen_programa", "view_seg_usuario", CadenaConexion) Or f_blnCampoVistaExiste("imagen_opcion", "view_seg_usuario", CadenaConexion) Then
                blnCrearVista = True
            End If
        End If
        If blnCrearVista Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando vista..."
            Application.DoEvents()
            If f_blnVistaExiste("VIEW_SEG_USUARIO", CadenaConexion) Then
                strSQL = "DROP VIEW VIEW_SEG_USUARIO;"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
            End If
            ' The view lists its column names explicitly, in the same order as the SELECT.
            strSQL = "CREATE VIEW VIEW_SEG_USUARIO( IDE_USUARIO, NOM_USUARIO, NOM_COMPLETO, CON_USUARIO, IDE_PROGRAMA, NOM_PROGRAMA, IDE_OPCION, NOM_OPCION, ADM_USUARIO, PER_SELECT, PER_INSERT, PER_UPDATE, PER_DELETE, USUARIO_ACTIVO) " & _
                     "AS SELECT  seg_usuario.ide_usuario, seg_usuario.nom_usuario, seg_usuario.nom_completo,  seg_usuario.con_usuario, seg_programa.ide_programa, seg_programa.nom_programa,  " & _
                     "seg_opcion.ide_opcion, seg_opcion.nom_opcion, seg_usuario.adm_usuario,  seg_permiso.per_select, seg_permiso.per_insert, seg_permiso.per_update,  " & _
                     "seg_permiso.per_delete, SEG_USUARIO.USUARIO_ACTIVO FROM seg_usuario INNER JOIN seg_permiso ON  seg_usuario.ide_usuario = seg_permiso.ide_usuario " & _
                     "INNER JOIN seg_opcion ON  seg_permiso.ide_opcion = seg_opcion.ide_opcion INNER JOIN seg_programa ON  seg_opcion.ide_programa = seg_programa.ide_programa; "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        End If
        cmd.Dispose()
        cnn.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
' This handler reports the failure but does not dispose the command or close cnn.
Err_Renamed:
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Adds anno_trabajo.rango_regalias on SQL Server when it is missing. Each existing row is
    ''' filled with its own year value, so a row with anno_trabajo A gets rango_regalias 'A', and
    ''' then the column is made NOT NULL. With no rows the loop does nothing and the column still
    ''' becomes NOT NULL.
    ''' </summary>
    Friend Sub CrearCampoRangoRegalias(ByVal Conexion As SqlConnection, ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo Err_Renamed
        Dim cnn As New SqlConnection(CadenaConexion)
        Dim cmd As SqlCommand = cnn.CreateCommand()
        Dim da As SqlDataAdapter
        Dim dt As New DataTable
        cnn.Open()
        Dim strSQL As String = ""
        Dim blnNuevoCampo As Boolean = False
        Application.DoEvents()
        Dim intFila As Integer
        If Not f_blnCampoExiste("rango_regalias", "anno_trabajo", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
            Application.DoEvents()
            strSQL = "ALTER TABLE anno_trabajo ADD rango_regalias varchar(10) NULL "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            ' The years are read into dt before the updates, so the UPDATE commands run on cmd
            ' while the adapter has already finished reading.
            strSQL = "SELECT anno_trabajo FROM ANNO_TRABAJO "
            da = New SqlDataAdapter(strSQL, cnn)
            da.Fill(dt)
            For intFila = 0 To dt.Rows.Count - 1
                ' Each row gets one UPDATE built from its value; the value is put into quotes in
                ' both the SET and the WHERE.
                strSQL = "UPDATE anno_trabajo SET rango_regalias='" & dt.Rows(intFila)("anno_trabajo") & "' " & _
                         "WHERE anno_trabajo ='" & dt.Rows(intFila)("anno_trabajo") & "'"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
            Next
            strSQL = "ALTER TABLE anno_trabajo ALTER COLUMN rango_regalias varchar(10) NOT NULL "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        End If
        Application.DoEvents()
        cmd.Dispose()
        cnn.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
Err_Renamed:
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Firebird version of the rango_regalias migration. It follows the same fill-then-restrict
    ''' order and sets NOT NULL through RDB$NULL_FLAG in RDB$RELATION_FIELDS.
    ''' </summary>
    Friend Sub CrearCampoRangoRegalias(ByVal Conexion As FbConnection, ByVal CadenaConexion As String, Optional ByVal ObjetoMensaje As Object = Nothing)
        On Error GoTo Err_Renamed
        Dim cnn As New FbConnection(CadenaConexion)
        Dim cmd As FbCommand = cnn.CreateCommand()
        Dim da As FbDataAdapter
        Dim dt As New DataTable
        cnn.Open()
        Dim strSQL As String = ""
        Dim blnNuevoCampo As Boolean = False
        Application.DoEvents()
        Dim intFila As Integer
        If Not f_blnCampoExiste("rango_regalias", "anno_trabajo", CadenaConexion) Then
            If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "Creando nuevo campo..."
            Application.DoEvents()
            strSQL = "ALTER TABLE anno_trabajo  ADD rango_regalias VARCHAR(10); "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "SELECT anno_trabajo FROM ANNO_TRABAJO "
            da = New FbDataAdapter(strSQL, cnn)
            da.Fill(dt)
            For intFila = 0 To dt.Rows.Count - 1
                strSQL = "UPDATE anno_trabajo SET rango_regalias='" & dt.Rows(intFila)("anno_trabajo") & "' " & _
                         "WHERE anno_trabajo='" & dt.Rows(intFila)("anno_trabajo") & "'"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
            Next
            ' The flag is set only after every row has a value, so rows left empty do not end up
            ' under the new constraint.
            strSQL = "UPDATE RDB$RELATION_FIELDS SET RDB$NULL_FLAG = 1 WHERE (lower(RDB$FIELD_NAME) = 'rango_regalias') AND (lower(RDB$RELATION_NAME) = 'anno_trabajo'); "
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
        End If
        Application.DoEvents()
        cmd.Dispose()
        cnn.Close()
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = ""
        Application.DoEvents()
        Exit Sub
Err_Renamed:
        If ObjetoMensaje IsNot Nothing Then ObjetoMensaje.Text = "ERROR AL CREAR NUEVO CAMPO O VISTA."
        Application.DoEvents()
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Fills the title, module, caption and version labels from pg.VersionPrograma with letter
    ''' codes, and appends the database manager type to the version text.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        lblTitulo.Text = pg.VersionPrograma("D").ToUpper
        lblNombreModulo.Text = pg.VersionPrograma("N").ToUpper
        lblMensajeTitulo.Text = pg.VersionPrograma("C").ToUpper
        lblVersion.Text = "Versión: " & pg.VersionPrograma("V") & " - " & TipoAdministradorBaseDatos()

        ' picUsuario starts with its ErrorImage, the same picture txtUsuario_Leave uses for any
        ' user other than "sys"; errors here are ignored.
        On Error Resume Next
        picUsuario.Image = picUsuario.ErrorImage
        cboBaseDatos.Focus()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Startup order matters: start the local SQL instance, call Ejecutar so txtbase holds the pipe
    ''' name, then RutaFirebird, then InformacionBaseDatos, which needs m_strRutaFb.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.aceptar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
        On Error GoTo 0
        On Error GoTo Err_Renamed

        ' cmd.exe runs sqllocaldb with the instance's start command. Process.Start does not wait
        ' for it, so loading goes on while the instance starts.
        Dim serviciosql As New Process()
        Dim cmd As New ProcessStartInfo("cmd.exe")
        cmd.Arguments = "/c ""sqllocaldb.exe start v11.0 -a -b -c | sqllocaldb.exe start v11.0"""
        serviciosql.StartInfo = cmd
        serviciosql.Start()
        Ejecutar()

        RutaFirebird()
        Call InformacionBaseDatos()
        cboBaseDatos.Focus()
        Exit Sub
' The error text is shown only when f_blnError returns True.
Err_Renamed:
        Dim strError As String = ""
        If f_blnError(strError) Then
            MessageBox.Show(strError, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Starts the title animation and selects the first database. m_blnPrimeraVez is cleared first,
    ''' so this selection opens a real connection. If index 0 was already selected,
    ''' SelectedIndexChanged does not fire and no connection starts.
    ''' </summary>
    Private Sub frmInicioSesion2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        Dim strErr As String = ""
        lblMensajeIniciarSesion.Text = ""
        tmrAnimarTexto.Enabled = True
        tTip.SetToolTip(picLogin, ConexionA() & " - Tiempo de Espera para Conexión: " & CStr(m_strTimpoSegundosConexion) & " Seg.")
        m_blnPrimeraVez = False
        cboBaseDatos.Focus()
        If cboBaseDatos.Items.Count <> 0 Then cboBaseDatos.SelectedIndex = 0

        cboBaseDatos.Focus()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Disposes the form as soon as it closes, so the form's resources are freed when the login
    ''' window goes away by Escape, Cancel or the close box.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the login window.
    ''' </summary>
    Private Sub frmInicioSesion2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub


    ''' <summary>
    ''' Login sequence: the form checks, then the active flag, then the password. Each step shows
    ''' its own message and stops the sequence on failure. On success the year is taken from the
    ''' combo if cboAño_SelectedIndexChanged has not set it yet, this form is hidden, and
    ''' mdisysconfiguracion is shown.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            If Not f_blnDatosCorrectos() Then Exit Sub
            If Not f_blnUsuarioActivo() Then Exit Sub

            If f_blnConexionExitosa() Then
                ' f_Val turns the combo text into a number; an empty or non-numeric text leaves
                ' the year at whatever f_Val returns for it.
                If g_intAño = 0 Then g_intAño = f_Val(cboAño.Text)

                tmrAnimarTexto.Enabled = False
                Me.Hide()
                mdisysconfiguracion.Show()
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & vbNewLine & "Descripción: " & vbNewLine & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the connection properties dialog with the current database as its default. If the
    ''' dialog returns OK, the catalog is reloaded and the first entry is selected, which starts a
    ''' new connection. Focus then moves to the user name, the year or the database combo, depending
    ''' on whether a year is available and selected.
    ''' </summary>
    Private Sub btnOpcionesRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpcionesRed.Click
        On Error Resume Next
        Dim strBaseDatos As String = ""
        With frmPropiedadesConexionRed
            If cboBaseDatos.Items.Count = 0 Then
                strBaseDatos = ""
            Else
                strBaseDatos = If(cboBaseDatos.SelectedIndex <> -1, ItemData(cboBaseDatos), "")
            End If
            .strBaseDatosPredeterminada = strBaseDatos
            If .ShowDialog = DialogResult.OK Then
                Call InformacionBaseDatos(True)
            End If
            If cboAño.Enabled And cboAño.SelectedIndex <> -1 Then
                txtUsuario.Focus()
            ElseIf cboAño.Enabled And cboAño.Items.Count > 0 Then
                cboAño.Focus()
            Else : cboBaseDatos.Focus()
            End If
        End With
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' The Enter and Leave handlers move the asterisk marker next to the label of the field being
    ''' edited.
    ''' </summary>
    Private Sub cboBaseDatos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBaseDatos.Enter
        AsteriscoTop(lblEntidad, True)
    End Sub
    Private Sub cboBaseDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBaseDatos.Leave
        AsteriscoTop(lblEntidad, False)
    End Sub
    ''' <summary>
    ''' Enter moves to the year combo, or straight to the user name when the year is locked.
    ''' </summary>
    Private Sub cboBaseDatos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBaseDatos.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If cboAño.Enabled Then
                cboAño.Focus()
            Else : txtUsuario.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles a new database choice. It resets the connection state, reads the database and server
    ''' from the item data, pings the server, and builds g_strConexion for the engine in
    ''' g_strTipoServidor. Except during the first load, it then disables the form, shows the
    ''' progress bar and starts AbrirConexion on a new thread. Any exception restores the form and
    ''' leaves m_blnNoConexion True.
    ''' </summary>
    Private Sub cboBaseDatos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBaseDatos.SelectedIndexChanged
        Dim strMsgConexion As String = ""
        Dim strRutaBD As String = ""     'Ruta de BD
        ' Marked as not connected and the year list cleared first, so an early exit below leaves
        ' the login blocked until a connection succeeds.
        m_blnNoConexion = True
        cboAño.Items.Clear()
        If cboBaseDatos.Items.Count = 0 Then Exit Sub
        If cboBaseDatos.SelectedIndex = -1 Then Exit Sub
        Try


            If cn.State = ConnectionState.Open Then cn.Close()


            m_strBaseDatos = ItemData(cboBaseDatos)
            m_strServidor = ItemData1(cboBaseDatos)

            ' A blank database or server in the item data stops here without any message.
            If m_strBaseDatos.Trim.Length = 0 Or m_strServidor.Trim.Length = 0 Then Exit Sub


            Red.g_strNombreServidor = Red.f_strNombreServidor(m_strServidor)


            g_strBaseDatos = m_strBaseDatos

            cboBaseDatos.Focus()
            ' An unreachable server stops the process before any connection string is built, and
            ' the message names the resolved server.
            If Not Red.HacerPing(Red.g_strNombreServidor, False) Then
                strMsgConexion = "No se ha podido establecer conexión con <" & Red.g_strNombreServidor & ">, verifique el nombre del host(servidor) o que el mismo se encuentre iniciado o conectado en la red. " & vbNewLine & vbNewLine
                strMsgConexion = strMsgConexion & "Para corregir el nombre o la dirección IP del equipo remoto haga clic en el botón CONEXIÓN..."
                MessageBox.Show(strMsgConexion, "Error en Conexión", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If m_strBaseDatos.Length = 0 Then
                strMsgConexion = "Base de datos inválida." & vbNewLine & vbNewLine
                strMsgConexion = strMsgConexion & "Para corregir el nombre de la base de datos haga clic en el botón CONEXIÓN..."
                MessageBox.Show(strMsgConexion, "Error en Conexión", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If cboBaseDatos.SelectedIndex = -1 Then Exit Sub



            Select Case g_strTipoServidor
                Case "SQL SERVER"
                    ' A local SQL Server is reached in two ways. On builds below 9200, Ejecutar
                    ' refreshes txtbase, and the data source becomes a named pipe on "." followed
                    ' by that text. Otherwise the whole content of db\versionsql.txt is used as
                    ' the data source. If that file is missing, strRutaBD stays empty and the
                    ' connection string gets an empty Data Source.
                    If m_strServidor = "localhost" Then
                        Dim versionSO As OperatingSystem = Environment.OSVersion
                        ' Build is an integer, converted to text and back with f_Val for the
                        ' comparison.
                        Dim versionStr As String = versionSO.Version.Build

                        If f_Val(versionStr) < 9200 Then 'Hasta Windows 7


                            Ejecutar()
                            strRutaBD = "np:\\" & "." & txtbase.Text
                        Else 'Windows 8 o superior

                            Dim rutaArchivo As String = My.Application.Info.DirectoryPath & "\..\db\versionsql.txt"

                            If (System.IO.File.Exists(rutaArchivo)) Then
                                strRutaBD = System.IO.File.ReadAllText(rutaArchivo)
                            Else
                                MessageBox.Show("El archivo no existe en la ruta especificada.")
                            End If


                        End If


                        g_strConexion = "Data Source=" & strRutaBD & ";Initial Catalog=" & m_strBaseDatos & ";Persist Security Info=False;" & _
                                            "Integrated Security=true;" & _
                                            "Connect Timeout=" & CStr(m_strTimpoSegundosConexion) & ";"
                    Else

                        ' One fixed server value uses the separate g_strInicioSesionnube and
                        ' g_strPwdnube login. Every other remote SQL Server uses g_strInicioSesion
                        ' and g_strPwd.
                        If m_strServidor = "203.0.113.10" Then
                            g_strConexion = "Data Source=" & m_strServidor & ";Initial Catalog=" & m_strBaseDatos & ";" & _
                         "Integrated Security=false;" & "User ID=" & g_strInicioSesionnube & _
                         ";Password=" & g_strPwdnube & ";Connect Timeout=" & CStr(m_strTimpoSegundosConexion) & ";"
                        Else
                            g_strConexion = "Data Source=" & m_strServidor & ";Initial Catalog=" & m_strBaseDatos & ";Persist Security Info=False;" & _
                                              "Integrated Security=false;" & "User ID=" & g_strInicioSesion & _
                                              ";Password=" & g_strPwd & ";Connect Timeout=" & CStr(m_strTimpoSegundosConexion) & ";"
                        End If
                    End If


                Case "FIREBIRDSQL"
                    ' For Firebird the timeout value is used as Connection Lifetime, and
                    ' m_strBaseDatos is passed as the database path or alias on the host.
                    g_strConexion = "Host=" & m_strServidor & ";User Id=" & g_strInicioSesion & ";Password=" & g_strPwd & ";Database=" & m_strBaseDatos & ";Connection Lifetime=" & CStr(m_strTimpoSegundosConexion) & ";"
            End Select

            ' Before the form is first shown, only the connection string is prepared.
            If m_blnPrimeraVez Then Exit Sub

            ActDesFormulario(False)
            With m_tltMensajeProgreso
                .Active = True
                .AutomaticDelay = 500
                .AutoPopDelay = 5000
                .InitialDelay = 500
                .ShowAlways = True
                .ToolTipIcon = ToolTipIcon.Info
                .ToolTipTitle = "Conexión Remota"
                strMsgConexion = "* Conectando con equipo remoto <" & m_strServidor & ">. " & vbNewLine
                strMsgConexion = strMsgConexion & "* Tiempo para establecer la conexión: " & CStr(m_strTimpoSegundosConexion) & " Seg." & vbNewLine
                strMsgConexion = strMsgConexion & "* Si no hay enlace, contacte al administrador de la red. "
                .SetToolTip(pgb, strMsgConexion)

                ' The balloon is placed 200 pixels to the left of and 300 pixels above the
                ' progress bar's position.
                Dim p As Point = New Point(pgb.Left - 200, pgb.Top - 300)
                .Show(strMsgConexion, pgb, p)
            End With
            ' The bar gets one step per second of timeout (60 with the default), and tmr_Tick
            ' advances it one step per tick.
            pgb.Maximum = Val(m_strTimpoSegundosConexion)
            pgb.Value = 0
            tmr.Enabled = True
            pgb.Visible = True
            m_blnTerminaHilo = False
            Hilo = New System.Threading.Thread(AddressOf AbrirConexion)
            ' The check is turned off before the thread starts so the worker can touch controls.
            ' AbrirConexion turns it back on when it finishes.
            Control.CheckForIllegalCrossThreadCalls = False 'Linea importante
            Hilo.Start()
            cboBaseDatos.Focus()
        Catch ex As Exception
            ActDesFormulario(True)
            tmr.Enabled = False
            pgb.Visible = False
            m_blnNoConexion = True
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & vbNewLine & "Descripción: " & vbNewLine & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Visible = True
            cboBaseDatos.Focus()
            Control.CheckForIllegalCrossThreadCalls = True
            Exit Sub
        End Try
    End Sub


    Private Sub cboAño_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAño.Enter
        AsteriscoTop(lblAño, True)
    End Sub
    Private Sub cboAño_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAño.Leave
        AsteriscoTop(lblAño, False)
    End Sub
    Private Sub cboAño_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboAño.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtUsuario.Focus()
    End Sub
    ''' <summary>
    ''' Updates the year globals from the year combo. An empty list sets all three to 0. No
    ''' selection sets the working and current years to 0 but keeps g_intAño. Text longer than 4
    ''' characters takes the year from the item data; otherwise the text itself is parsed, so "2020"
    ''' is read directly.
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
                    g_intAñoTrabajo = f_Val(Me.cboAño.Text)
                    g_intAñoActual = g_intAñoTrabajo
                    g_intAño = g_intAñoTrabajo
                End If

            End If
        End With
    End Sub


    ''' <summary>
    ''' Accept needs a user name; the password is checked later in f_blnDatosCorrectos.
    ''' </summary>
    Private Sub txtUsuario_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.TextChanged
        btnAceptar.Enabled = txtUsuario.TextLength > 0
    End Sub
    ''' <summary>
    ''' Shows InitialImage for "sys" and ErrorImage for everyone else. Then, only when a connection
    ''' and a selected database are in place and seg_usuario exists, it looks up the full name and
    ''' shows it in upper case. An unknown user leaves the label with whatever f_strCampo returns.
    ''' </summary>
    Private Sub txtUsuario_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.Leave
        On Error GoTo Err_Renamed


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
        ' These guards keep the lookup from running during a connection attempt or against a
        ' database that is not this application's.
        If m_blnNoConexion Then Exit Sub
        If m_strBaseDatos.Trim.Length = 0 Then Exit Sub
        If String.IsNullOrEmpty(Convert.ToString(g_strConexion)) Then Exit Sub
        If g_strConexion Is Nothing Then Exit Sub
        If cboBaseDatos.Items.Count = 0 Then Exit Sub
        If cboBaseDatos.SelectedIndex = -1 Then Exit Sub

        If Not f_blnTablaExiste("seg_usuario", g_strConexion) Then Exit Sub


        lblNombresCompletos.Text = SqlS.f_strCampo("seg_usuario", "nom_completo", "lower(nom_usuario)='" & txtUsuario.Text.ToLower.Replace("'", "''") & "'", g_strConexion).ToUpper
        Exit Sub
Err_Renamed:
        Dim strError As String = ""
        If f_blnError(strError) Then
            MessageBox.Show(strError, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    Private Sub txtUsuario_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.Enter
        lblNombresCompletos.Text = ""
        AsteriscoTop(lblUsuario, True)
    End Sub
    ''' <summary>
    ''' Enter moves from the user name to the password.
    ''' </summary>
    Private Sub txtUsuario_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUsuario.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtContraseña.Focus()
    End Sub


    Private Sub txtContraseña_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContraseña.Enter
        AsteriscoTop(lblContraseña, True)
    End Sub
    Private Sub txtContraseña_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContraseña.Leave
        AsteriscoTop(lblContraseña, False)
    End Sub
    ''' <summary>
    ''' From the password, Enter moves to Accept if it is enabled and to Cancel otherwise.
    ''' </summary>
    Private Sub txtContraseña_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtContraseña.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If btnAceptar.Enabled Then
                btnAceptar.Focus()
            Else : btnCancelar.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows lblAsterisco aligned with the given label when a field gains focus and hides it when
    ''' the field loses focus. The Select compares EsEnter with True.
    ''' </summary>
    Private Sub AsteriscoTop(ByVal ObjetoTop As Label, ByVal EsEnter As Boolean)
        Dim boolActivo As Boolean = True
        Select Case EsEnter
            Case boolActivo
                lblAsterisco.Visible = True
                lblAsterisco.Top = ObjetoTop.Top
            Case Else
                lblAsterisco.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Double-clicking the picture opens frmReconexion as a modal dialog with its reconnect button
    ''' hidden.
    ''' </summary>
    Private Sub picLogin_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLogin.DoubleClick
        With frmReconexion
            .btnReconectar.Visible = False
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Appends the next character of m_strMesnsaje on each tick and stops when the static counter
    ''' reaches the message length, so an N-character message takes N ticks. The counter keeps its
    ''' value between calls.
    ''' </summary>
    Private Sub tmrAnimarTexto_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAnimarTexto.Tick
        Static c As Integer
        With lblMensajeIniciarSesion
            c += 1
            .Text &= m_strMesnsaje.Substring(c - 1, 1)
            If c = m_strMesnsaje.Length Then
                tmrAnimarTexto.Enabled = False
                cboBaseDatos.Focus()
            End If

        End With
    End Sub

    ''' <summary>
    ''' Advances the bar one step per tick, stopping at Maximum - 1 (59 of 60) so it never shows as
    ''' full while waiting. Once the worker sets m_blnTerminaHilo, it aborts the thread if still
    ''' alive, hides the bar and re-enables the form. The timer is turned off only when no error is
    ''' pending, so after a failure it keeps ticking.
    ''' </summary>
    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick
        If Not m_blnErrorConexion Then
            If pgb.Value < pgb.Maximum Then
                With pgb
                    .Value += 1
                    If .Value = .Maximum Then .Value -= 1
                End With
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

    ''' <summary>
    ''' Passes the fixed web address to Process.Start, which opens it with the system's default
    ''' handler.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("www.sitio-asociado.example")
    End Sub

    Private Sub lblTitulo_Click(sender As Object, e As EventArgs) Handles lblTitulo.Click

    End Sub

    Private Sub lblNombresCompletos_Click(sender As Object, e As EventArgs) Handles lblNombresCompletos.Click

    End Sub


    ''' <summary>
    ''' Runs sqllocaldb "info v11.0" and "start v11.0" without a window and captures their output.
    ''' From the info output it keeps the last non-blank token after splitting on space, comma,
    ''' period, colon and tab, and stores it in txtbase, which cboBaseDatos_SelectedIndexChanged
    ''' uses as the pipe name. For example, output "a: b.c" splits into a, "", b, c and leaves "c".
    ''' </summary>
    Private Sub Ejecutar()
        If (pg.f_strArquitecturaOS = "x86") Then
            Dim mmbar2 = "info v11.0"
            Dim dmbar2 = "sqllocaldb.exe"
            Dim mmbar3 = "start v11.0"
            Dim dmbar3 = "sqllocaldb.exe"
            Dim si2 As New ProcessStartInfo(dmbar2, mmbar2)
            Dim si3 As New ProcessStartInfo(dmbar3, mmbar3)
            ' UseShellExecute must be False for RedirectStandardOutput to work.
            si2.UseShellExecute = False
            si3.UseShellExecute = False
            si2.ErrorDialog = False
            si3.ErrorDialog = False
            si2.CreateNoWindow = True
            si3.CreateNoWindow = True
            si2.RedirectStandardOutput = True
            si3.RedirectStandardOutput = True
            Try
                Dim p As Diagnostics.Process
                Dim u As Diagnostics.Process
                p = Diagnostics.Process.Start(si2)
                u = Diagnostics.Process.Start(si3)
                Dim strCadena As String
                Dim strCadena1 As String
                Dim err As System.IO.StreamReader
                err = p.StandardOutput
                Dim errr As System.IO.StreamReader
                errr = u.StandardOutput
                ' Each output is read to the end, so this call waits for both sqllocaldb processes
                ' to finish writing.
                strCadena = err.ReadToEnd
                strCadena1 = errr.ReadToEnd
                err.Close()
                errr.Close()
                p.Dispose()
                u.Dispose()
                textbox1.Text = strCadena
                Dim unString As String = textbox1.Text
                Dim sep As Char() = {" ", ",", ".", ":", ControlChars.Tab}
                Dim subString1 As String()
                'Cortamos la string 1 por cada separador
                subString1 = unString.Split(sep)
                For Each s As String In subString1
                    If s.Trim() <> "" Then
                        ' Each non-blank token overwrites txtbase, so only the last one remains,
                        ' and it is assigned without being trimmed.
                        txtbase.Text = s
                    End If
                Next

            Catch ex As Exception
                ' A failure to start sqllocaldb leaves its message in textbox1 and txtbase
                ' unchanged.
                textbox1.Text = ex.Message
            End Try
        ElseIf (pg.f_strArquitecturaOS = "x64") Then
            ' The x64 branch calls sqllocaldb by its full install path and swaps the two start
            ' infos: p runs "start" and u runs "info". strCadena still reads u, so the parsed text
            ' is again the info output.
            Dim mmbar2 = "info v11.0"
            Dim dmbar2 = "C:\Program Files\Microsoft SQL Server\110\Tools\Binn\sqllocaldb.exe"
            Dim mmbar3 = "start v11.0"
            Dim dmbar3 = "C:\Program Files\Microsoft SQL Server\110\Tools\Binn\sqllocaldb.exe"
            Dim si2 As New ProcessStartInfo(dmbar3, mmbar3)
            Dim si3 As New ProcessStartInfo(dmbar2, mmbar2)
            si2.UseShellExecute = False
            si3.UseShellExecute = False
            si2.ErrorDialog = False
            si3.ErrorDialog = False
            si2.CreateNoWindow = True
            si3.CreateNoWindow = True
            si2.RedirectStandardOutput = True
            si3.RedirectStandardOutput = True
            Try
                Dim p As Diagnostics.Process
                Dim u As Diagnostics.Process
                p = Diagnostics.Process.Start(si2)
                u = Diagnostics.Process.Start(si3)
                Dim strCadena As String
                Dim strCadena1 As String
                Dim err As System.IO.StreamReader
                Dim err2 As System.IO.StreamReader
                err = p.StandardOutput
                err2 = u.StandardOutput
                strCadena = err2.ReadToEnd
                strCadena1 = err.ReadToEnd
                err2.Close()
                err.Close()
                p.Dispose()
                u.Dispose()
                textbox1.Text = strCadena
                Dim unString As String = textbox1.Text
                Dim sep As Char() = {" ", ",", ".", ":", ControlChars.Tab}
                Dim subString1 As String()
                'Cortamos la string 1 por cada separador
                subString1 = unString.Split(sep)
                For Each s As String In subString1
                    If s.Trim() <> "" Then
                        txtbase.Text = s
                    End If
                Next

            Catch ex As Exception
                textbox1.Text = ex.Message
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Passes the fixed web address to Process.Start, which opens it with the default handler.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("www.portal-soporte.example")
    End Sub
End Class
