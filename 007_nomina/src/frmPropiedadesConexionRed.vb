' Implements a dialog where the user picks a database engine (SQL Server, PostgreSQL or Firebird),
' a server address and a database, checks a login against it, and stores the choice as a row of
' servidor_db in a local embedded Firebird database. On load it opens that local database through
' cnFb and reads the stored row into txtDescripcion, with the row id kept in its Tag. The server
' address is read from txtIP, which is filled in three ways: by selecting a node in the tree that
' EquiposRed builds from the network, by choosing an entry in cboLocal, or by typing into
' txtNombreEquipoRemoto. Selecting a computer or address lists its databases through BaseDatos.
' The SQL Express instance suffix is added to tree node texts by the RecorrerTreeView overloads
' and removed by QuitarInstanciaSQl. Long operations call DesactivarActivarObjetos(False) to lock
' the controls and must call it again with no argument to unlock them.
Imports System.IO

Public Class frmPropiedadesConexionRed
    Private m_strServidor As String
    Private m_strWindows As String
    ''' <summary>
    ''' Folder of the embedded Firebird client library, set by ConfigINI from the architecture
    ''' string; it stays Nothing when that string is neither "x86" nor "x64".
    ''' </summary>
    Private m_strRutaFb As String

    ''' <summary>
    ''' Connection string that f_blnConexionExitosa builds for the engine named in
    ''' g_strTipoServidor; it is used only for the login query.
    ''' </summary>
    Private m_strConexion As String

    ''' <summary>
    ''' Reset to an empty string each time the form loads; nothing else in this class assigns it.
    ''' </summary>
    Friend strBaseDatosPredeterminada As String = ""

    ''' <summary>
    ''' Disposes the form as soon as it closes, so the same instance cannot be shown again after
    ''' closing.
    ''' </summary>
    Private Sub frmPropiedadesConexionRed_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    ''' <summary>
    ''' Clears the default database name, then runs CargaInicial, which prepares the Firebird
    ''' library path and loads the stored server row.
    ''' </summary>
    Private Sub frmPropiedadesConexionRed_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        strBaseDatosPredeterminada = ""

        CargaInicial()
    End Sub

    ''' <summary>
    ''' Finds the instance suffix currently in the tree (for example "\SQLEXPRESS" taken from
    ''' "PC1\SQLEXPRESS") and removes it, ignoring case, from every node below the workgroup roots.
    ''' Only the first suffix found is stripped, so nodes that carry a different suffix keep it.
    ''' </summary>
    Private Sub QuitarInstanciaSQl()
        Dim strInstSql As String = EncontrarInstanciaSQL(tvwEquipos)

        ' An empty result means no computer node contains a backslash, so there is nothing to
        ' strip.
        If strInstSql.Equals("") = False Then
            RecorrerTreeView(tvwEquipos, strInstSql, "")
        End If
    End Sub

    ''' <summary>
    ''' Uses VB Replace with CompareMethod.Text, so matching ignores case: "pc1\sqlexpress" with
    ''' search "\SQLEXPRESS" and replacement "" gives "pc1".
    ''' </summary>
    Private Function ReemplazarTexto(ByVal CadenaPrincipal As String, ByVal CadenaBuscar As String, ByVal CadenaReemplazar As String) As String
        Dim strResultado As String
        strResultado = Replace(CadenaPrincipal, CadenaBuscar, CadenaReemplazar, , , CompareMethod.Text)

        Return strResultado
    End Function

    ''' <summary>
    ''' Searches only the workgroup roots and their direct children (the computer nodes). Address
    ''' nodes are never inspected. Returns the text from the first backslash to the end, backslash
    ''' included, so "SRV\SQLEXPRESS" gives "\SQLEXPRESS". Returns "" when the tree is empty or no
    ''' computer node has a backslash.
    ''' </summary>
    Private Function EncontrarInstanciaSQL(ByRef Arbol As TreeView) As String
        Dim bntManejadorNodo As TreeNode
        Dim oNoodoFoco As TreeNode
        Dim intRow As Integer = -1

        EncontrarInstanciaSQL = ""

        With Arbol
            If .Nodes.Count = 0 Then Exit Function

            For Each bntManejadorNodo In .Nodes
                For Each oNoodoFoco In bntManejadorNodo.Nodes
                    intRow = oNoodoFoco.Text.IndexOf("\")

                    If intRow <> -1 Then
                        Return (oNoodoFoco.Text.Substring(intRow, oNoodoFoco.Text.Length - intRow))
                    End If
                Next
            Next
        End With
    End Function

    ''' <summary>
    ''' Recursive depth-first walk that appends TextoInsertar to every descendant of oNodo but not
    ''' to oNodo itself. The text is appended unconditionally, so a second call adds a second
    ''' suffix. Callers that change the suffix strip the old one first with QuitarInstanciaSQl.
    ''' </summary>
    Private Sub RecorrerHijos(ByVal oNodo As TreeNode, ByVal TextoInsertar As String)
        Dim oNodoHijo As TreeNode
        Dim strTextoAnterior As String

        If oNodo.Nodes.Count = 0 Then Exit Sub

        For Each oNodoHijo In oNodo.Nodes
            strTextoAnterior = oNodoHijo.Text
            oNodoHijo.Text = strTextoAnterior & TextoInsertar
            RecorrerHijos(oNodoHijo, TextoInsertar)
        Next
    End Sub

    ''' <summary>
    ''' Two-argument overload: appends the text to every node below each root. Workgroup names stay
    ''' unchanged, while computer and address nodes gain the suffix, e.g. "PC1" becomes
    ''' "PC1\SQLEXPRESS".
    ''' </summary>
    Private Sub RecorrerTreeView(ByRef Arbol As TreeView, ByVal TextoInsertar As String)
        Dim bntManejadorNodo As TreeNode

        With Arbol
            If .Nodes.Count = 0 Then Exit Sub

            For Each bntManejadorNodo In .Nodes
                RecorrerHijos(bntManejadorNodo, TextoInsertar)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Same traversal as the appending overload, but each descendant's text is passed through
    ''' ReemplazarTexto, so the search is case-insensitive and every occurrence in the text is
    ''' replaced.
    ''' </summary>
    Private Sub RecorrerHijos(ByVal oNodo As TreeNode, ByVal TextoBuscar As String, ByVal TextoReemplazar As String)
        Dim oNodoHijo As TreeNode
        Dim strTextoAnterior As String

        If oNodo.Nodes.Count = 0 Then Exit Sub

        For Each oNodoHijo In oNodo.Nodes
            strTextoAnterior = oNodoHijo.Text
            oNodoHijo.Text = ReemplazarTexto(strTextoAnterior, TextoBuscar, TextoReemplazar)
            RecorrerHijos(oNodoHijo, TextoBuscar, TextoReemplazar)
        Next
    End Sub

    ''' <summary>
    ''' Three-argument overload: search and replace over every node below each root, leaving the
    ''' root texts as they are.
    ''' </summary>
    Private Sub RecorrerTreeView(ByRef Arbol As TreeView, ByVal TextoBuscar As String, ByVal TextoReemplazar As String)
        Dim bntManejadorNodo As TreeNode

        With Arbol
            If .Nodes.Count = 0 Then Exit Sub

            For Each bntManejadorNodo In .Nodes
                RecorrerHijos(bntManejadorNodo, TextoBuscar, TextoReemplazar)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Engines other than SQL Server have no named instance, so the SQL Express option is switched
    ''' off for them. ConfigINI must run before InformacionBaseDatosFireBird because the embedded
    ''' connection string includes m_strRutaFb.
    ''' </summary>
    Private Sub CargaInicial()
        If rbtPostgres.Checked Or rbtFirebird.Checked Then
            chkInstanciaSQLExpress.Checked = False
            chkInstanciaSQLExpress.Enabled = False
        End If

        ConfigINI()

        InformacionBaseDatosFireBird()
    End Sub

    ''' <summary>
    ''' Chooses the library folder beside the executable from the architecture string: "x64" selects
    ''' the _x64 folder and "x86" selects the _x86 folder. Any other value leaves the field
    ''' unchanged.
    ''' </summary>
    Private Sub ConfigINI()
        If pg.f_strArquitecturaOS = "x86" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\Firebird-2.5_x86"
        ElseIf pg.f_strArquitecturaOS = "x64" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\Firebird-2.5_x64"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds g_strFb as an embedded connection to gerencie.gdb in the firebird folder one level
    ''' above the application folder, and opens cnFb with it. Then it reads servidor_db into
    ''' txtDescripcion. cnFb is left open afterwards because btnGuardar and btnGuardarDescripcion
    ''' begin their transactions on it.
    ''' </summary>
    Private Sub InformacionBaseDatosFireBird()
        Dim dt As DataTable
        Dim intRow As Integer

        Try
            txtDescripcion.Text = ""
            txtDescripcion.Tag = ""

            ' The connection string is replaced next, so the connection is closed first when it is
            ' already open.
            If cnFb.State = ConnectionState.Open Then cnFb.Close()

            g_strFb = "pooling=False;initial catalog=" & My.Application.Info.DirectoryPath & "\..\firebird\gerencie.gdb" & _
                  ";character set=UNICODE_FSS" & _
                  ";connection lifetime=30" & _
                  ";server type=Embedded" & _
                  ";user id=SYSDBA" & _
                  ";password=MASTERKEY" & _
                  ";client library=" & m_strRutaFb & "\fbembed.dll"

            cnFb.ConnectionString = g_strFb
            cnFb.Open()

            dt = Fb.f_dtDataTable("SELECT * FROM servidor_db ", g_strFb)

            ' With no stored row, Text and Tag both stay "". The save handlers read an empty Tag
            ' as "insert a new row" instead of updating one.
            If dt.Rows.Count = 0 Then Exit Sub

            ' intRow is never assigned, so it is 0 and only the first row is loaded. Its
            ' ide_servidor goes into Tag and becomes the key of later UPDATE statements.
            txtDescripcion.Tag = dt.Rows(intRow).Item("ide_servidor")
            txtDescripcion.Text = dt.Rows(intRow).Item("descripcion")

        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & ControlChars.CrLf & "Origen: " & ex.Source & " " & ControlChars.CrLf & "Descripción: " & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Shows an open-file dialog for Firebird database files and returns the chosen path. It
    ''' returns "" on cancel, on a wrong extension or on an exception. A previous path of "-" is
    ''' treated the same as no previous path.
    ''' </summary>
    Private Function f_strAbrirBaseDatoFireBird(Optional ByVal strDirAnterior As String = "", Optional ByVal strPathAdicional As String = "") As String
        Dim RADIALOGFILE As OpenFileDialog = New OpenFileDialog
        Dim strResultado As String = ""

        If strDirAnterior = "-" Then strDirAnterior = ""

        With RADIALOGFILE
            ' Length is used as a Boolean here: any non-zero length counts as True and preselects
            ' that file name.
            If strDirAnterior.Length Then
                .FileName = strDirAnterior
                .InitialDirectory = "c:\"
            Else
                .FileName = ""
                .InitialDirectory = "c:\"
            End If

            .Title = "Buscar Archivos de Base de Datos Firebird"
            .Filter = "Todos los archivos de base de datos firebird|*.gdb;*.fdb;*.ib|Archivo base de datos (gdb)|*.gdb|Archivo base de datos (fdb)|*.fdb|Archivo base de datos (ib)|*.ib"
            .DefaultExt = "gdb"
            .FilterIndex = 1
            .RestoreDirectory = False

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    ' The filter can be bypassed by typing a name, so the extension is checked
                    ' again, ignoring case. For example "C:\db\NOMINA.FDB" gives ".fdb" and is
                    ' accepted, while "x.txt" shows the message and the jump to Fin returns "".
                    If Path.GetExtension(.FileName).ToLower <> ".gdb" And Path.GetExtension(.FileName).ToLower <> ".fdb" And Path.GetExtension(.FileName).ToLower <> ".ib" Then
                        MessageBox.Show("La extención del archivo es inválida, debe ser una base de datos firebird.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        GoTo Fin
                    End If

                    strResultado = .FileName
                Catch ex As Exception
                    strResultado = ""

                    MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & ControlChars.CrLf & "Origen: " & ex.Source & " " & ControlChars.CrLf & "Descripción: " & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
        End With

Fin:
        Return strResultado
    End Function

    ''' <summary>
    ''' Walks the "WinNT:" directory provider. Its children are workgroups or domains, and their
    ''' children are computers. Builds three tree levels: workgroups, computers (name plus optional
    ''' instance suffix), and one node per address returned by ObetenerIPColeccion. Nodes are always
    ''' added to tvwEquipos, while xTvw is only cleared, disabled and re-enabled. The return value
    ''' counts computers, not addresses.
    ''' </summary>
    Private Function EquiposRed(ByVal xTvw As TreeView, ByVal Mensaje As Object, ByVal Optional IncluirInstanciaSQLExress As Boolean = False, ByVal Optional NombreInstanciaSQLExpress As String = "", ByVal Optional ExpandirTodo As Boolean = False) As Integer
        Dim NombreEquipo As String = ""
        Dim Ip As String = ""
        Dim IpNumero As Integer = 0
        Dim Ips As Collection

        Dim ipEncontrada As Boolean = False

        Try
            Dim Grupo As System.DirectoryServices.DirectoryEntry
            Dim Child As System.DirectoryServices.DirectoryEntry

            Cursor.Current = Cursors.WaitCursor
            'Reset contents of the treeview
            xTvw.Nodes.Clear()

            xTvw.Enabled = False
            Mensaje.Text = "Iniciando Búsqueda de Equipos en Red..."
            ' DoEvents lets the status text repaint during enumeration, which can take long on a
            ' large network.
            Application.DoEvents()

            Cursor.Current = Cursors.WaitCursor

            tvwEquipos.Nodes.Clear()

            ' Enumerate the children of the group
            Grupo = New DirectoryServices.DirectoryEntry("WinNT:")
            Dim Equipos = Grupo.Children
            Application.DoEvents()
            For Each Grupo In Equipos

                Mensaje.Text = "Cargando Equipos del grupo de trabajo " & Grupo.Name.ToUpper & ", un momento por favor..."
                Application.DoEvents()

                Cursor.Current = Cursors.WaitCursor
                'Add as conteins node
                Dim nodoGrupo As New TreeNode(Grupo.Name.ToUpper)
                nodoGrupo.ImageKey = "gt"
                tvwEquipos.Nodes.AddRange(New TreeNode() {nodoGrupo})
                ' Enumerate the children of the group
                For Each Child In Grupo.Children
                    Cursor.Current = Cursors.WaitCursor
                    Application.DoEvents()
                    ' Skips the child named "schema" in any case so it is not listed as a
                    ' computer.
                    If Child.Name.ToLower <> "schema" Then
                        Ips = ObetenerIPColeccion(Child.Name)
                        ' Add items to the node
                        IpNumero = IpNumero + 1
                        If IncluirInstanciaSQLExress Then
                            NombreEquipo = Child.Name & NombreInstanciaSQLExpress
                        Else
                            NombreEquipo = Child.Name
                        End If

                        Mensaje.Text = "Cargando IPs de " & Child.Name.ToUpper & ", un momento por favor..."
                        Application.DoEvents()
                        Dim nodoPc As New TreeNode(NombreEquipo)
                        nodoGrupo.Nodes.AddRange(New TreeNode() {nodoPc})
                        ' Computers named "servidor" or "server" get dark red text. The colour is
                        ' replaced by DarkBlue below if any of their addresses is marked as
                        ' waiting.
                        If Child.Name.ToString.ToLower = "servidor" Or Child.Name.ToString.ToLower() = "server" Then
                            nodoPc.ForeColor = Color.DarkRed
                        End If

                        If Not (Ips Is Nothing) Then

                            ' VB Collection indices start at 1, hence 1 To Count.
                            For intMiIp As Integer = 1 To Ips.Count
                                ' An address that EsIp rejects, or one that does not answer a
                                ' ping, marks the computer as waiting. The computer's ImageKey is
                                ' overwritten on every pass, so it reflects only the last address.
                                ' Tag and colour, once set, stay. Example: address A fails and
                                ' address B answers, so the image ends as "pc" while Tag stays
                                ' "pausa" and the text is DarkBlue.
                                If EsIp(Ips(intMiIp).ToString) = False Then
                                    nodoPc.ImageKey = "pcs"
                                    ipEncontrada = True
                                ElseIf My.Computer.Network.Ping(Ips(intMiIp).ToString) = False Then
                                    nodoPc.ImageKey = "pcs"
                                    ipEncontrada = True
                                Else
                                    nodoPc.ImageKey = "pc"
                                    ipEncontrada = False
                                End If

                                If IncluirInstanciaSQLExress Then
                                    Ip = Ips(intMiIp).ToString & NombreInstanciaSQLExpress
                                Else
                                    Ip = Ips(intMiIp).ToString
                                End If

                                ' Nodes.Add(key, text, imageKey): the key is the computer name and
                                ' the visible text is the address, with the instance suffix when
                                ' requested.
                                If ipEncontrada Then
                                    nodoPc.Nodes.Add(Child.Name, Ip, "ips")
                                    ' A non-Nothing Tag is what tvwEquipos_AfterSelect checks to
                                    ' skip loading databases for this computer and its addresses.
                                    nodoPc.Tag = "pausa"
                                    nodoPc.ForeColor = Color.DarkBlue
                                Else
                                    nodoPc.Nodes.Add(Child.Name, Ip, "ip")
                                End If
                            Next

                        Else
                            ' When no address collection comes back, the computer name itself
                            ' becomes the single child node, and that node is always marked as
                            ' waiting.
                            If IncluirInstanciaSQLExress Then
                                Ip = Child.Name & NombreInstanciaSQLExpress
                            Else
                                Ip = Child.Name
                            End If

                            nodoPc.Nodes.Add(Child.Name, Ip, "ips")
                            nodoPc.Tag = "pausa"
                            nodoPc.ForeColor = Color.DarkBlue
                            nodoPc.ImageKey = "pcs"
                        End If
                    End If
                Next

            Next
            If ExpandirTodo Then
                tvwEquipos.ExpandAll()
            End If
            Mensaje.Text = "Carga Finalizada"
        Catch ex As Exception
            Cursor.Current = Cursors.Arrow
            Mensaje.Text = ""
            xTvw.Enabled = True

            EquiposRed = 0

            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & ControlChars.CrLf & "Origen: " & ex.Source & " " & ControlChars.CrLf & "Descripción: " & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        Finally
            Cursor.Current = Cursors.Arrow
            Mensaje.Text = ""
            xTvw.Enabled = True

            EquiposRed = IpNumero
        End Try
    End Function

    ''' <summary>
    ''' Connects to the "postgres" maintenance database on strServidor with the given login. Lists
    ''' every database except template0, template1 and postgres into xCbo, and returns the item
    ''' count. sqlLike is always "" here, so no extra filter is added. g_strConexion is overwritten
    ''' as a side effect.
    ''' </summary>
    Private Function CargarBaseDatosPostgres(ByVal xCbo As ComboBox, ByVal strServidor As String, ByVal strLogin As String, ByVal strContraseña As String, ByVal Mensaje As Object) As Integer
        Dim sqlQuery As String = ""
        Dim sqlLike As String = ""
        Dim dt As DataTable
        Dim i As Integer

        Try
            Cursor.Current = Cursors.WaitCursor

            xCbo.Items.Clear()
            xCbo.Text = ""

            CargarBaseDatosPostgres = 0

            Mensaje.Text = "Iniciando Búsqueda de Base de Datos Postgres..."
            Application.DoEvents()

            ' The shared connection cn is closed before the query and again in Finally, so it is
            ' never left open by this method.
            If cn.State = ConnectionState.Open Then cn.Close()

            sqlQuery = "SELECT datname FROM pg_catalog.pg_database WHERE lower(datname)<> 'template1' AND lower(datname)<> 'template0' AND lower(datname)<> 'postgres' " & sqlLike
            xCbo.Enabled = False

            g_strConexion = "Host=" & strServidor & ";" & _
                                  "User Id=" & strLogin & ";" & _
                                  "Password=" & strContraseña & ";" & _
                                  "Database=postgres;"

            dt = SqlS.f_dtDataTable(sqlQuery, g_strConexion)
            Application.DoEvents()

            ' The "no databases" text is cleared by Finally right after it is set, so the status
            ' bar ends blank. The return value is then 0 from the empty combo.
            If dt.Rows.Count = 0 Then
                Mensaje.TEXT = "No se encontraron Base de Datos."
                DesactivarActivarObjetos()
                If xCbo.Enabled = False Then xCbo.Enabled = True

                Cursor.Current = Cursors.Arrow
                Exit Function
            End If

            With dt
                For i = 0 To .Rows.Count - 1
                    xCbo.Items.Add(.Rows(i).Item("datname"))
                Next
            End With
        Catch ex As Exception
            DesactivarActivarObjetos()

            Cursor.Current = Cursors.Arrow
            Mensaje.Text = ""
            xCbo.Enabled = True

            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & ControlChars.CrLf & "Origen: " & ex.Source & " " & ControlChars.CrLf & "Descripción: " & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        Finally
            Cursor.Current = Cursors.Arrow
            Mensaje.Text = ""
            xCbo.Enabled = True

            ' The return value is computed in Finally from the combo, so it is 0 after an error or
            ' an empty result, since the combo was cleared at the start.
            CargarBaseDatosPostgres = xCbo.Items.Count

            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same flow as CargarBaseDatosPostgres, but it uses SQL authentication against the SQL Server
    ''' master database. It lists sysdatabases rows except master, tempdb, model, msdb and pubs, and
    ''' also overwrites g_strConexion.
    ''' </summary>
    Private Function CargarBaseDatosSQL(ByVal xCbo As ComboBox, ByVal strServidor As String, ByVal strLogin As String, ByVal strContraseña As String, ByVal Mensaje As Object) As Integer
        Dim sqlQuery As String = ""
        Dim sqlLike As String = ""
        Dim dt As DataTable
        Dim i As Integer

        Try
            Cursor.Current = Cursors.WaitCursor

            If cn.State = ConnectionState.Open Then cn.Close()

            Mensaje.Text = "Iniciando Búsqueda de Base de Datos SQL Server..."
            Application.DoEvents()

            xCbo.Enabled = False
            xCbo.Items.Clear()
            xCbo.Text = ""

            'Base de datos del sistema
            sqlQuery = "SELECT name FROM sysdatabases WHERE NAME<>'master' AND NAME<>'tempdb' AND NAME<>'model' AND NAME<>'msdb' AND NAME<>'pubs' " & sqlLike

            g_strConexion = "Data Source=" & strServidor & ";" & _
                            "Initial Catalog=master;" & _
                            "Persist Security Info=False;" & _
                            "Integrated Security=false;" & _
                            "User ID=" & strLogin & ";" & _
                            "Password=" & strContraseña & ";"
            dt = SqlS.f_dtDataTable(sqlQuery, g_strConexion)
            Application.DoEvents()

            ' As in the PostgreSQL version, Finally blanks the message and sets the return value
            ' to 0 from the empty combo.
            If dt.Rows.Count = 0 Then
                Mensaje.TEXT = "No se encontraron Base de Datos."
                DesactivarActivarObjetos()
                If xCbo.Enabled = False Then xCbo.Enabled = True

                Cursor.Current = Cursors.Arrow
                Exit Function
            End If

            With dt
                For i = 0 To .Rows.Count - 1
                    xCbo.Items.Add(.Rows(i).Item("name"))
                Next
            End With
        Catch ex As Exception
            DesactivarActivarObjetos()

            Cursor.Current = Cursors.Arrow
            Mensaje.Text = ""
            xCbo.Enabled = True

            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & ControlChars.CrLf & "Origen: " & ex.Source & " " & ControlChars.CrLf & "Descripción: " & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        Finally
            Cursor.Current = Cursors.Arrow
            Mensaje.Text = ""
            xCbo.Enabled = True

            CargarBaseDatosSQL = xCbo.Items.Count

            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds a connection string for the engine named in g_strTipoServidor (not the engine radio
    ''' buttons on this form) and looks up seg_usuario for the typed user and password. Returns True
    ''' only when a row matches. Any other outcome, including a missing address or an exception,
    ''' returns False. An unknown engine name leaves m_strConexion with its previous value.
    ''' </summary>
    Private Function f_blnConexionExitosa() As Boolean
        Dim dt As DataTable
        Dim strServer As String = ""
        Dim strContraseña As String = ""

        Try
            ' No address means the function returns its default, False.
            If txtIP.TextLength = 0 Then Exit Function
            strServer = txtIP.Text
            If strServer = "" Then Exit Function

            Select Case g_strTipoServidor
                Case "FIREBIRDSQL"
                    m_strConexion = "Server=" & strServer & ";User=SYSDBA;Password=masterkey;Database=" & txtPathBdFirebird.Text & ";CHARACTER SET=UTF8"

                Case "POSTGRESQL"
                    m_strConexion = "Host=" & strServer & ";" & _
                                  "User Id=" & g_strInicioSesion & ";" & _
                                   "Password=" & g_strPWD & ";" & _
                                  "Database=" & cboBaseDatos.Text & ";"

                Case "SQL SERVER"
                    m_strConexion = "Data Source=" & strServer & ";" & _
                                    "Initial Catalog=" & cboBaseDatos.Text & ";" & _
                                    "Persist Security Info=False;" & _
                                    "Integrated Security=false;" & _
                                    "User ID=" & g_strInicioSesion & ";" & _
                                    "Password=" & g_strPWD & ";"
            End Select

            f_blnConexionExitosa = False

            ' With the checkbox set, the typed password is passed through MD5 before comparing
            ' with con_usuario. Otherwise it is compared as typed.
            If chkContraseñaEncriptada.Checked = True Then
                strContraseña = MD5(txtContraseña.Text)
            Else
                strContraseña = txtContraseña.Text
            End If

            ' Only the column is lower-cased, so the typed user name must already be in lower case
            ' to match. Single quotes in both values are doubled so they stay inside the SQL
            ' literals.
            dt = SqlS.f_dtDataTable("SELECT * FROM seg_usuario WHERE lower(nom_usuario) ='" & Replace(txtNombreUsuario.Text, "'", "''") & "' AND con_usuario ='" & Replace(strContraseña, "'", "''") & "'", Me.m_strConexion)
            Application.DoEvents()

            ' No match returns False without a message; btnProbarConexion then shows the checklist
            ' of possible causes.
            If dt.Rows.Count = 0 Then Exit Function

            f_blnConexionExitosa = True

            dtCerrar(dt)
        Catch ex As Exception
            f_blnConexionExitosa = False

            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & ControlChars.CrLf & "Origen: " & ex.Source & " " & ControlChars.CrLf & "Descripción: " & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

    ''' <summary>
    ''' False locks the form during long work and the default True unlocks it, so callers pair the
    ''' two calls around each operation. Some controls are conditional: grpInstanciaSQL is changed
    ''' only while SQL Server is selected, cboBaseDatos and txtPathBdFirebird only while visible,
    ''' and chkInstanciaSQLExpress stays disabled in manual mode even when unlocking. Clearing
    ''' ControlBox removes the title-bar close button while locked.
    ''' </summary>
    Private Sub DesactivarActivarObjetos(Optional ByVal blnAtcDes As Boolean = True)

        Me.ControlBox = blnAtcDes
        Me.grpAdminBD.Enabled = blnAtcDes
        If rbtSQLServer.Checked Then Me.grpInstanciaSQL.Enabled = blnAtcDes
        Me.tvwEquipos.Enabled = blnAtcDes
        Me.chkExpandir.Enabled = blnAtcDes
        If cboBaseDatos.Visible = True Then Me.cboBaseDatos.Enabled = blnAtcDes
        Me.chkInstanciaSQLExpress.Enabled = blnAtcDes
        If rbtMetodoConexionManual.Checked Then Me.chkInstanciaSQLExpress.Enabled = False
        Me.chkContraseñaEncriptada.Enabled = blnAtcDes
        Me.txtDescripcion.Enabled = blnAtcDes
        Me.btnCargarEquiposRed.Enabled = blnAtcDes
        Me.btnCancelar.Enabled = blnAtcDes
        Me.btnProbarConexion.Enabled = blnAtcDes
        Me.btnGuardar.Enabled = blnAtcDes
        Me.btnGuardarDescripcion.Enabled = blnAtcDes
        Me.grpUsuario.Enabled = blnAtcDes
        If txtPathBdFirebird.Visible = True Then Me.txtPathBdFirebird.Enabled = blnAtcDes
        Me.pnlBuscarPcManual.Enabled = blnAtcDes
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Validates in a fixed order: the server for the chosen connection method, then the database
    ''' (a path for Firebird, or a name of 1 to 30 characters for the other engines), then a
    ''' description of at most 100 characters. The first failure shows a message, focuses the
    ''' offending control and returns False. For example, a 31-character database name fails at the
    ''' second step.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        f_blnDatosCorrectos = False

        If Me.rbtMetodoConexionAutomatico.Checked Then
            If txtIP.Text = "" Or tvwEquipos.Nodes.Count = 0 Then
                MessageBox.Show("Debe seleccionar un servidor.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                tvwEquipos.Focus()
                Exit Function
            End If
        ElseIf Me.rbtMetodoConexionManual.Checked Then
            If txtIP.Text = "" Or txtNombreEquipoRemoto.TextLength = 0 Then
                MessageBox.Show("Debe ingresar un servidor.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtNombreEquipoRemoto.Focus()
                Exit Function
            End If
        ElseIf Me.rbtMetodoConexionLocalHost.Checked Then
            ' In local mode only SQL Server uses cboLocal; the other engines take the address from
            ' the text box, which is set to "localhost".
            If Me.rbtSQLServer.Checked Then
                If txtIP.Text = "" Or cboLocal.Items.Count = 0 Then
                    MessageBox.Show("Debe seleccionar un servidor.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cboLocal.Focus()
                    Exit Function
                End If
            Else
                If txtIP.Text = "" Or txtNombreEquipoRemoto.TextLength = 0 Then
                    MessageBox.Show("Debe seleccionar un servidor.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtNombreEquipoRemoto.Focus()
                    Exit Function
                End If
            End If
        End If

        If rbtFirebird.Checked = True Then
            If txtPathBdFirebird.TextLength = 0 Then
                MessageBox.Show("Debe escribir o buscar la base de datos Firebird.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtPathBdFirebird.Focus()
                Exit Function
            End If
        ElseIf cboBaseDatos.Text = "" Then
            MessageBox.Show("Debe ingresar o seleccionar una base de datos.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboBaseDatos.Focus()
            Exit Function
        ElseIf cboBaseDatos.Text.Length > 30 Then
            MessageBox.Show("El nombre de la base de datos no debe tener más de 30 caracteres.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboBaseDatos.Focus()
            Exit Function
        End If

        If txtDescripcion.TextLength > 100 Then
            MessageBox.Show("La descripción no debe tener más de 100 caracteres.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDescripcion.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True
    End Function

    ''' <summary>
    ''' Resets the database choice and the three status bar fields, and relabels the database
    ''' caption for the current engine.
    ''' </summary>
    Private Sub LimpiarCombos()
        Me.cboBaseDatos.Items.Clear()
        Me.cboBaseDatos.Text = ""

        If Me.rbtFirebird.Checked Then Me.lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: " Else Me.lblNombresBaseDatos.Text = "Base de Datos: "

        stbMensaje.Text = ""
        stbIP.Text = ""
        stbEstadoPC.Text = ""
    End Sub

    ''' <summary>
    ''' Lists databases on HostIp into cboBaseDatos for SQL Server or PostgreSQL. Firebird loads
    ''' nothing because its database is a file path. The caption then shows the count, e.g. "Base de
    ''' Datos: [3]". Controls are unlocked before every return that follows the lock, including the
    ''' empty-address case.
    ''' </summary>
    Private Sub BaseDatos(ByVal HostIp As String)
        Dim intBase As Integer = 0
        stbMensaje.Text = ""
        stbIP.Text = ""
        stbEstadoPC.Text = ""

        If Me.rbtFirebird.Checked Then Me.lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: " Else Me.lblNombresBaseDatos.Text = "Base de Datos: "
        cboBaseDatos.Items.Clear()
        cboBaseDatos.Text = ""

        ' A visible but empty tree means nothing has been selected from the network yet, so the
        ' method returns before locking the controls.
        If (tvwEquipos.Visible) Then
            If (tvwEquipos.Nodes.Count = 0) Then
                Exit Sub
            End If
        End If

        Call DesactivarActivarObjetos(False)

        If HostIp = "" Then
            Call DesactivarActivarObjetos()

            Exit Sub
        End If

        If Me.rbtSQLServer.Checked Then
            intBase = CargarBaseDatosSQL(Me.cboBaseDatos, HostIp, g_strInicioSesion, g_strPWD, stbMensaje)
        ElseIf Me.rbtPostgres.Checked Then
            intBase = CargarBaseDatosPostgres(Me.cboBaseDatos, HostIp, g_strInicioSesion, g_strPWD, stbMensaje)
        End If
        If Not Me.rbtFirebird.Checked Then Me.lblNombresBaseDatos.Text = String.Format("Base de Datos: [{0}]", intBase)

        Call DesactivarActivarObjetos()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, locks the form, rebuilds the network tree and shows totals such as
    ''' "Red: Grupos de Trabajo 2, Equipos 14". Here 2 is the number of root nodes and 14 is
    ''' EquiposRed's computer count.
    ''' </summary>
    Private Sub BuscarPcs()
        Dim intPc As Integer = 0
        Dim strInstanciaSQLExpress As String = ""

        If MessageBox.Show("Este proceso puede tardar algunos minutos. ¿Desea continuar?", "Buscar Servidores", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub

        stbIP.Text = ""
        stbEstadoPC.Text = ""

        Call DesactivarActivarObjetos(False)
        Call LimpiarCombos()

        Me.lblNombresServidores.Text = "Red: "

        If Me.rbtFirebird.Checked Then Me.lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: " Else Me.lblNombresBaseDatos.Text = "Base de Datos: "

        ' The suffix is built only for SQL Server: "\SQLEXPRESS" by default, otherwise a backslash
        ' plus the custom name as typed (not upper-cased, unlike btnInsertarInstanciaSQL_Click),
        ' or "" when the name is empty. EquiposRed applies it only when the checkbox is set.
        If Me.rbtSQLServer.Checked Then
            If Me.rbtInstanciaSQLExressPorDefecto.Checked Then
                strInstanciaSQLExpress = "\SQLEXPRESS"
            ElseIf txtNombreInstanciaSQLExress.TextLength Then
                strInstanciaSQLExpress = "\" & txtNombreInstanciaSQLExress.Text
            Else
                strInstanciaSQLExpress = ""
            End If
            intPc = EquiposRed(Me.tvwEquipos, stbMensaje, chkInstanciaSQLExpress.Checked, strInstanciaSQLExpress, chkExpandir.Checked)
        Else
            intPc = EquiposRed(Me.tvwEquipos, stbMensaje, False, "", chkExpandir.Checked)
        End If

        Me.lblNombresServidores.Text = String.Format("Red: Grupos de Trabajo {0}, Equipos {1}", Me.tvwEquipos.Nodes.Count, intPc)

        Call DesactivarActivarObjetos()
    End Sub

    Private Sub btnCargarEquiposRed_Click(sender As System.Object, e As System.EventArgs) Handles btnCargarEquiposRed.Click
        BuscarPcs()

    End Sub

    ''' <summary>
    ''' Shared by the three engine radios, so it runs for the radio being unchecked as well as the
    ''' one being checked. Each run first restores the defaults, meaning the database combo is
    ''' visible and the instance controls are disabled. It then enables the instance controls for
    ''' SQL Server, or for Firebird lays the path text box over the combo's position and size.
    ''' </summary>
    Private Sub rbtSQLServer_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtSQLServer.CheckedChanged, rbtPostgres.CheckedChanged, rbtFirebird.CheckedChanged
        cboBaseDatos.Visible = True
        txtPathBdFirebird.Visible = False

        If Me.rbtFirebird.Checked Then Me.lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: " Else Me.lblNombresBaseDatos.Text = "Base de Datos: "
        grpInstanciaSQL.Enabled = False
        chkInstanciaSQLExpress.Enabled = False

        Call LimpiarCombos()

        If Me.rbtSQLServer.Checked Then
            grpInstanciaSQL.Enabled = True
            chkInstanciaSQLExpress.Enabled = True
        End If

        If Me.rbtFirebird.Checked Then
            Me.cboBaseDatos.Visible = False
            Me.txtPathBdFirebird.Width = Me.cboBaseDatos.Width
            Me.txtPathBdFirebird.Height = Me.cboBaseDatos.Height
            Me.txtPathBdFirebird.Top = Me.cboBaseDatos.Top
            Me.txtPathBdFirebird.Left = Me.cboBaseDatos.Left

            Me.txtPathBdFirebird.Visible = True
            Me.lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
            ' The browse button is shown here for Firebird; this handler does not hide it for the
            ' other engines.
            btnBuscarBdFireBird.Visible = True
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the chosen server and database in the local servidor_db table inside one transaction
    ''' on cnFb. An empty Tag inserts a new row with the next id from f_strMaximoMas1; otherwise the
    ''' row with that id is updated. On success it sets DialogResult to OK, which the caller can
    ''' test, and then closes.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub

        Dim CodigoMax As String = ""
        Dim strBaseDatosActualizar As String = ""
        Dim sqlUpdateBaseDatos As String = ""
        Dim IpEncontrada As String = ""

        Try
            If Me.rbtSQLServer.Checked Or Me.rbtPostgres.Checked Then
                ' The stored database is the combo text for SQL Server and PostgreSQL, and the
                ' file path for Firebird.
                strBaseDatosActualizar = Me.cboBaseDatos.Text

            ElseIf Me.rbtFirebird.Checked Then
                strBaseDatosActualizar = Me.txtPathBdFirebird.Text

            End If

            IpEncontrada = txtIP.Text

            ' Returns before a transaction is started, so nothing needs rolling back here.
            If IpEncontrada = "" Then Exit Sub

            g_TranFb = cnFb.BeginTransaction

            If String.IsNullOrEmpty(Convert.ToString(Me.txtDescripcion.Tag)) Then
                CodigoMax = Fb.f_strMaximoMas1("servidor_db", "ide_servidor", cnFb, g_TranFb)
                sqlUpdateBaseDatos = "INSERT INTO servidor_db(ide_servidor, servidor, base_datos, descripcion) VALUES('" _
                    & CodigoMax & "','" & Replace(IpEncontrada, "'", "''") & "','" & Replace(strBaseDatosActualizar, "'", "''") & "','" & Replace(Me.txtDescripcion.Text, "'", "''") & "')"
            Else
                'UPDATE EQUPO
                sqlUpdateBaseDatos = "UPDATE servidor_db SET servidor = '" & Replace(IpEncontrada, "'", "''") & "', base_datos = '" & Replace(strBaseDatosActualizar, "'", "''") & "', descripcion = '" & Replace(Me.txtDescripcion.Text, "'", "''") & "' WHERE ide_servidor ='" & Me.txtDescripcion.Tag & "'"
            End If

            ' Single quotes in every value are doubled so the values stay inside their SQL
            ' literals, e.g. O'Brien is written as O''Brien.
            Fb.f_intSQL(sqlUpdateBaseDatos, cnFb, g_TranFb)

            g_TranFb.Commit()
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' Rolls back only while the transaction is still attached to a connection, which is
            ' not the case once it has been committed.
            If g_TranFb IsNot Nothing AndAlso g_TranFb.Connection IsNot Nothing Then g_TranFb.Rollback()
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & ControlChars.CrLf & "Origen: " & ex.Source & " " & ControlChars.CrLf & "Descripción: " & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Saves only the description: 1 to 100 characters, checked before any database work. Unlike
    ''' btnGuardar, it closes without setting DialogResult.
    ''' </summary>
    Private Sub btnGuardarDescripcion_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardarDescripcion.Click
        If txtDescripcion.TextLength = 0 Then
            MessageBox.Show("Ingrese la descripción.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDescripcion.Focus()
            Exit Sub
        ElseIf txtDescripcion.TextLength > 100 Then
            MessageBox.Show("La descripción no debe tener más de 100 caracteres.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDescripcion.Focus()
            Exit Sub
        End If

        Dim CodigoMax As String = ""
        Dim sqlUpdateBaseDatos As String = ""

        Try
            g_TranFb = cnFb.BeginTransaction

            If String.IsNullOrEmpty(Convert.ToString(Me.txtDescripcion.Tag)) Then
                CodigoMax = Fb.f_strMaximoMas1("servidor_db", "ide_servidor", cnFb, g_TranFb)
                ' The concatenation yields VALUES('id','',' ','text'), so a new row gets an empty
                ' servidor and a single space as base_datos.
                sqlUpdateBaseDatos = "INSERT INTO servidor_db(ide_servidor, servidor, base_datos, descripcion) VALUES('" _
                    & CodigoMax & "','" & "','" & " " & "','" & Replace(Me.txtDescripcion.Text, "'", "''") & "')"
            Else
                sqlUpdateBaseDatos = "UPDATE servidor_db SET descripcion = '" & Replace(Me.txtDescripcion.Text, "'", "''") & "' WHERE ide_servidor ='" & Me.txtDescripcion.Tag & "'"
            End If

            Fb.f_intSQL(sqlUpdateBaseDatos, cnFb, g_TranFb)

            g_TranFb.Commit()
            Me.Close()
        Catch ex As Exception
            If g_TranFb IsNot Nothing AndAlso g_TranFb.Connection IsNot Nothing Then g_TranFb.Rollback()
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & ControlChars.CrLf & "Origen: " & ex.Source & " " & ControlChars.CrLf & "Descripción: " & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Serves both engine families: for SQL Server or PostgreSQL it reloads the database list for
    ''' the current txtIP, and for Firebird it opens the file dialog. Cancelling that dialog clears
    ''' the path, since the dialog function returns "".
    ''' </summary>
    Private Sub btnBuscarBdFireBird_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscarBdFireBird.Click
        If rbtPostgres.Checked Or rbtSQLServer.Checked Then
            BaseDatos(Me.txtIP.Text)

            Exit Sub
        End If

        Me.txtPathBdFirebird.Text = f_strAbrirBaseDatoFireBird()
    End Sub

    ''' <summary>
    ''' Requires valid data and a user name, locks the form during the login query, and unlocks it
    ''' on both the failure and the success path before showing the result.
    ''' </summary>
    Private Sub btnProbarConexion_Click(sender As System.Object, e As System.EventArgs) Handles btnProbarConexion.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        If Me.txtNombreUsuario.TextLength = 0 Then
            MessageBox.Show("Debe ingresar el nombre de usuario.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtNombreUsuario.Focus()
            Exit Sub
        End If

        Call DesactivarActivarObjetos(False)

        If f_blnConexionExitosa() = False Then
            MessageBox.Show("Error al establecer la conexión con la base de datos." & ControlChars.CrLf & _
                            "Por favor verifique:" & ControlChars.CrLf & ControlChars.CrLf & _
                            "* El nombre de usuario sea el correcto." & ControlChars.CrLf & _
                            "* La contraseña de usuario sea la correcta." & ControlChars.CrLf & _
                            "* La contraseña de usuario este o no encriptada." & ControlChars.CrLf & _
                            "* El equipo remoto/IP este activo." & ControlChars.CrLf & _
                            "* El equipo remoto/IP pose o no instancia SQL Express." & ControlChars.CrLf & _
                            "* El nombre de la base de datos sea el correcto." & ControlChars.CrLf, "Prueba de Conexión", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Call DesactivarActivarObjetos()

            Exit Sub
        End If

        Call DesactivarActivarObjetos()
        MessageBox.Show("Prueba de conexión satisfactoria.", "Prueba de Conexión", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Enables the instance group to match the checkbox and resets the choice to the default
    ''' instance. Setting that radio fires rbtInstanciaSQLExressPorDefecto_CheckedChanged when it
    ''' was not already checked. Checking the box then appends "\SQLEXPRESS" to the tree, and
    ''' unchecking strips the current suffix. In local mode cboLocal is rebuilt so its entries
    ''' follow the new setting.
    ''' </summary>
    Private Sub chkInstanciaSQLExpress_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkInstanciaSQLExpress.CheckedChanged
        grpInstanciaSQL.Enabled = chkInstanciaSQLExpress.Checked

        rbtInstanciaSQLExressPorDefecto.Checked = True

        rbtInstanciaSQLExressPorDefecto.Enabled = chkInstanciaSQLExpress.Checked
        rbtInstanciaSQLExressPersonalizado.Enabled = chkInstanciaSQLExpress.Checked

        If chkInstanciaSQLExpress.Checked Then
            RecorrerTreeView(tvwEquipos, "\SQLEXPRESS")
        Else
            QuitarInstanciaSQl()
        End If

        If rbtMetodoConexionLocalHost.Checked Then
            CargarLocal(SystemInformation.ComputerName)
        End If

    End Sub

    ''' <summary>
    ''' Fires when the default radio is checked or unchecked. It enables the custom name box only
    ''' for the custom choice, strips the current suffix from the tree, rebuilds cboLocal in local
    ''' mode, and reapplies a suffix through btnInsertarInstanciaSQL_Click.
    ''' </summary>
    Private Sub rbtInstanciaSQLExressPorDefecto_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtInstanciaSQLExressPorDefecto.CheckedChanged
        If rbtInstanciaSQLExressPorDefecto.Checked Then
            txtNombreInstanciaSQLExress.Enabled = False
        Else
            txtNombreInstanciaSQLExress.Enabled = True
        End If

        QuitarInstanciaSQl()

        If rbtMetodoConexionLocalHost.Checked Then
            CargarLocal(SystemInformation.ComputerName)
        End If

        btnInsertarInstanciaSQL_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Maps the selected node's SelectedImageKey to a status text; the trailing "C" variants are
    ''' the keys that tvwEquipos_AfterSelect assigns. It is called only from that handler, after a
    ''' node is selected, so SelectedNode is set.
    ''' </summary>
    Private Sub EstadoPc()
        stbEstadoPC.Text = ""

        Select Case Me.tvwEquipos.SelectedNode.SelectedImageKey.ToString.ToUpper
            Case "GT", "GTC"
                stbEstadoPC.Text = "Grupo de Trabajo"
            Case "PC", "PCC"
                stbEstadoPC.Text = "Estado PC: En Línea"
            Case "PCS", "PCSC"
                stbEstadoPC.Text = "Estado PC: En Espera..."
            Case "IP", "IPC"
                stbEstadoPC.Text = "Estado IP: En Línea"
            Case "IPS", "IPSC"
                stbEstadoPC.Text = "Estado IP: En Espera..."
        End Select
    End Sub

    ''' <summary>
    ''' Uses the node level to decide what was picked. Level 0 is a workgroup, which gives no
    ''' address and no connection test. Level 1 is a computer and level 2 is an address; for both,
    ''' txtIP takes the node text, suffix included. Databases load only when the computer (level 1)
    ''' or the parent computer (level 2) has no Tag, meaning EquiposRed did not mark it as waiting.
    ''' </summary>
    Private Sub tvwEquipos_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tvwEquipos.AfterSelect
        Try
            btnProbarConexion.Enabled = True
            txtIP.Text = ""
            cboBaseDatos.Items.Clear()
            cboBaseDatos.Text = ""
            If Me.rbtFirebird.Checked Then Me.lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: " Else Me.lblNombresBaseDatos.Text = "Base de Datos: "

            ' The button state set above is overridden here and then again per level, so only the
            ' branch of the Select decides the final state.
            btnProbarConexion.Enabled = False
            Select Case e.Node.Level
                Case 0
                    btnProbarConexion.Enabled = False

                    txtIP.Text = ""
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"

                Case 1
                    btnProbarConexion.Enabled = True

                    txtIP.Text = tvwEquipos.SelectedNode.Text

                    If Not tvwEquipos.SelectedNode.Tag Is Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcc"

                        BaseDatos(txtIP.Text)
                    End If

                    Me.cboBaseDatos.Focus()

                Case 2
                    btnProbarConexion.Enabled = True

                    txtIP.Text = tvwEquipos.SelectedNode.Text

                    If Not tvwEquipos.SelectedNode.Parent.Tag Is Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipc"

                        BaseDatos(txtIP.Text)
                    End If

                    Me.cboBaseDatos.Focus()

                Case Else
                    btnProbarConexion.Enabled = False

                    txtIP.Text = ""
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"

            End Select

            tvwEquipos.Refresh()

            ' FullPath joins group, computer and address with the tree's path separator, e.g.
            ' "WORKGROUP\PC1\SQLEXPRESS" for a computer node that carries a suffix.
            stbIP.Text = e.Node.FullPath

            EstadoPc()
        Catch ex As Exception
            ' Moving the selection to the first computer of the first group raises AfterSelect
            ' again for that node.
            If tvwEquipos.Nodes.Count > 0 Then
                tvwEquipos.SelectedNode = tvwEquipos.Nodes(0).Nodes(0)
            End If

            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & ControlChars.CrLf & "Origen: " & ex.Source & " " & ControlChars.CrLf & "Descripción: " & ControlChars.CrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Applies the expand setting to the existing tree immediately; BuscarPcs passes the same
    ''' setting to EquiposRed for newly built trees.
    ''' </summary>
    Private Sub chkExpandir_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkExpandir.CheckedChanged
        If tvwEquipos.Nodes.Count = 0 Then Exit Sub

        If chkExpandir.Checked = True Then
            tvwEquipos.ExpandAll()
        Else
            tvwEquipos.CollapseAll()
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form. F5 reruns the network search, but only in automatic mode, where the
    ''' tree is the way to choose a server.
    ''' </summary>
    Private Sub frmPropiedadesConexionRed_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()

            Case Keys.F5
                If Me.rbtMetodoConexionAutomatico.Checked Then BuscarPcs()

        End Select
    End Sub

    ''' <summary>
    ''' Strips the current suffix. Unchecking the box then runs its handler, which resets the
    ''' instance radios.
    ''' </summary>
    Private Sub btnReeplazarInstanciaSQL_Click(sender As System.Object, e As System.EventArgs) Handles btnReeplazarInstanciaSQL.Click
        QuitarInstanciaSQl()
        chkInstanciaSQLExpress.Checked = False
    End Sub

    ''' <summary>
    ''' The default choice appends "\SQLEXPRESS" and returns without refreshing cboLocal. A custom
    ''' choice needs a name, appends it upper-cased (for example "\MYINST"), and refreshes cboLocal
    ''' in local mode. The default radio's handler also calls this method directly with Nothing
    ''' arguments.
    ''' </summary>
    Private Sub btnInsertarInstanciaSQL_Click(sender As System.Object, e As System.EventArgs) Handles btnInsertarInstanciaSQL.Click
        If rbtInstanciaSQLExressPorDefecto.Checked Then
            RecorrerTreeView(tvwEquipos, "\SQLEXPRESS")

            Exit Sub
        End If

        If txtNombreInstanciaSQLExress.TextLength = 0 Then
            MessageBox.Show("Ingrese el nombre de la instancia SQL.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtNombreInstanciaSQLExress.Focus()

            Exit Sub
        End If

        RecorrerTreeView(tvwEquipos, "\" & txtNombreInstanciaSQLExress.Text.ToUpper)

        If rbtMetodoConexionLocalHost.Checked Then
            CargarLocal(SystemInformation.ComputerName)
        End If

    End Sub

    ''' <summary>
    ''' Fills cboLocal with the computer name first and then each of its addresses, all with the
    ''' current suffix when the checkbox is set. Example: "PC1" with addresses A and B under the
    ''' default instance gives "PC1\SQLEXPRESS", "A\SQLEXPRESS", "B\SQLEXPRESS". Selecting index 0
    ''' copies the first entry into txtIP through SelectedIndexChanged.
    ''' </summary>
    Private Sub CargarLocal(ByVal NombreEquipo As String)
        cboLocal.Items.Clear()

        If NombreEquipo.Length = 0 Then Exit Sub

        Dim strNombreInstanciaSQLExpress As String = ""
        Dim Ips As Collection = ObetenerIPColeccion(NombreEquipo)

        ' When no address collection comes back, the combo stays empty and does not even list the
        ' computer name.
        If Ips Is Nothing Then Exit Sub

        If chkInstanciaSQLExpress.Checked Then
            If rbtInstanciaSQLExressPorDefecto.Checked Then
                strNombreInstanciaSQLExpress = "\SQLEXPRESS"
            ElseIf txtNombreInstanciaSQLExress.TextLength Then
                strNombreInstanciaSQLExpress = "\" & txtNombreInstanciaSQLExress.Text
            Else
                strNombreInstanciaSQLExpress = ""
            End If

        Else
            strNombreInstanciaSQLExpress = ""
        End If

        For i As Integer = 1 To Ips.Count
            cboLocal.Items.Add(Ips(i).ToString & strNombreInstanciaSQLExpress)
        Next

        ' Inserting at index 0 puts the computer name ahead of its addresses, so it is the entry
        ' selected by default.
        cboLocal.Items.Insert(0, NombreEquipo & strNombreInstanciaSQLExpress)
        If cboLocal.Items.Count > 0 Then cboLocal.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Common reset for the three connection-method radios: shows the text box, hides cboLocal,
    ''' clears the database choice and labels the field as the remote computer, or as the local one
    ''' in local mode.
    ''' </summary>
    Private Sub InciarMetodoConexion()
        txtNombreEquipoRemoto.Visible = True

        cboLocal.Visible = False
        lblNombrePcRemotoLocal.Text = "Nombre/IP Equipo Remoto:"

        cboBaseDatos.Items.Clear()
        cboBaseDatos.Text = ""

        If Me.rbtFirebird.Checked Then Me.lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: " Else Me.lblNombresBaseDatos.Text = "Base de Datos: "

        If rbtMetodoConexionLocalHost.Checked Then
            lblNombrePcRemotoLocal.Text = "Nombre/IP Equipo Local:"

        End If

    End Sub

    Private Sub rbtMetodoConexionAutomatico_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtMetodoConexionAutomatico.CheckedChanged
        InciarMetodoConexion()

        If rbtMetodoConexionAutomatico.Checked Then
            ' Inside this branch SQL Server is checked, so the Firebird test below is false and
            ' the browse button ends hidden.
            If rbtSQLServer.Checked Then
                cboBaseDatos.Items.Clear()
                cboBaseDatos.Text = ""

                If Me.rbtFirebird.Checked Then Me.lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: " Else Me.lblNombresBaseDatos.Text = "Base de Datos: "
                If rbtMetodoConexionAutomatico.Checked Then
                    chkInstanciaSQLExpress.Enabled = True
                    If rbtFirebird.Checked Then
                        btnBuscarBdFireBird.Visible = True
                    Else
                        btnBuscarBdFireBird.Visible = False
                    End If
                End If
            End If

            pnlBuscarPcManual.Visible = False
            pnlBuscarPcAutomatico.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Both engine branches do the same thing: manual entry turns off and disables the SQL Express
    ''' option and shows the browse button. The manual panel then takes the automatic panel's
    ''' position and size and replaces it on screen.
    ''' </summary>
    Private Sub rbtMetodoConexionManual_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtMetodoConexionManual.CheckedChanged
        InciarMetodoConexion()

        If rbtMetodoConexionManual.Checked Then

            If rbtSQLServer.Checked Then
                chkInstanciaSQLExpress.Checked = False
                chkInstanciaSQLExpress.Enabled = False
                btnBuscarBdFireBird.Visible = True
            Else
                chkInstanciaSQLExpress.Checked = False
                chkInstanciaSQLExpress.Enabled = False
                btnBuscarBdFireBird.Visible = True
            End If

            pnlBuscarPcManual.Width = pnlBuscarPcAutomatico.Width
            pnlBuscarPcManual.Height = pnlBuscarPcAutomatico.Height
            pnlBuscarPcManual.Top = pnlBuscarPcAutomatico.Top
            pnlBuscarPcManual.Left = pnlBuscarPcAutomatico.Left

            txtNombreEquipoRemoto.Enabled = True
            cboLocal.Visible = False
            txtNombreEquipoRemoto.Visible = True
            pnlBuscarPcManual.Visible = True
            pnlBuscarPcAutomatico.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Local mode disables typing the computer name. For SQL Server it shows cboLocal in the text
    ''' box's place, filled with this computer's name and addresses. For PostgreSQL and Firebird it
    ''' writes "localhost" into the text box, and its TextChanged handler copies that value into
    ''' txtIP.
    ''' </summary>
    Private Sub rbtMetodoConexionLocalHost_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtMetodoConexionLocalHost.CheckedChanged
        InciarMetodoConexion()

        If rbtMetodoConexionLocalHost.Checked Then
            If rbtSQLServer.Checked Then
                chkInstanciaSQLExpress.Enabled = True
                btnBuscarBdFireBird.Visible = True
            Else
                chkInstanciaSQLExpress.Checked = False
                chkInstanciaSQLExpress.Enabled = False
                btnBuscarBdFireBird.Visible = True
            End If

            pnlBuscarPcManual.Width = pnlBuscarPcAutomatico.Width
            pnlBuscarPcManual.Height = pnlBuscarPcAutomatico.Height
            pnlBuscarPcManual.Top = pnlBuscarPcAutomatico.Top
            pnlBuscarPcManual.Left = pnlBuscarPcAutomatico.Left

            txtNombreEquipoRemoto.Enabled = False
            If rbtSQLServer.Checked Then
                txtNombreEquipoRemoto.Visible = False
                cboLocal.Visible = True

                cboLocal.Left = txtNombreEquipoRemoto.Left
                cboLocal.Top = txtNombreEquipoRemoto.Top

                CargarLocal(SystemInformation.ComputerName)
            ElseIf rbtPostgres.Checked Or rbtFirebird.Checked Then
                txtNombreEquipoRemoto.Text = "localhost"
            End If

            pnlBuscarPcManual.Visible = True
            pnlBuscarPcAutomatico.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Keeps txtIP equal to the typed name, since validation, saving and the connection test all
    ''' read the address from txtIP.
    ''' </summary>
    Private Sub txtNombreEquipoRemoto_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNombreEquipoRemoto.TextChanged
        txtIP.Text = txtNombreEquipoRemoto.Text
    End Sub

    ''' <summary>
    ''' The index is -1 while the combo is cleared or has nothing selected; txtIP is left unchanged
    ''' in that case.
    ''' </summary>
    Private Sub cboLocal_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLocal.SelectedIndexChanged
        If cboLocal.SelectedIndex <> -1 Then
            txtIP.Text = cboLocal.Text
        End If

    End Sub


End Class
