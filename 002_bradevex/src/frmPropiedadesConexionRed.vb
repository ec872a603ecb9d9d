' Lets the user choose a database server and database for Firebird, PostgreSQL or SQL Server, test
' a user login against it, and store the choice in the servidor_db table of a local embedded
' Firebird file. On load it sets the Firebird client folder from the "x86" or "x64" value of
' f_strArquitecturaOS, opens cnFb and reads the first servidor_db row into txtDescripcion. The Tag
' of that row later decides whether saving inserts or updates. The host always ends up in txtIP by
' one of three routes: a tree of workgroups, computers and addresses read through the WinNT
' directory provider, a typed remote name, or a combo of local names and addresses. Selecting a
' computer or address that answered fills cboBaseDatos from that server's catalog, and SQL Server
' instance suffixes are appended to or stripped from tree node texts as the instance options
' change. During long work DesactivarActivarObjetos locks the controls while DoEvents keeps the
' window painting.
Imports System.DirectoryServices.DirectoryEntries
Imports System.Data.SqlClient

Public Class frmPropiedadesConexionRed
    Dim m_strServidor As String
    Dim m_strWindows As String
    ''' <summary>
    ''' Folder of the Firebird client library; ConfigINI sets it and InformacionBaseDatosFireBird
    ''' appends "\fbembed.dll" to it, so ConfigINI has to run first.
    ''' </summary>
    Dim m_strRutaFb As String
    ''' <summary>
    ''' Rebuilt by f_blnConexionExitosa for the engine currently selected; if no engine radio button
    ''' is checked, the string from the previous test is reused.
    ''' </summary>
    Dim m_strConexion As String
    ''' <summary>
    ''' Reset to an empty string every time the form loads; nothing else in this form assigns it.
    ''' </summary>
    Friend strBaseDatosPredeterminada As String = ""

#Region "Procedimientos y Funciones Genericos"
    ''' <summary>
    ''' Disposing as soon as the form closes releases its controls, so a closed instance cannot be
    ''' shown again and each use needs a new form.
    ''' </summary>
    Private Sub frmPropiedadesConexionRed_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmPropiedadesConexionRed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' CargaInicial fixes the Firebird client path before it connects, so the reset and the
        ' call must stay in this order inside Load.
        strBaseDatosPredeterminada = ""
        CargaInicial()
    End Sub

    Private Sub QuitarInstanciaSQl()
        Dim strDato As String

        strDato = EncontrarInstanciaSQL(tvwEquipos)
        If strDato.Length = 0 Then Exit Sub

        RecorrerTreeView(tvwEquipos, strDato, "")
    End Sub

    ''Procedimiento que reemplaza valores por cadenas en cadenas dadas
    Private Function ReemplazarTexto(ByVal CadenaPrincipal As String, ByVal CadenaBuscar As String, ByVal CadenaReemplazar As String) As String
        Dim CadenaNueva As String = ""

        ' Start position 1 with count -1 replaces every occurrence, and CompareMethod.Text ignores
        ' case, so a suffix found as "\SQL2" also removes "\sql2".
        CadenaNueva = Replace(CadenaPrincipal, CadenaBuscar, CadenaReemplazar, 1, -1, CompareMethod.Text)
        Return CadenaNueva
    End Function

    ''Procedimiento para encontrar Instancia SQL Express
    Private Function EncontrarInstanciaSQL(ByRef Arbol As TreeView) As String
        Dim nAux As String = "", lngPos As Integer = -1

        EncontrarInstanciaSQL = ""

        With Arbol
            If .Nodes.Count = 0 Then Return ""

            Dim oNodo As TreeNode, oHijo As TreeNode

            For Each oNodo In .Nodes
                For Each oHijo In oNodo.Nodes
                    lngPos = oHijo.Text.IndexOf("\")

                    If lngPos <> -1 Then
                        nAux = oHijo.Text.Substring(lngPos, oHijo.Text.Length - lngPos)
                        Return nAux
                    End If
                Next
            Next
        End With
    End Function

    ''' <summary>
    ''' Appends TextoInsertar to every descendant of oNodo at any depth but never to oNodo itself.
    ''' Because RecorrerTreeView passes the roots, workgroup names stay as they are while computer
    ''' and address nodes gain the suffix.
    ''' </summary>
    Private Sub RecorrerHijos(ByVal oNodo As TreeNode, ByVal TextoInsertar As String)
        If oNodo.Nodes.Count = 0 Then Exit Sub

        Dim oHijo As TreeNode, nAux As String
        For Each oHijo In oNodo.Nodes
            nAux = oHijo.Text
            oHijo.Text = nAux & TextoInsertar
            RecorrerHijos(oHijo, TextoInsertar)
        Next
    End Sub

    ''' <summary>
    ''' Two-argument overload that appends. It does not look for an existing suffix, so running it
    ''' twice gives "PC01\SQLEXPRESS\SQLEXPRESS". Callers that may meet a suffixed tree run
    ''' QuitarInstanciaSQl first.
    ''' </summary>
    Private Sub RecorrerTreeView(ByRef Arbol As TreeView, ByVal TextoInsertar As String)
        With Arbol
            If .Nodes.Count = 0 Then Exit Sub

            Dim oNodo As TreeNode
            For Each oNodo In .Nodes
                RecorrerHijos(oNodo, TextoInsertar)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Same walk as the appending overload, but it replaces TextoBuscar with TextoReemplazar inside
    ''' each descendant's text. With an empty replacement this is how QuitarInstanciaSQl removes a
    ''' suffix.
    ''' </summary>
    Private Sub RecorrerHijos(ByVal oNodo As TreeNode, ByVal TextoBuscar As String, ByVal TextoReemplazar As String)
        If oNodo.Nodes.Count = 0 Then Exit Sub

        Dim oHijo As TreeNode, nAux As String
        For Each oHijo In oNodo.Nodes
            nAux = oHijo.Text
            oHijo.Text = ReemplazarTexto(nAux, TextoBuscar, TextoReemplazar)
            RecorrerHijos(oHijo, TextoBuscar, TextoReemplazar)
        Next
    End Sub

    ''' <summary>
    ''' Three-argument overload for search and replace; overload resolution tells it apart from the
    ''' appending version only by the argument count.
    ''' </summary>
    Private Sub RecorrerTreeView(ByRef Arbol As TreeView, ByVal TextoBuscar As String, ByVal TextoReemplazar As String)
        With Arbol
            If .Nodes.Count = 0 Then Exit Sub

            Dim oNodo As TreeNode
            For Each oNodo In .Nodes
                RecorrerHijos(oNodo, TextoBuscar, TextoReemplazar)
            Next
        End With
    End Sub
#End Region

#Region "Procedimientos y Funciones de la pantalla"

    ''Rutina de carga inicial
    Private Sub CargaInicial()
        ' When PostgreSQL or Firebird is selected at load, the SQL Server instance option is
        ' cleared and locked, because the suffix is only applied for SQL Server hosts.
        If rbtPostgres.Checked Or rbtFirebird.Checked = True Then
            chkInstanciaSQLExpress.Checked = False : chkInstanciaSQLExpress.Enabled = False
        End If
        ' ConfigINI must come before InformacionBaseDatosFireBird, whose connection string takes
        ' the client library path from m_strRutaFb.
        Call ConfigINI()
        Call InformacionBaseDatosFireBird()
    End Sub

    Private Sub ConfigINI()
        ' If f_strArquitecturaOS is neither "x86" nor "x64", m_strRutaFb keeps whatever it held
        ' before, and the connection string is built from that value.
        If pg.f_strArquitecturaOS = "x86" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\Firebird-2.5_x86"
        ElseIf pg.f_strArquitecturaOS = "x64" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\Firebird-2.5_x64"
        End If
    End Sub

    ''Funcion que carga informacion base de datos firebird
    Private Sub InformacionBaseDatosFireBird()
        ' Loads the stored server record into txtDescripcion: Tag gets ide_servidor and Text gets
        ' descripcion. Both are blanked first, so an empty table or a failure leaves an empty Tag
        ' and the save buttons insert instead of update.
        Dim dt As DataTable, n As Integer, xSQL As String

        Try
            txtDescripcion.Text = ""
            txtDescripcion.Tag = ""

            ' The connection string is replaced below, so an open cnFb is closed first and then
            ' opened again with the new string.
            If cnFb.State = ConnectionState.Open Then cnFb.Close()

            ' The catalog path goes one folder up from the application folder. For example, an
            ' application in C:\App\bin resolves C:\App\bin\..\firebird\sys_apolo.gdb to
            ' C:\App\firebird\sys_apolo.gdb. The string is kept in g_strFb and reused for the
            ' query below.
            g_strFb = "pooling=False;initial catalog=" & My.Application.Info.DirectoryPath & "\..\firebird\sys_apolo.gdb;character set=UNICODE_FSS;connection lifetime=30;server type=Embedded;user id=SYSDBA;password=MASTERKEY;client library=" & m_strRutaFb & "\fbembed.dll"

            cnFb.ConnectionString = g_strFb
            ' cnFb stays open after this method; both save buttons begin their transactions on it
            ' without opening it again.
            cnFb.Open()

            xSQL = "SELECT * FROM servidor_db "
            dt = Fb.f_dtDataTable(xSQL, g_strFb)

            If dt.Rows.Count = 0 Then Exit Sub

            ' n is never assigned, so it stays 0 and only the first row is read even when
            ' servidor_db holds several.
            txtDescripcion.Tag = dt.Rows(n).Item("ide_servidor")
            txtDescripcion.Text = dt.Rows(n).Item("descripcion")

        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''Funcion que abre la ventana para escoger la base de datos
    ''Devuelve un string de la ruta
    Private Function f_strAbrirBaseDatoFireBird(Optional ByVal strDirAnterior As String = "", Optional ByVal strPathAdicional As String = "") As String
        ' Returns the chosen path, or "" on cancel, on a wrong extension or on an error. The
        ' caller writes the result straight into txtPathBdFirebird, so cancelling clears that
        ' field. A previous value of "-" is treated like no previous file.
        Dim [of] As New OpenFileDialog
        f_strAbrirBaseDatoFireBird = ""

        If strDirAnterior = "-" Then strDirAnterior = ""

        With [of]
            If strDirAnterior.Length <> 0 Then
                .FileName = strDirAnterior
                .InitialDirectory = "c:\"
            Else
                .FileName = ""
                .InitialDirectory = "c:\"
            End If
            .Title = "Buscar Archivos de Base de Datos Firebird"
            .Filter = "Todos los archivos de base de datos firebird|*.gdb;*.fdb;*.ib|" & "Archivo base de datos (gdb)|*.gdb|" & "Archivo base de datos (fdb)|*.fdb|" & "Archivo base de datos (ib)|*.ib"
            .DefaultExt = "gdb"
            .FilterIndex = 1
            .RestoreDirectory = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    ' Extensions are lower-cased before comparing, so "DATOS.FDB" passes. A name
                    ' typed by hand with any other extension is refused here even though the
                    ' dialog accepted it.
                    If System.IO.Path.GetExtension(.FileName).ToLower <> ".gdb" And System.IO.Path.GetExtension(.FileName).ToLower <> ".fdb" And System.IO.Path.GetExtension(.FileName).ToLower <> ".ib" Then
                        MessageBox.Show("La extención del archivo es inválida, debe ser una base de datos firebird.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Function
                    End If

                    f_strAbrirBaseDatoFireBird = .FileName
                Catch ex As Exception
                    f_strAbrirBaseDatoFireBird = ""
                    MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If

        End With
    End Function

    ''Funcion que encuentra los equipos en red y los carga en un treeview los que son Grupo de Trabajo, Nombre Computador, IP
    ''xTvw = Treeview
    ''Mensaje = Objeto que muestra un mensaje de confirmación.
    Private Function EquiposRed(ByVal xTvw As TreeView, ByVal Mensaje As Object, Optional ByVal IncluirInstanciaSQLExress As Boolean = False, Optional ByVal NombreInstanciaSQLExpress As String = "", Optional ByVal ExpandirTodo As Boolean = False) As Integer
        ' Builds a three-level tree in tvwEquipos: workgroup roots, computer nodes and one child
        ' per address. It returns how many computers were listed. Computer nodes get the instance
        ' suffix when IncluirInstanciaSQLExress is True. Computers with an address that fails are
        ' marked with Tag "pausa" so selection skips loading their databases.
        Dim xIP As Collection, xEquipo As String = "", xPcOnOff As Boolean = False, xIpEquipo As String = "", xPing As Boolean = False
        Dim nTotal As Integer = 0
        Dim xNum As Integer

        EquiposRed = 0

        Try
            Cursor.Current = Cursors.WaitCursor
            ' xTvw is only cleared and disabled or enabled here; nodes are added to tvwEquipos
            ' directly, which is also what the only caller passes.
            xTvw.Nodes.Clear()
            xTvw.Enabled = False

            ' Mensaje is typed as Object, so its text property is resolved at run time; any
            ' control with Text works, and BuscarPcs passes stbMensaje.
            Mensaje.text = "Iniciando Búsqueda de Equipos en Red..."
            Application.DoEvents()

            Cursor.Current = Cursors.WaitCursor
            tvwEquipos.Nodes.Clear()

            '''''''''''''''''''Para Equipos en Red'''''''''''''''''''
            Dim xred As New System.DirectoryServices.DirectoryEntry("WinNT:")
            ' The children of the "WinNT:" root are the workgroups and domains visible on the
            ' network. Each becomes a root node with image "gt", and its own children are walked
            ' as computers.
            Dim xhijos As System.DirectoryServices.DirectoryEntries = xred.Children
            Dim xhijo As System.DirectoryServices.DirectoryEntry
            Application.DoEvents()

            For Each xhijo In xhijos

                Mensaje.text = "Cargando Equipos del grupo de trabajo " & xhijo.Name.ToUpper & ", un momento por favor..."
                Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor

                '''''''''''''''''''Para Equipos en Red'''''''''''''''''''
                Dim xNodoPadre As New TreeNode(xhijo.Name.ToUpper)
                xNodoPadre.ImageKey = "gt"
                tvwEquipos.Nodes.AddRange(New TreeNode() {xNodoPadre})
                '''''''''''''''''''Para Equipos en Red'''''''''''''''''''

                '''''''''''''''''''Para Equipos en Red'''''''''''''''''''
                For Each xChijoEq As System.DirectoryServices.DirectoryEntry In xhijo.Children
                    Cursor.Current = Cursors.WaitCursor
                    Application.DoEvents()
                    ' A workgroup entry can also list a "Schema" child, which is skipped before
                    ' counting, so nTotal counts computers only.
                    If xChijoEq.Name.ToLower = "schema" Then Continue For

                    ' xIP may be Nothing. That case is handled in the Else branch below, where the
                    ' computer gets a single child carrying its own name and the waiting images.
                    xIP = Red.ObetenerIPColeccion(xChijoEq.Name)

                    nTotal += 1

                    If IncluirInstanciaSQLExress = True Then
                        ' With the option on, the suffix is glued to the name, e.g. "PC01" plus
                        ' "\SQLEXPRESS" gives "PC01\SQLEXPRESS", which later becomes the host text
                        ' in txtIP.
                        xEquipo = xChijoEq.Name & NombreInstanciaSQLExpress
                    Else
                        xEquipo = xChijoEq.Name
                    End If

                    Mensaje.text = "Cargando IPs de " & xChijoEq.Name.ToUpper & ", un momento por favor..."
                    Application.DoEvents()
                    '''''''''''''''''''Para Equipos en Red'''''''''''''''''''
                    Dim xNodoHijo2 As New TreeNode(xEquipo)
                    xNodoPadre.Nodes.AddRange(New TreeNode() {xNodoHijo2})

                    ' Computers named "servidor" or "server", in any case, are drawn in dark red.
                    If xChijoEq.Name.ToString.ToLower = "servidor" Or xChijoEq.Name.ToString.ToLower = "server" Then
                        xNodoHijo2.ForeColor = Color.DarkRed
                    End If
                    '''''''''''''''''''Para Equipos en Red'''''''''''''''''''

                    If Not xIP Is Nothing Then
                        ' Each address that EsIp rejects, or that does not answer a ping, marks
                        ' the computer "pcs" and is added as "ips"; otherwise the marks are "pc"
                        ' and "ip". The computer's ImageKey is overwritten on every pass, so it
                        ' shows the last address checked. Tag "pausa" and dark blue stay once any
                        ' address fails. Example: first address fails, second answers, so the
                        ' image is "pc" but Tag is "pausa".
                        For xNum = 1 To xIP.Count
                            xPing = Expresion_Regular.EsIp(xIP.Item(xNum).ToString)
                            If xPing = False Then
                                xNodoHijo2.ImageKey = "pcs"
                                xPcOnOff = True
                            ElseIf My.Computer.Network.Ping(xIP.Item(xNum).ToString) = False Then
                                xNodoHijo2.ImageKey = "pcs"
                                xPcOnOff = True
                            Else
                                xNodoHijo2.ImageKey = "pc"
                                xPcOnOff = False
                            End If

                            If IncluirInstanciaSQLExress = True Then
                                xIpEquipo = xIP.Item(xNum).ToString & NombreInstanciaSQLExpress
                            Else
                                xIpEquipo = xIP.Item(xNum).ToString
                            End If

                            If xPcOnOff = True Then
                                xNodoHijo2.Nodes.Add(xChijoEq.Name, xIpEquipo, "ips")
                                ' tvwEquipos_AfterSelect tests this Tag. Any non-Nothing Tag on a
                                ' computer node, or on an address node's parent, stops the
                                ' automatic database load for it.
                                xNodoHijo2.Tag = "pausa"
                                xNodoHijo2.ForeColor = Color.DarkBlue
                            Else
                                xNodoHijo2.Nodes.Add(xChijoEq.Name, xIpEquipo, "ip")
                            End If
                        Next

                    Else

                        If IncluirInstanciaSQLExress = True Then
                            xIpEquipo = xChijoEq.Name & NombreInstanciaSQLExpress
                        Else
                            xIpEquipo = xChijoEq.Name
                        End If

                        xNodoHijo2.Nodes.Add(xChijoEq.Name, xIpEquipo, "ips")
                        xNodoHijo2.Tag = "pausa"
                        xNodoHijo2.ForeColor = Color.DarkBlue
                        xNodoHijo2.ImageKey = "pcs"
                    End If

                Next
            Next

            ' Expansion follows chkExpandir at build time; chkExpandir_CheckedChanged expands or
            ' collapses the tree afterwards.
            If ExpandirTodo = True Then tvwEquipos.ExpandAll()

            Mensaje.text = "Carga Finalizada"
        Catch ex As Exception
            ' Finally runs after this block and assigns nTotal, so on failure the function returns
            ' the number of computers counted before the error, not the 0 set here.
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xTvw.Enabled = True
            EquiposRed = 0

            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xTvw.Enabled = True
            EquiposRed = nTotal
        End Try

    End Function

    ''Funcion que devuelve un integer con el número e carpetas que hay en una ruta dada
    ''Cbo = Objeto Combobox
    ''Mensaje = Objeto que muestra un mensaje de confirmación.
    Private Function CargarBaseDatosPostgres(ByVal xCbo As ComboBox, ByVal strServidor As String, ByVal strLogin As String, ByVal strContraseña As String, ByVal Mensaje As Object) As Integer
        ' Fills xCbo with PostgreSQL database names read from pg_catalog.pg_database, skipping
        ' template0, template1 and postgres, and returns the number of names listed. It connects
        ' to the postgres database with the given login and stores that string in the shared
        ' g_strConexion. strWhere stays empty, so no extra filter is added.
        Dim i As Integer = 0, dt As DataTable
        Dim strWhere As String = ""
        Dim strOrder As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            xCbo.Items.Clear() : xCbo.Text = ""
            CargarBaseDatosPostgres = 0

            Mensaje.text = "Iniciando Búsqueda de Base de Datos Postgres..."
            Application.DoEvents()

            If cn.State = ConnectionState.Open Then cn.Close()
            strOrder = "SELECT datname FROM pg_catalog.pg_database WHERE lower(datname)<> 'template1' AND lower(datname)<> 'template0' AND lower(datname)<> 'postgres' " & strWhere

            xCbo.Enabled = False

            g_strConexion = "Host=" & strServidor & ";User Id=" & strLogin & ";Password=" & strContraseña & ";Database=postgres;"
            dt = SqlS.f_dtDataTable(strOrder, g_strConexion)
            Application.DoEvents()

            ' With no rows the "not found" message is kept, because Finally only clears the
            ' message when the combo has items. Exit Function still runs Finally, which returns 0
            ' and re-enables the combo.
            If dt.Rows.Count = 0 Then
                Mensaje.TEXT = "No se encontraron Base de Datos."
                Call DesactivarActivarObjetos(True)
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
            Call DesactivarActivarObjetos(True)
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xCbo.Enabled = True
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Arrow
            If xCbo.Items.Count > 0 Then Mensaje.text = ""
            xCbo.Enabled = True
            ' The result always comes from the combo count. After an exception midway, it is the
            ' number of names added before the failure.
            CargarBaseDatosPostgres = xCbo.Items.Count
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''Funcion que devuelve un integer con el número e carpetas que hay en una ruta dada
    ''Cbo = Objeto Combobox
    ''Mensaje = Objeto que muestra un mensaje de confirmación.
    Private Function CargarBaseDatosSQL(ByVal xCbo As ComboBox, ByVal strServidor As String, ByVal strLogin As String, ByVal strContraseña As String, ByVal Mensaje As Object) As Integer
        ' SQL Server version of the PostgreSQL loader. It reads sysdatabases from master,
        ' excluding master, tempdb, model, msdb and pubs. Its flow, messages and return value
        ' match the PostgreSQL loader.
        Dim i As Integer = 0, dt As DataTable
        Dim strWhere As String = ""
        Dim strOrder As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            If cn.State = ConnectionState.Open Then cn.Close()

            Mensaje.text = "Iniciando Búsqueda de Base de Datos SQL Server..."
            Application.DoEvents()

            xCbo.Enabled = False

            xCbo.Items.Clear() : xCbo.Text = ""
            strOrder = "SELECT name FROM sysdatabases WHERE NAME<>'master' AND NAME<>'tempdb' AND NAME<>'model' AND NAME<>'msdb' AND NAME<>'pubs' " & strWhere

            ' Integrated Security=false makes the server check the User ID and Password given
            ' here, which BaseDatos fills from g_strInicioSesion and g_strPWD.
            g_strConexion = "Data Source=" & strServidor & ";Initial Catalog=master;Persist Security Info=False;Integrated Security=false;User ID=" & strLogin & ";Password=" & strContraseña & ";"
            dt = SqlS.f_dtDataTable(strOrder, g_strConexion)
            Application.DoEvents()

            If dt.Rows.Count = 0 Then
                Mensaje.TEXT = "No se encontraron Base de Datos."
                Call DesactivarActivarObjetos(True)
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
            Call DesactivarActivarObjetos(True)
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xCbo.Enabled = True
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Arrow
            If xCbo.Items.Count > 0 Then Mensaje.text = ""
            xCbo.Enabled = True
            CargarBaseDatosSQL = xCbo.Items.Count
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Tests a login by looking the user up in seg_usuario on the chosen server and database.
    ''' Returns True only when at least one row matches. An empty txtIP leaves the function with the
    ''' Boolean default False.
    ''' </summary>
    Private Function f_blnConexionExitosa() As Boolean
        Dim dt As DataTable, strCon As String = "", strContraseña As String = ""
        Dim strSQl As String = ""

        Try
            If txtIP.TextLength = 0 Then Exit Function

            strCon = txtIP.Text

            If strCon = "" Then Exit Function

            ' Select Case True runs the first Case whose radio button is checked. For example,
            ' with rbtPostgres checked the string targets host txtIP and database
            ' cboBaseDatos.Text. If none is checked, m_strConexion keeps its earlier value.
            Select Case True
                Case rbtFirebird.Checked
                    m_strConexion = "Server=" & strCon & ";User=SYSDBA;Password=masterkey;Database=" & txtPathBdFirebird.Text & ";CHARACTER SET=UTF8"
                Case rbtPostgres.Checked
                    m_strConexion = "Host=" & strCon & ";User Id=" & g_strInicioSesion & ";Password=" & g_strPWD & ";Database=" & cboBaseDatos.Text & ";"
                Case rbtSQLServer.Checked
                    m_strConexion = "Data Source=" & strCon & ";Initial Catalog=" & cboBaseDatos.Text & ";Persist Security Info=False;Integrated Security=false;User ID=" & g_strInicioSesion & ";Password=" & g_strPWD & ";"
            End Select

            f_blnConexionExitosa = False

            ' With the checkbox on, the value returned by MD5 is compared instead of the typed
            ' text. The box must match how con_usuario holds the password, or no row is found.
            If chkContraseñaEncriptada.Checked = True Then
                strContraseña = pg.MD5(txtContraseña.Text)
            Else
                strContraseña = txtContraseña.Text
            End If

            ' The name is lower-cased here and by lower() in SQL, so "Admin" matches "admin",
            ' while the password must match exactly. Single quotes are doubled, so d'Ana is
            ' written as d''Ana inside the literal.
            strSQl = "SELECT * FROM seg_usuario WHERE lower(nom_usuario) ='" & Replace(txtNombreUsuario.Text.ToLower, "'", "''") & "' AND con_usuario ='" & Replace(strContraseña, "'", "''") & "'"

            ' All three engines go through the same f_dtDataTable call, differing only in
            ' m_strConexion.
            dt = SqlS.f_dtDataTable(strSQl, m_strConexion)
            Application.DoEvents()

            If dt.Rows.Count = 0 Then
                Exit Function
            End If

            f_blnConexionExitosa = True

            pg.dtCerrar(dt)

        Catch ex As Exception
            ' Any error, such as an unreachable host or a wrong database name, shows this message
            ' and returns False. btnProbarConexion_Click then also shows its checklist.
            f_blnConexionExitosa = False
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

    ''Procedimiento para activar o desactivar los objetos de un formulario
    ''Suele llamarse cuando se cargan los equipos en red para Activar o Desactivar cuando estan cargando
    Private Sub DesactivarActivarObjetos(Optional ByVal blnAtcDes As Boolean = True)
        ' True enables and False disables. Hiding the control box while work runs removes the
        ' window's close button until controls are enabled again.
        Me.ControlBox = blnAtcDes

        grpAdminBD.Enabled = blnAtcDes

        ' Controls tied to SQL Server or to visibility are only touched when they apply, so for
        ' example disabling with Firebird selected leaves grpInstanciaSQL as it was.
        If rbtSQLServer.Checked Then grpInstanciaSQL.Enabled = blnAtcDes

        tvwEquipos.Enabled = blnAtcDes
        chkExpandir.Enabled = blnAtcDes
        If cboBaseDatos.Visible Then cboBaseDatos.Enabled = blnAtcDes
        chkInstanciaSQLExpress.Enabled = blnAtcDes

        ' In manual mode the instance checkbox stays disabled even on enable, matching
        ' rbtMetodoConexionManual_CheckedChanged.
        If Me.rbtMetodoConexionManual.Checked = True Then
            chkInstanciaSQLExpress.Enabled = False
        End If

        chkContraseñaEncriptada.Enabled = blnAtcDes
        txtDescripcion.Enabled = blnAtcDes
        btnCargarEquiposRed.Enabled = blnAtcDes

        btnCancelar.Enabled = blnAtcDes
        btnProbarConexion.Enabled = blnAtcDes
        btnGuardar.Enabled = blnAtcDes
        btnGuardarDescripcion.Enabled = blnAtcDes

        grpUsuario.Enabled = blnAtcDes

        If txtPathBdFirebird.Visible Then txtPathBdFirebird.Enabled = blnAtcDes

        pnlBuscarPcManual.Enabled = blnAtcDes

        ' DoEvents lets the new enabled state paint before the long call that usually follows.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Checks host, database and description in that order. The first problem shows a message,
    ''' takes the focus and returns False. True is returned only when every check passes. In every
    ''' mode txtIP must be non-empty, plus the control that feeds it.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim blnTodoOk As Boolean = False

        If Me.rbtMetodoConexionAutomatico.Checked = True Then
            If txtIP.Text = "" Or Me.tvwEquipos.Nodes.Count = 0 Then
                MessageBox.Show("Debe seleccionar un servidor.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.tvwEquipos.Focus()
                Exit Function
            End If
        ElseIf Me.rbtMetodoConexionManual.Checked = True Then
            If txtIP.Text = "" Or Me.txtNombreEquipoRemoto.TextLength = 0 Then
                MessageBox.Show("Debe ingresar un servidor.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.txtNombreEquipoRemoto.Focus()
                Exit Function
            End If
        ElseIf Me.rbtMetodoConexionLocalHost.Checked = True Then
            ' Local mode with SQL Server uses cboLocal. Other engines use txtNombreEquipoRemoto,
            ' which rbtMetodoConexionLocalHost_CheckedChanged fills with "localhost".
            If Me.rbtSQLServer.Checked = True Then
                If txtIP.Text = "" Or Me.cboLocal.Items.Count = 0 Then
                    MessageBox.Show("Debe seleccionar un servidor.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.cboLocal.Focus()
                    Exit Function
                End If
            Else
                If txtIP.Text = "" Or Me.txtNombreEquipoRemoto.TextLength = 0 Then
                    MessageBox.Show("Debe seleccionar un servidor.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.txtNombreEquipoRemoto.Focus()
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
        Else
            ' A database name must hold 1 to 30 characters, so a 31-character name is refused.
            ' Firebird skips this check and only needs a path.
            If cboBaseDatos.Text = "" Then
                MessageBox.Show("Debe ingresar o seleccionar una base de datos.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboBaseDatos.Focus()
                Exit Function
            ElseIf cboBaseDatos.Text.Length > 30 Then
                MessageBox.Show("El nombre de la base de datos no debe tener más de 30 caracteres.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboBaseDatos.Focus()
                Exit Function
            End If
        End If

        ' The 100-character limit on the description is the same one btnGuardarDescripcion_Click
        ' applies.
        If txtDescripcion.TextLength > 100 Then
            MessageBox.Show("La descripción no debe tener más de 100 caracteres.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDescripcion.Focus()
            Exit Function
        Else
            blnTodoOk = True
        End If

        f_blnDatosCorrectos = blnTodoOk
    End Function

    ''' <summary>
    ''' Empties the database combo and the three status panels and sets the database label for the
    ''' selected engine.
    ''' </summary>
    Private Sub LimpiarCombos()
        cboBaseDatos.Items.Clear()
        cboBaseDatos.Text = ""

        If rbtFirebird.Checked = True Then
            lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
        Else
            lblNombresBaseDatos.Text = "Base de Datos: "
        End If
        stbMensaje.Text = ""
        stbIP.Text = ""
        stbEstadoPC.Text = ""
    End Sub

    ''Procedimiento para cargar las base de datos, shared folder
    Private Sub BaseDatos(ByVal HostIp As String)
        ' Refreshes cboBaseDatos for HostIp. Only SQL Server and PostgreSQL are queried; with
        ' Firebird xNum stays 0 and the label keeps "Alias/Ubicación Base Datos: ".
        Dim xNum As Integer = 0

        stbMensaje.Text = "" : stbIP.Text = "" : stbEstadoPC.Text = ""
        If rbtFirebird.Checked = True Then
            lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
        Else
            lblNombresBaseDatos.Text = "Base de Datos: "
        End If

        cboBaseDatos.Items.Clear() : cboBaseDatos.Text = ""

        ' The empty-tree exit comes before controls are disabled, so nothing needs re-enabling.
        ' When the tree is hidden (manual or local mode), an empty tree does not stop the load.
        If tvwEquipos.Visible = True Then
            If tvwEquipos.Nodes.Count = 0 Then Exit Sub
        End If

        Call DesactivarActivarObjetos(False)

        ' An empty host re-enables the controls just disabled before leaving, so the form is not
        ' left locked.
        If HostIp = "" Then
            Call DesactivarActivarObjetos(True)
            Exit Sub
        End If

        If rbtSQLServer.Checked = True Then
            xNum = CargarBaseDatosSQL(cboBaseDatos, HostIp, g_strInicioSesion, g_strPWD, stbMensaje)
        ElseIf rbtPostgres.Checked = True Then
            xNum = CargarBaseDatosPostgres(cboBaseDatos, HostIp, g_strInicioSesion, g_strPWD, stbMensaje)
        End If

        ' The label shows the count, e.g. three databases give "Base de Datos: [3]".
        If rbtFirebird.Checked = False Then lblNombresBaseDatos.Text = String.Format("Base de Datos: [{0}]", xNum)

        Call DesactivarActivarObjetos(True)

    End Sub

    ''Procedimiento para cargar los nombres de los servidores basedo en los equipos en red
    Private Sub BuscarPcs()
        ' Asks first, then locks the form, rebuilds the tree through EquiposRed and writes the
        ' counts. The final DesactivarActivarObjetos() call uses the default True to unlock again.
        Dim xNum As Integer = 0, msgResp As String, NombreInstanciaSQLExpress As String = ""

        ''Mensaje de confirmación para evitar demoras continuas, recordando que es una aplicacion demorada directamente
        msgResp = "Este proceso puede tardar algunos minutos. ¿Desea continuar?"
        Dim result As DialogResult = MessageBox.Show(msgResp, "Buscar Servidores", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        'Presenta el mesage con los botones
        If result = Windows.Forms.DialogResult.No Then Exit Sub

        stbIP.Text = ""
        stbEstadoPC.Text = ""

        DesactivarActivarObjetos(False)
        Call LimpiarCombos()
        lblNombresServidores.Text = "Red: "
        If rbtFirebird.Checked = True Then
            lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
        Else
            lblNombresBaseDatos.Text = "Base de Datos: "
        End If

        ' The suffix is worked out only for SQL Server. The default option gives "\SQLEXPRESS", a
        ' custom name "SQL2" gives "\SQL2", and an empty custom name gives "". EquiposRed applies
        ' it only when chkInstanciaSQLExpress is checked.
        If rbtSQLServer.Checked = True Then
            If rbtInstanciaSQLExressPorDefecto.Checked = True Then
                NombreInstanciaSQLExpress = "\SQLEXPRESS"
            ElseIf txtNombreInstanciaSQLExress.TextLength <> 0 Then
                NombreInstanciaSQLExpress = "\" & txtNombreInstanciaSQLExress.Text
            Else
                NombreInstanciaSQLExpress = ""
            End If

            xNum = EquiposRed(tvwEquipos, stbMensaje, chkInstanciaSQLExpress.Checked, NombreInstanciaSQLExpress, chkExpandir.Checked)
        Else
            xNum = EquiposRed(tvwEquipos, stbMensaje, False, "", chkExpandir.Checked)
        End If

        ' Root nodes are workgroups and xNum is computers, e.g. two workgroups holding seven
        ' computers show "Red: Grupos de Trabajo 2, Equipos 7".
        lblNombresServidores.Text = String.Format("Red: Grupos de Trabajo {0}, Equipos {1}", tvwEquipos.Nodes.Count, xNum)
        DesactivarActivarObjetos()
    End Sub

#End Region

#Region "Eventos"

    ''Evento para llamar el procedimiento que carga los servidores de la red en el arbol
    Private Sub btnCargarEquiposRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCargarEquiposRed.Click
        BuscarPcs()
    End Sub

    ''Evento que se activa cuando se cambia el control Firebird, PostgresSQL o SQL Server
    Private Sub rbtSQLServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtSQLServer.CheckedChanged, rbtPostgres.CheckedChanged, rbtFirebird.CheckedChanged
        ' Handles all three engine buttons. CheckedChanged fires both for the button that loses
        ' the check and the one that gains it, so this runs twice per switch. The second run sees
        ' the final values and sets the final state.
        cboBaseDatos.Visible = True
        txtPathBdFirebird.Visible = False

        If rbtFirebird.Checked = True Then
            lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
        Else
            lblNombresBaseDatos.Text = "Base de Datos: "
        End If

        grpInstanciaSQL.Enabled = False
        chkInstanciaSQLExpress.Enabled = False

        LimpiarCombos()

        If rbtSQLServer.Checked = True Then
            grpInstanciaSQL.Enabled = True
            chkInstanciaSQLExpress.Enabled = True
        End If

        ' For Firebird the path box is placed exactly over the hidden combo by copying its size
        ' and position.
        If rbtFirebird.Checked = True Then
            cboBaseDatos.Visible = False
            txtPathBdFirebird.Width = cboBaseDatos.Width
            txtPathBdFirebird.Height = cboBaseDatos.Height
            txtPathBdFirebird.Top = cboBaseDatos.Top
            txtPathBdFirebird.Left = cboBaseDatos.Left
            txtPathBdFirebird.Visible = True

            lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "

            btnBuscarBdFireBird.Visible = True
        End If

    End Sub

    ''Evento para cancelar el formulario de conexion de base de datos
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''Evento para guardar servidor, descripcion y nombre base datos
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        ' Saves host, database and description. When the description Tag is empty a new row is
        ' inserted with the id from f_strMaximoMas1; otherwise the row with that ide_servidor is
        ' updated. The id lookup and the statement share g_TranFb and are committed together.
        If f_blnDatosCorrectos() = False Then Exit Sub

        Dim strBDDTemp As String = ""
        Dim strWhere As String = ""
        Dim strIP As String = ""
        Dim strSQl As String = ""

        Try
            If rbtSQLServer.Checked = True Or rbtPostgres.Checked = True Then
                strBDDTemp = cboBaseDatos.Text
            ElseIf rbtFirebird.Checked Then
                ' For Firebird, base_datos stores the file path instead of a database name.
                strBDDTemp = txtPathBdFirebird.Text
            End If

            strIP = txtIP.Text
            If strIP = "" Then Exit Sub
            ' The transaction begins on cnFb, which InformacionBaseDatosFireBird left open.
            g_TranFb = cnFb.BeginTransaction

            If String.IsNullOrEmpty(Convert.ToString(txtDescripcion.Tag)) Then
                strWhere = Fb.f_strMaximoMas1("servidor_db", "ide_servidor", cnFb, g_TranFb)

                strSQl = "INSERT INTO servidor_db(ide_servidor, servidor, base_datos, descripcion) VALUES('" & strWhere & "','" & Replace(strIP, "'", "''") & "','" & Replace(strBDDTemp, "'", "''") & "','" & Replace(txtDescripcion.Text, "'", "''") & "')"
            Else
                strSQl = "UPDATE servidor_db" & " " & _
                         "SET servidor = '" & Replace(strIP, "'", "''") & "'" & ", " & _
                         "base_datos = '" & Replace(strBDDTemp, "'", "''") & "'" & ", " & _
                         "descripcion = '" & Replace(txtDescripcion.Text, "'", "''") & "' " & _
                         "WHERE ide_servidor =" & "'" & txtDescripcion.Tag & "'"
            End If

            Fb.f_intSQL(strSQl, cnFb, g_TranFb)
            g_TranFb.Commit()

            ' Setting OK before Close lets a caller using ShowDialog tell a save apart from
            ' btnCancelar, which closes a modal form with Cancel.
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        Catch ex As Exception
            ' Rollback is only attempted when the transaction object exists and still reports a
            ' connection.
            If g_TranFb IsNot Nothing AndAlso g_TranFb.Connection IsNot Nothing Then g_TranFb.Rollback()
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''Evento para guardar las descripcion de la configuracion
    Private Sub btnGuardarDescripcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardarDescripcion.Click
        ' The description is required here and limited to 100 characters, the same limit
        ' f_blnDatosCorrectos applies.
        If txtDescripcion.TextLength = 0 Then
            MessageBox.Show("Ingrese la descripción.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDescripcion.Focus()
            Exit Sub
        ElseIf txtDescripcion.TextLength > 100 Then
            MessageBox.Show("La descripción no debe tener más de 100 caracteres.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDescripcion.Focus()
            Exit Sub
        End If

        Dim strWhere As String = "", strSQl As String = ""

        Try
            g_TranFb = cnFb.BeginTransaction

            If String.IsNullOrEmpty(Convert.ToString(txtDescripcion.Tag)) Then
                strWhere = Fb.f_strMaximoMas1("servidor_db", "ide_servidor", cnFb, g_TranFb)
                ' A row created here has an empty servidor and a single space in base_datos, so
                ' only descripcion carries data until btnGuardar updates that row.
                strSQl = "INSERT INTO servidor_db(ide_servidor, servidor, base_datos, descripcion) VALUES('" & strWhere & "','',' ','" & Replace(txtDescripcion.Text, "'", "''") & "')"
            Else
                strSQl = "UPDATE servidor_db" & " " & _
                         "SET descripcion = '" & Replace(txtDescripcion.Text, "'", "''") & "' " & _
                         "WHERE ide_servidor =" & "'" & txtDescripcion.Tag & "'"
            End If

            Fb.f_intSQL(strSQl, cnFb, g_TranFb)
            g_TranFb.Commit()

            ' DialogResult is not set, so a ShowDialog caller sees Cancel, just as after
            ' btnCancelar.
            Close()
        Catch ex As Exception
            If g_TranFb IsNot Nothing AndAlso g_TranFb.Connection IsNot Nothing Then g_TranFb.Rollback()
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''Evento que busca las base de datos firebird
    Private Sub btnBuscarBdFireBird_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarBdFireBird.Click
        ' One button serves every engine: SQL Server and PostgreSQL reload the database list for
        ' the host in txtIP, and Firebird opens the file dialog.
        If rbtPostgres.Checked Or rbtSQLServer.Checked = True Then
            Call BaseDatos(txtIP.Text)
        Else
            txtPathBdFirebird.Text = f_strAbrirBaseDatoFireBird()
        End If
    End Sub

    ''Probar la conexion a las bases de datos dependiendo el nombre suario y contraseña
    Private Sub btnProbarConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProbarConexion.Click
        Dim msg As String = ""

        ' Field checks and the user name come before the test. Controls are locked only for the
        ' test itself and unlocked on both the failure and the success path.
        If f_blnDatosCorrectos() = False Then Exit Sub

        If txtNombreUsuario.TextLength = 0 Then
            MessageBox.Show("Debe ingresar el nombre de usuario.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtNombreUsuario.Focus()
            Exit Sub
        End If

        DesactivarActivarObjetos(False)

        If f_blnConexionExitosa() = False Then
            msg = "Error al establecer la conexión con la base de datos." & vbNewLine
            msg = msg & "Por favor verifique:" & vbNewLine & vbNewLine
            msg = msg & "* El nombre de usuario sea el correcto." & vbNewLine
            msg = msg & "* La contraseña de usuario sea la correcta." & vbNewLine
            msg = msg & "* La contraseña de usuario este o no encriptada." & vbNewLine
            msg = msg & "* El equipo remoto/IP este activo." & vbNewLine
            msg = msg & "* El equipo remoto/IP pose o no instancia SQL Express." & vbNewLine
            msg = msg & "* El nombre de la base de datos sea el correcto." & vbNewLine

            MessageBox.Show(msg, "Prueba de Conexión", MessageBoxButtons.OK, MessageBoxIcon.Error)

            DesactivarActivarObjetos(True)
            Exit Sub
        End If

        DesactivarActivarObjetos(True)

        MessageBox.Show("Prueba de conexión satisfactoria.", "Prueba de Conexión", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub chkInstanciaSQLExpress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInstanciaSQLExpress.CheckedChanged
        ' Setting the default radio can raise rbtInstanciaSQLExressPorDefecto_CheckedChanged,
        ' which strips and re-appends "\SQLEXPRESS" on its own. The strip that follows here runs
        ' after it, so checking ends with exactly one default suffix and unchecking ends with
        ' none.
        grpInstanciaSQL.Enabled = Me.chkInstanciaSQLExpress.Checked
        Me.rbtInstanciaSQLExressPorDefecto.Checked = True
        rbtInstanciaSQLExressPorDefecto.Enabled = chkInstanciaSQLExpress.Checked
        rbtInstanciaSQLExressPersonalizado.Enabled = chkInstanciaSQLExpress.Checked

        If chkInstanciaSQLExpress.Checked = True Then
            QuitarInstanciaSQl()
            RecorrerTreeView(tvwEquipos, "\SQLEXPRESS")
        Else
            QuitarInstanciaSQl()
        End If

        ' In local mode cboLocal is rebuilt so its entries gain or lose the suffix as well.
        If rbtMetodoConexionLocalHost.Checked = True Then
            Call CargarLocal(SystemInformation.ComputerName)
        End If
    End Sub

    Private Sub rbtInstanciaSQLExressPorDefecto_CheckedChanged(myObjectSender As System.Object, myEventArgs As System.EventArgs) Handles rbtInstanciaSQLExressPorDefecto.CheckedChanged
        ' The custom name box is editable only while the custom option is chosen.
        If rbtInstanciaSQLExressPorDefecto.Checked Then
            txtNombreInstanciaSQLExress.Enabled = False
        Else
            txtNombreInstanciaSQLExress.Enabled = True
        End If

        QuitarInstanciaSQl()

        If rbtMetodoConexionLocalHost.Checked = True Then
            Call CargarLocal(SystemInformation.ComputerName)
        End If

        ' Calling the insert handler with Nothing arguments re-applies the suffix. This handler
        ' also runs when the default option loses its check; the custom branch is then taken and
        ' an empty name only brings up a prompt.
        Call btnInsertarInstanciaSQL_Click(Nothing, Nothing)
    End Sub

#Region "Manejo Eventos Tree View"

    ''' <summary>
    ''' Maps the selected node's SelectedImageKey to status text. The variants ending in "C" are the
    ''' selected images set by tvwEquipos_AfterSelect, e.g. "pcsc" is upper-cased to "PCSC" and
    ''' shows "Estado PC: En Espera...". It relies on a node being selected.
    ''' </summary>
    Private Sub EstadoPc()
        stbEstadoPC.Text = ""
        Select Case tvwEquipos.SelectedNode.SelectedImageKey.ToString.ToUpper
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
    ''' Clears host and database list, then acts by node level: a workgroup gives no host, while a
    ''' computer or an address puts its text in txtIP. Databases load only when the computer, itself
    ''' or as the parent of an address, has no Tag, meaning every address answered.
    ''' </summary>
    Private Sub tvwEquipos_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwEquipos.AfterSelect
        Try
            btnProbarConexion.Enabled = True
            txtIP.Text = ""
            cboBaseDatos.Items.Clear()
            cboBaseDatos.Text = ""
            If rbtFirebird.Checked = True Then
                lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
            Else
                lblNombresBaseDatos.Text = "Base de Datos: "
            End If

            btnProbarConexion.Enabled = False

            Select Case e.Node.Level
                Case 0
                    btnProbarConexion.Enabled = False
                    txtIP.Text = ""
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"
                Case 1
                    btnProbarConexion.Enabled = True
                    ' txtIP takes the node text with any suffix, e.g. "PC01\SQLEXPRESS", which
                    ' then becomes the Data Source or Host.
                    txtIP.Text = tvwEquipos.SelectedNode.Text
                    If tvwEquipos.SelectedNode.Tag IsNot Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcc"
                        BaseDatos(txtIP.Text)
                    End If

                    cboBaseDatos.Focus()
                Case 2
                    btnProbarConexion.Enabled = True
                    txtIP.Text = tvwEquipos.SelectedNode.Text
                    If tvwEquipos.SelectedNode.Parent.Tag IsNot Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipc"
                        BaseDatos(txtIP.Text)
                    End If

                    cboBaseDatos.Focus()
                Case Else
                    btnProbarConexion.Enabled = False
                    txtIP.Text = ""
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"
            End Select

            tvwEquipos.Refresh()

            stbIP.Text = e.Node.FullPath

            EstadoPc()
        Catch ex As Exception
            ' Selecting the first computer of the first workgroup raises AfterSelect again for
            ' that node.
            If tvwEquipos.Nodes.Count > 0 Then
                tvwEquipos.SelectedNode = tvwEquipos.Nodes.Item(0).Nodes.Item(0)
            End If

            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub chkExpandir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExpandir.CheckedChanged
        ' An empty tree has nothing to expand or collapse.
        If tvwEquipos.Nodes.Count = 0 Then Exit Sub

        If chkExpandir.Checked = True Then
            tvwEquipos.ExpandAll()
        Else
            tvwEquipos.CollapseAll()
        End If
    End Sub
#End Region

#Region "Manejo de Teclado"

    Private Sub frmPropiedadesConexionRed_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form. F5 repeats the network search only in automatic mode and still
        ' goes through the confirmation question in BuscarPcs.
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.F5
                If rbtMetodoConexionAutomatico.Checked = True Then
                    Call BuscarPcs()
                End If
        End Select
    End Sub

#End Region

    Private Sub btnReeplazarInstanciaSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReeplazarInstanciaSQL.Click
        ' Unchecking raises chkInstanciaSQLExpress_CheckedChanged when the box was checked; it
        ' strips once more and resets the instance options to the default.
        QuitarInstanciaSQl()
        chkInstanciaSQLExpress.Checked = False
    End Sub

    Private Sub btnInsertarInstanciaSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertarInstanciaSQL.Click

        ' Appends without stripping first, so callers that may face an existing suffix run
        ' QuitarInstanciaSQl before it, as rbtInstanciaSQLExressPorDefecto_CheckedChanged does.
        If rbtInstanciaSQLExressPorDefecto.Checked = True Then
            RecorrerTreeView(tvwEquipos, "\SQLEXPRESS")
        Else
            If txtNombreInstanciaSQLExress.TextLength = 0 Then
                MessageBox.Show("Ingrese el nombre de la instancia SQL.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtNombreInstanciaSQLExress.Focus()
                Exit Sub
            Else
                ' The custom name is upper-cased here, "sql2" becoming "\SQL2", while CargarLocal
                ' uses it as typed. The case-insensitive replace in QuitarInstanciaSQl removes
                ' either form.
                RecorrerTreeView(tvwEquipos, "\" & txtNombreInstanciaSQLExress.Text.ToUpper)
                If rbtMetodoConexionLocalHost.Checked = True Then
                    Call CargarLocal(SystemInformation.ComputerName)
                End If
            End If
        End If
    End Sub

    ''Funcion que ingresa el nombre de la maquina local en el combo local
    Private Sub CargarLocal(ByVal NombreEquipo As String)
        ' Lists the computer name and then each of its addresses, all with the current suffix. For
        ' example, "EQUIPO" with two addresses and the default option gives three entries, the
        ' first being "EQUIPO\SQLEXPRESS".
        Dim xIP As Collection
        Dim xNum As Integer, strInstanciaSQL As String = ""

        cboLocal.Items.Clear()

        If NombreEquipo.Length = 0 Then Exit Sub

        xIP = Red.ObetenerIPColeccion(NombreEquipo)

        ' When no addresses come back the combo stays empty, not even listing the name, and
        ' f_blnDatosCorrectos then asks the user to select a server.
        If xIP Is Nothing Then Exit Sub

        If chkInstanciaSQLExpress.Checked = True Then
            If rbtInstanciaSQLExressPorDefecto.Checked = True Then
                strInstanciaSQL = "\SQLEXPRESS"
            ElseIf txtNombreInstanciaSQLExress.TextLength <> 0 Then
                strInstanciaSQL = "\" & txtNombreInstanciaSQLExress.Text
            Else
                strInstanciaSQL = ""
            End If
        Else
            strInstanciaSQL = ""
        End If


        For xNum = 1 To xIP.Count
            cboLocal.Items.Add(xIP.Item(xNum).ToString & strInstanciaSQL)
        Next

        ' The name goes to index 0 after the addresses so that it is the default choice. Moving
        ' SelectedIndex from -1 to 0 raises cboLocal_SelectedIndexChanged, which copies it into
        ' txtIP.
        cboLocal.Items.Insert(0, NombreEquipo & strInstanciaSQL)

        If cboLocal.Items.Count > 0 Then cboLocal.SelectedIndex = 0
    End Sub

#Region "Metodos de Conexión"

    ''Cada vez que se cambie el control se va limpiar el combo de bases de datos
    Private Sub InciarMetodoConexion()
        ' Common reset for the three connection method buttons: shows the text box, hides
        ' cboLocal, empties the database list and sets the labels.
        txtNombreEquipoRemoto.Visible = True
        cboLocal.Visible = False

        lblNombrePcRemotoLocal.Text = "Nombre/IP Equipo Remoto:"

        cboBaseDatos.Items.Clear() : cboBaseDatos.Text = ""
        If rbtFirebird.Checked = True Then
            lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
        Else
            lblNombresBaseDatos.Text = "Base de Datos: "
        End If

        If Me.rbtMetodoConexionLocalHost.Checked = True Then
            lblNombrePcRemotoLocal.Text = "Nombre/IP Equipo Local:"
        End If
    End Sub

    ''Evento que verifica cuando el método de conexion se Automatico
    Private Sub rbtMetodoConexionAutomatico_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtMetodoConexionAutomatico.CheckedChanged
        ' Each method handler runs when its button loses the check and when it gains it. The reset
        ' runs both times, but the rest only for the button now checked.
        Call InciarMetodoConexion()

        If Me.rbtMetodoConexionAutomatico.Checked = False Then Exit Sub

        ' Only SQL Server changes the instance checkbox here; for other engines it keeps its
        ' current state.
        If Me.rbtSQLServer.Checked = True Then

            cboBaseDatos.Items.Clear() : cboBaseDatos.Text = ""
            If rbtFirebird.Checked = True Then
                lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
            Else
                lblNombresBaseDatos.Text = "Base de Datos: "
            End If

            If Me.rbtMetodoConexionAutomatico.Checked = True Then
                Me.chkInstanciaSQLExpress.Enabled = True
                If Me.rbtFirebird.Checked = True Then
                    Me.btnBuscarBdFireBird.Visible = True
                Else
                    Me.btnBuscarBdFireBird.Visible = False
                End If
            End If
        End If

        ' Automatic mode shows the tree panel and hides the manual entry panel.
        pnlBuscarPcManual.Visible = False
        pnlBuscarPcAutomatico.Visible = True
    End Sub

    Private Sub rbtMetodoConexionManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtMetodoConexionManual.CheckedChanged
        Call InciarMetodoConexion()

        If Me.rbtMetodoConexionManual.Checked = False Then Exit Sub

        ' Whatever engine is selected, manual mode clears and disables the instance option and
        ' shows the search button.
        If Me.rbtSQLServer.Checked = True Then
            Me.chkInstanciaSQLExpress.Checked = False
            Me.chkInstanciaSQLExpress.Enabled = False
            Me.btnBuscarBdFireBird.Visible = True
        Else
            Me.chkInstanciaSQLExpress.Checked = False
            Me.chkInstanciaSQLExpress.Enabled = False
            Me.btnBuscarBdFireBird.Visible = True
        End If

        ' The manual panel is laid over the automatic panel by copying its size and position, so
        ' both use the same area.
        Me.pnlBuscarPcManual.Width = Me.pnlBuscarPcAutomatico.Width
        Me.pnlBuscarPcManual.Height = Me.pnlBuscarPcAutomatico.Height

        Me.pnlBuscarPcManual.Top = Me.pnlBuscarPcAutomatico.Top
        Me.pnlBuscarPcManual.Left = Me.pnlBuscarPcAutomatico.Left

        Me.txtNombreEquipoRemoto.Enabled = True

        Me.cboLocal.Visible = False
        Me.txtNombreEquipoRemoto.Visible = True

        Me.pnlBuscarPcManual.Visible = True
        Me.pnlBuscarPcAutomatico.Visible = False
    End Sub

    Private Sub rbtMetodoConexionLocalHost_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtMetodoConexionLocalHost.CheckedChanged
        Call InciarMetodoConexion()

        If Me.rbtMetodoConexionLocalHost.Checked = False Then Exit Sub

        If Me.rbtSQLServer.Checked = True Then
            Me.chkInstanciaSQLExpress.Enabled = True
            Me.btnBuscarBdFireBird.Visible = True
        Else
            Me.chkInstanciaSQLExpress.Checked = False
            Me.chkInstanciaSQLExpress.Enabled = False
            Me.btnBuscarBdFireBird.Visible = True
        End If

        Me.pnlBuscarPcManual.Width = Me.pnlBuscarPcAutomatico.Width
        Me.pnlBuscarPcManual.Height = Me.pnlBuscarPcAutomatico.Height

        Me.pnlBuscarPcManual.Top = Me.pnlBuscarPcAutomatico.Top
        Me.pnlBuscarPcManual.Left = Me.pnlBuscarPcAutomatico.Left

        Me.txtNombreEquipoRemoto.Enabled = False

        ' For SQL Server the text box is swapped for cboLocal at the same spot. For PostgreSQL and
        ' Firebird the text becomes "localhost", which txtNombreEquipoRemoto_TextChanged also
        ' copies into txtIP.
        If Me.rbtSQLServer.Checked = True Then
            Me.txtNombreEquipoRemoto.Visible = False

            Me.cboLocal.Visible = True
            Me.cboLocal.Left = Me.txtNombreEquipoRemoto.Left
            Me.cboLocal.Top = Me.txtNombreEquipoRemoto.Top

            Call CargarLocal(SystemInformation.ComputerName)
        ElseIf Me.rbtPostgres.Checked = True Or Me.rbtFirebird.Checked = True Then
            Me.txtNombreEquipoRemoto.Text = "localhost"
        End If

        Me.pnlBuscarPcManual.Visible = True
        Me.pnlBuscarPcAutomatico.Visible = False
    End Sub

    Private Sub txtNombreEquipoRemoto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombreEquipoRemoto.TextChanged
        ' txtIP mirrors the typed host; validation, database loading, the login test and saving
        ' all read txtIP.
        Me.txtIP.Text = Me.txtNombreEquipoRemoto.Text
    End Sub

    Private Sub cboLocal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLocal.SelectedIndexChanged
        ' An index of -1 comes after the combo is cleared and is ignored, so txtIP is not blanked
        ' by it.
        If Me.cboLocal.SelectedIndex = -1 Then Exit Sub
        Me.txtIP.Text = Me.cboLocal.Text
    End Sub

#End Region

#End Region

End Class
