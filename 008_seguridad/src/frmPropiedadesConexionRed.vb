' Lets the user build, test and store a list of database connections, each a server, a database
' and a description, for the engine named in g_strTipoServidor (SQL Server, PostgreSQL or
' Firebird). Load sets one of three engine flags, lays out the controls and fills dgvConexiones
' from the servidor_db table of an embedded Firebird file opened on cnFb. A server comes from one
' of three tabs: a scanned tree of workgroups, computers and addresses, a typed name, or this
' computer's own addresses. Choosing a server fills txtIP and lists its databases.
' btnAsignarConexion adds rows, btnProbarConexion checks a login against seg_usuario, and
' btnGuardar rewrites servidor_db in one transaction on the still-open cnFb.
Imports FirebirdSql.Data.FirebirdClient
Imports System.IO
Imports systemWindows = System.Windows.Forms.SystemInformation
Imports System.DirectoryServices
Imports SySObjects.SySTextBox
Imports SySObjects

Public Class frmPropiedadesConexionRed
    ''' <summary>
    ''' m_strRutaFb holds the folder of the Firebird client library that RutaFirebird picks and
    ''' InformacionBaseDatosLocalFireBird puts into the connection string; m_strConexion holds the
    ''' per-engine connection string built in f_blnConexionExitosa.
    ''' </summary>
    Dim m_strServidor, m_strWindows, m_strRutaFb, m_strConexion As String 'INI
    ''' <summary>
    ''' Friend, so code outside the form can assign it before the form is shown; Load only copies
    ''' it, lowercased, into stbBaseDatos.
    ''' </summary>
    Friend strBaseDatosPredeterminada As String = ""
    ''' <summary>
    ''' Cancel request for the network scan: btnCancelarCargarEquiposRed sets it, EquiposRed reads
    ''' it after every computer and every workgroup, and both EquiposRed's Finally and
    ''' btnCargarEquiposRed_Click put it back to False so a new scan starts uncancelled.
    ''' </summary>
    Dim m_blnCancelar As Boolean = False

    ''' <summary>
    ''' Engine flags, set in Load. Later code branches on them as if only one were set. If
    ''' g_strTipoServidor names no known engine, all three stay False, CargarBaseDatos queries
    ''' nothing and BuscarAbrirBD falls through to the Firebird file dialog.
    ''' </summary>
    Friend m_blnPostgresSQL As Boolean = False
    Friend m_blnSQLServer As Boolean = False
    Friend m_blnFireBirdSQL As Boolean = False

    Private Sub frmPropiedadesConexionRed_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose() 'Libera recursos del formulario
    End Sub

    Private Sub frmPropiedadesConexionRed_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' ToUpper makes this match ignore case. Only one case can match, so at most one flag is
        ' set.
        Select Case g_strTipoServidor.ToUpper()
            Case "SQL SERVER"
                m_blnSQLServer = True
                stbModo.Text = "SQL Server"
            Case "POSTGRESQL"
                m_blnPostgresSQL = True
                stbModo.Text = "Postgres SQL"
            Case "FIREBIRDSQL"
                m_blnFireBirdSQL = True
                stbModo.Text = "Firebird SQL"
        End Select

        ' Must run after the flags are set, since it reads them. In Firebird mode it moves
        ' txtPathBdFirebird over cboBaseDatos and hides the combo, and outside SQL Server it
        ' disables the instance controls.
        DesactivarActivarObjetos()

        stbBaseDatos.Text = strBaseDatosPredeterminada.ToLower

        ' CargaInicial calls ConfigINI before reading servidor_db, because the embedded connection
        ' string takes its client library path from m_strRutaFb.
        CargaInicial() 'Siempre al final

    End Sub

    ''' <summary>
    ''' Strips the instance suffix from the tree. EncontrarInstanciaSQL returns the first suffix
    ''' found on a computer node, such as "\SQLEXPRESS" from "PC1\SQLEXPRESS", and the
    ''' three-argument RecorrerTreeView replaces it with "" in every node below the workgroups,
    ''' ignoring case. Only that one suffix text is removed, so nodes carrying a different suffix
    ''' keep theirs.
    ''' </summary>
    Private Sub QuitarInstanciaSQl()
        Dim strInstancia As String = EncontrarInstanciaSQL(tvwEquipos)

        ' An empty result means no computer node has a backslash, so the tree is left as it is.
        If strInstancia.Length <> 0 Then RecorrerTreeView(tvwEquipos, strInstancia, "")

    End Sub

    ''' <summary>
    ''' Start 1 and count -1 make Replace keep the whole string and replace every match; for example
    ''' "pc1\sqlexpress" with "\SQLEXPRESS" and "" gives "pc1".
    ''' </summary>
    Private Function ReemplazarTexto(ByVal CadenaPrincipal As String, ByVal CadenaBuscar As String, ByVal CadenaReemplazar As String) As String
        Return Replace(CadenaPrincipal, CadenaBuscar, CadenaReemplazar, 1, -1, CompareMethod.Text)
        'Esta funcion reemplaza son distingo entre minusculas y mayusculas
        'Puede modificar esto si desea diferenciar (CompareMethod.Binary)
    End Function

    ''' <summary>
    ''' Looks only at level-1 nodes, the computers under each workgroup; IP nodes at level 2 are not
    ''' searched. Returns the text from the first backslash to the end, backslash included, for the
    ''' first computer node that has one, or "" for an empty tree or when none has one.
    ''' </summary>
    Private Function EncontrarInstanciaSQL(ByRef Arbol As TreeView) As String
        Dim NodoPadre As TreeNode
        Dim NodoHijo As TreeNode
        Dim intIndexOf As Integer = -1
        Dim strInstanciaSQL As String = ""

        With Arbol
            If .Nodes.Count <> 0 Then
                For Each NodoPadre In .Nodes
                    For Each NodoHijo In NodoPadre.Nodes
                        intIndexOf = NodoHijo.Text.IndexOf("\")

                        If intIndexOf <> -1 Then
                            ' Example: "SRV\SQLEXPRESS" has length 14 and the backslash at index
                            ' 3, so Substring(3, 11) returns "\SQLEXPRESS".
                            strInstanciaSQL = NodoHijo.Text.Substring(intIndexOf, NodoHijo.Text.Length - intIndexOf)
                            Return strInstanciaSQL
                        End If

                    Next
                Next
            End If
        End With

        Return strInstanciaSQL
    End Function

    ''' <summary>
    ''' Appends TextoInsertar to every descendant of oNodo, depth first, but not to oNodo itself, so
    ''' computers and their address nodes change while the workgroup does not. The text is appended
    ''' without any check: running it twice turns "PC1" into "PC1\SQLEXPRESS\SQLEXPRESS". The
    ''' checkbox handler calls QuitarInstanciaSQl just before it, so there the old suffix is removed
    ''' before the new one is added.
    ''' </summary>
    Private Sub RecorrerHijos(ByVal oNodo As TreeNode, ByVal TextoInsertar As String)
        'Si el nodo tiene hijos...
        Dim strTextoNodo As String
        If oNodo.Nodes.Count <> 0 Then
            Dim Nodo As TreeNode
            For Each Nodo In oNodo.Nodes
                strTextoNodo = Nodo.Text
                Nodo.Text = strTextoNodo & TextoInsertar
                RecorrerHijos(Nodo, TextoInsertar)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same depth-first walk as the appending overload, but each descendant's text goes through
    ''' ReemplazarTexto, so TextoBuscar is replaced wherever it occurs in the text, ignoring case.
    ''' </summary>
    Private Sub RecorrerHijos(ByVal oNodo As TreeNode, ByVal TextoBuscar As String, ByVal TextoReemplazar As String)
        'Si el nodo tiene hijos...
        Dim strTextoNodo As String

        If oNodo.Nodes.Count <> 0 Then
            Dim Nodo As TreeNode
            For Each Nodo In oNodo.Nodes
                'Recupera el texto del nodo
                strTextoNodo = Nodo.Text
                'Asigna el nuevo valor
                Nodo.Text = ReemplazarTexto(strTextoNodo, TextoBuscar, TextoReemplazar)
                RecorrerHijos(Nodo, TextoBuscar, TextoReemplazar)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Walks only from the root nodes, the workgroups, into their subtrees; the roots keep their
    ''' text, and an empty tree is left untouched.
    ''' </summary>
    Private Sub RecorrerTreeView(ByRef Arbol As TreeView, ByVal TextoInsertar As String)
        'Si el primer nodo tiene hijos...
        With Arbol
            If .Nodes.Count <> 0 Then
                Dim Nodo As TreeNode
                For Each Nodo In .Nodes
                    RecorrerHijos(Nodo, TextoInsertar)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Replacing counterpart of the overload above; QuitarInstanciaSQl calls it with "" as the
    ''' replacement to delete a suffix.
    ''' </summary>
    Private Sub RecorrerTreeView(ByRef Arbol As TreeView, ByVal TextoBuscar As String, ByVal TextoReemplazar As String)
        'Si el primer nodo tiene hijos...
        With Arbol
            If .Nodes.Count <> 0 Then
                Dim Nodo As TreeNode
                For Each Nodo In .Nodes
                    RecorrerHijos(Nodo, TextoBuscar, TextoReemplazar)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows whether the configured server g_strNombreServidor is this computer, comparing names
    ''' while ignoring case: "Local (pc1)" when they match, otherwise e.g. "pc1 &gt;&gt;srv01".
    ''' ConfigINI must run before the local Firebird read, which builds its client library path from
    ''' m_strRutaFb.
    ''' </summary>
    Private Sub CargaInicial()
        If systemWindows.ComputerName.ToLower = g_strNombreServidor.ToLower Then
            stbConexionActual.Text = "Local (" & systemWindows.ComputerName.ToLower & ")"
        Else

            stbConexionActual.Text = systemWindows.ComputerName.ToLower & " >>" & g_strNombreServidor.ToLower

        End If

        ConfigINI()
        InformacionBaseDatosLocalFireBird()
    End Sub

    ''' <summary>
    ''' Picks the Firebird client folder for the OS architecture reported by f_strArquitecturaOS.
    ''' Normally it is the sibling firebird folder of the install directory. When the first
    ''' command-line argument is "depurando", the path is built from the drive instead: "C:\app\bin"
    ''' gives "C:" and then "C:\programas\firebird\Firebird_x64". For any other architecture value,
    ''' m_strRutaFb is left unset and lblWindows unchanged.
    ''' </summary>
    Private Sub RutaFirebird()
        Dim strArg As String = ""
        Dim strRutaFb As String = My.Application.Info.DirectoryPath

        ' Only the first argument is read; with no arguments strArg stays "" and the normal path
        ' is used.
        If My.Application.CommandLineArgs.Count <> 0 Then
            strArg = My.Application.CommandLineArgs.Item(0)
        End If

        If f_strArquitecturaOS() = "x86" Then
            If strArg <> "depurando" Then
                m_strRutaFb = strRutaFb & "\..\firebird\Firebird_x86"
            Else
                m_strRutaFb = strRutaFb.Substring(0, strRutaFb.IndexOf("\")) & "\programas\firebird\Firebird_x86"
            End If

            lblWindows.Text = "Sistema operativo de 32 bits (x86)"

        ElseIf f_strArquitecturaOS() = "x64" Then
            If strArg <> "depurando" Then
                m_strRutaFb = strRutaFb & "\..\firebird\Firebird_x64"
            Else
                m_strRutaFb = strRutaFb.Substring(0, strRutaFb.IndexOf("\")) & "\programas\firebird\Firebird_x64"
            End If

            lblWindows.Text = "Sistema operativo de 64 bits (x64)"
        End If

    End Sub

    Private Sub ConfigINI()

        RutaFirebird()

    End Sub

    ''' <summary>
    ''' Reads the saved connections into dgvConexiones. It points cnFb and the global g_strFb at
    ''' gerencie.gdb in the sibling firebird folder, using the embedded client library in
    ''' m_strRutaFb, then opens cnFb and queries servidor_db through Fb.f_dtDataTable with the same
    ''' string. Server and database are stored lowercased, with "" where f_strNulo returns "". On an
    ''' error the message box is shown, and rows already added stay in the grid.
    ''' </summary>
    Private Sub InformacionBaseDatosLocalFireBird()
        Dim dtTemp As DataTable
        Dim intFila As Integer = 0
        Try

            txtDescripcion.Text = ""
            txtDescripcion.Tag = ""

            ' Closed first, because an open ADO.NET connection does not accept a new
            ' ConnectionString.
            If cnFb.State = ConnectionState.Open Then cnFb.Close()
            g_strFb = "pooling=False;initial catalog=" & My.Application.Info.DirectoryPath & "\..\firebird\gerencie.gdb;character set=UNICODE_FSS;connection lifetime=30;server type=Embedded;user id=SYSDBA;password=MASTERKEY;client library=" & m_strRutaFb & "\fbembed.dll"
            cnFb.ConnectionString = g_strFb

            ' cnFb stays open after this method returns; btnGuardar begins its transaction on it.
            cnFb.Open()
            dtTemp = Fb.f_dtDataTable("SELECT * FROM servidor_db ", g_strFb)

            ' With no saved rows the grid stays empty; this Exit Sub also leaves cnFb open.
            If dtTemp.Rows.Count = 0 Then Exit Sub

            For intFila = 0 To dtTemp.Rows.Count - 1
                dgvConexiones.Rows.Add()
                ' RowCount - 1 addresses the row just added only while the grid shows no new-row
                ' placeholder at the end.
                With dgvConexiones.Rows(dgvConexiones.RowCount - 1)
                    .Cells("ide_servidor").Value = f_strNulo(dtTemp.Rows(intFila)("ide_servidor"))
                    If f_strNulo(dtTemp.Rows(intFila)("servidor")) <> "" Then
                        .Cells("servidor").Value = dtTemp.Rows(intFila)("servidor").ToString.ToLower
                    Else
                        .Cells("servidor").Value = ""
                    End If

                    If f_strNulo(dtTemp.Rows(intFila)("base_datos")) <> "" Then
                        .Cells("base_datos").Value = dtTemp.Rows(intFila)("base_datos").ToString.ToLower
                    Else
                        .Cells("base_datos").Value = ""
                    End If


                    .Cells("descripcion").Value = f_strNulo(dtTemp.Rows(intFila)("descripcion"))

                End With
            Next intFila

        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & _
                            "Origen: " & ex.Source & " " & vbCrLf & _
                            "Descripción: " & vbCrLf & _
                            ex.Message, _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a Firebird file and returns its full path, or "" when the dialog is
    ''' cancelled or the extension is not .gdb, .fdb or .ib. A strDirAnterior of "-" is treated like
    ''' "". When given, it only preselects the file name, since both branches start in "c:\". The
    ''' extension is checked again after the dialog because the dialog accepts a typed name whatever
    ''' the filter.
    ''' </summary>
    Private Function f_strAbrirBaseDatoFireBird(Optional ByVal strDirAnterior As String = "", Optional ByVal strPathAdicional As String = "") As String
        Dim frmCargar As New OpenFileDialog
        Dim aux As String = ""

        If strDirAnterior = "-" Then
            strDirAnterior = ""
        End If

        With frmCargar
            If strDirAnterior.Length <> 0 Then
                .FileName = strDirAnterior
                .InitialDirectory = "c:\"
            Else
                .FileName = ""
                .InitialDirectory = "c:\"
            End If
            .Title = "Buscar Archivos de Base de Datos Firebird"
            .Filter = "Todos los archivos de base de datos firebird|*.gdb;*.fdb;*.ib|" & _
                      "Archivo base de datos (gdb)|*.gdb|" & _
                      "Archivo base de datos (fdb)|*.fdb|" & _
                      "Archivo base de datos (ib)|*.ib"
            .DefaultExt = "gdb"
            .FilterIndex = 1
            .RestoreDirectory = False

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Try

                    ' The comparison uses the lowercased extension, so "D:\datos\EMPRESA.FDB"
                    ' gives ".fdb" and passes.
                    If Path.GetExtension(.FileName).ToLower <> ".gdb" And _
                        Path.GetExtension(.FileName).ToLower <> ".fdb" And _
                        Path.GetExtension(.FileName).ToLower <> ".ib" Then

                        MessageBox.Show("La extención del archivo es inválida, debe ser una base de datos firebird.", _
                                        "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return aux
                    End If

                    aux = .FileName

                Catch ex As Exception
                    aux = ""
                    MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & _
                                    "Origen: " & ex.Source & " " & vbCrLf & _
                                    "Descripción: " & vbCrLf & _
                                    ex.Message, _
                                    "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
        End With

        Return aux

    End Function

    ''' <summary>
    ''' Scans the Windows network through the WinNT: directory provider. Each top-level child is a
    ''' workgroup or domain node, and each of its children is a computer. Every computer gets child
    ''' nodes for the addresses from ObetenerIPColeccion; an address is pinged when EsIp accepts it.
    ''' Nodes are added to tvwEquipos directly while xTvw is only cleared and toggled, so callers
    ''' must pass tvwEquipos. The result, set in Finally, is the number of computers added, also
    ''' after an error or a cancel.
    ''' </summary>
    Private Function EquiposRed(ByVal xTvw As TreeView, ByVal Mensaje As Object, Optional ByVal IncluirInstanciaSQLExress As Boolean = False, Optional ByVal NombreInstanciaSQLExpress As String = "", Optional ByVal ExpandirTodo As Boolean = False) As Integer

        Dim strNombreServidor As String = ""
        Dim strIP As String = ""
        Dim intRecordsPc As Integer = 0
        Dim objColeccion As Collection
        Dim pcEspera As Boolean = False

        Dim intIP As Integer = 0
        Try

            Cursor.Current = Cursors.WaitCursor
            xTvw.Nodes.Clear() ' Vaciar los nodos o elementos del treeview
            xTvw.Enabled = False
            ' Mensaje is late-bound, so any object with a Text property works; the caller passes
            ' stbMensaje.
            Mensaje.text = "Iniciando Búsqueda de Equipos en Red..."
            ' Obtener de DirectorysEntry el nombre   de los equipos conectados y la ip de cada uno de ellos
            System.Windows.Forms.Application.DoEvents()
            Cursor.Current = Cursors.WaitCursor
            Me.tvwEquipos.Nodes.Clear()   ' Vaciar los nodos o elementos del treeview
            Dim oEntry As New System.DirectoryServices.DirectoryEntry("WinNT:")
            Dim oGroup As System.DirectoryServices.DirectoryEntry
            Dim oSubgroup As System.DirectoryServices.DirectoryEntry
            Dim oChild As System.DirectoryServices.DirectoryEntries = Nothing

            ' en cada iteracion del bucle, cada nodo de oEntry contiene los trabajos y dominios disponibles
            oChild = oEntry.Children
            ' The DoEvents calls throughout let the form repaint and let a click on
            ' btnCancelarCargarEquiposRed set m_blnCancelar while the scan runs.
            System.Windows.Forms.Application.DoEvents()
            For Each oGroup In oChild

                Mensaje.text = "Cargando Equipos del grupo de trabajo " & oGroup.Name.ToUpper & ", un momento por favor..."
                System.Windows.Forms.Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor

                ' Cargar el nombre de cada equipo con identificador´= “gt”

                Dim nodeGroup As New TreeNode(oGroup.Name.ToUpper)
                ' Image keys drive EstadoPc: "gt" is a workgroup, "pc" and "pcs" a computer online
                ' or waiting, "ip" and "ips" an address online or waiting. AfterSelect adds a
                ' trailing "c" for the selected image.
                nodeGroup.ImageKey = "gt"
                ' "gt" es el código de identificación de la imágen
                Me.tvwEquipos.Nodes.AddRange(New System.Windows.Forms.TreeNode() {nodeGroup})

                ' Obtener los equipos conectados a la red
                ' Cargar con identificador = "pc"

                For Each oSubgroup In oGroup.Children
                    Cursor.Current = Cursors.WaitCursor
                    System.Windows.Forms.Application.DoEvents()
                    ' The WinNT provider lists a "schema" child beside the computers; it gets no
                    ' node and is not counted.
                    If oSubgroup.Name.ToLower <> "schema" Then
                        ' Cargar la Ip de cada equipo con "i"
                        objColeccion = ObetenerIPColeccion(oSubgroup.Name)

                        ' intRecordsPc counts computers, not addresses; it becomes the function's
                        ' result and the Equipos figure shown by BuscarPcs.
                        intRecordsPc += 1
                        If IncluirInstanciaSQLExress Then
                            ' With the instance option the suffix goes on the computer node's
                            ' text: "PC1" with "\SQLEXPRESS" gives "PC1\SQLEXPRESS", which
                            ' AfterSelect later copies into txtIP as the server name.
                            strNombreServidor = oSubgroup.Name & NombreInstanciaSQLExpress
                        Else
                            strNombreServidor = oSubgroup.Name
                        End If

                        Mensaje.text = "Cargando IPs de " & oSubgroup.Name.ToUpper & ", un momento por favor..."

                        System.Windows.Forms.Application.DoEvents()

                        Dim NodeIP As New TreeNode(strNombreServidor)

                        nodeGroup.Nodes.AddRange(New System.Windows.Forms.TreeNode() {NodeIP})
                        ' Names containing "servidor" or "server" are shown dark red, but a
                        ' computer later marked waiting is recoloured dark blue.
                        If oSubgroup.Name.ToLower.Contains("servidor") Or oSubgroup.Name.ToLower.Contains("server") Then NodeIP.ForeColor = Color.DarkRed
                        If objColeccion IsNot Nothing Then
                            intIP = 0
                            ' A VB Collection is 1-based, so intIP is raised before use and
                            ' objColeccion(intIP) reads the same item as objItemColeccion. Entries
                            ' that EsIp rejects are marked waiting without a ping.
                            For Each objItemColeccion As String In objColeccion
                                Application.DoEvents()
                                intIP += 1
                                If Not EsIp(objColeccion(intIP).ToString) Then
                                    NodeIP.ImageKey = "pcs"
                                    pcEspera = True
                                Else
                                    If Not My.Computer.Network.Ping(objColeccion(intIP).ToString) Then
                                        NodeIP.ImageKey = "pcs"
                                        pcEspera = True
                                    Else
                                        NodeIP.ImageKey = "pc"
                                        pcEspera = False
                                    End If
                                End If

                                If IncluirInstanciaSQLExress Then
                                    strIP = objColeccion(intIP).ToString & NombreInstanciaSQLExpress
                                Else
                                    strIP = objColeccion(intIP).ToString
                                End If

                                ' The computer's icon reflects only the last address checked,
                                ' while Tag "pausa" and the blue colour stay once any address sets
                                ' them. With two addresses where only the second fails, the node
                                ' shows "pcs"; where only the first fails, it shows "pc" but keeps
                                ' Tag "pausa".
                                If pcEspera Then
                                    ' Add(key, text, imageKey): the key is the computer name, and
                                    ' the text is the address plus any suffix. AfterSelect reads
                                    ' Tag "pausa" on the computer to choose the waiting selected
                                    ' icons.
                                    NodeIP.Nodes.Add(oSubgroup.Name, strIP, "ips")
                                    NodeIP.Tag = "pausa"
                                    NodeIP.ForeColor = Color.DarkBlue
                                Else
                                    NodeIP.Nodes.Add(oSubgroup.Name, strIP, "ip")
                                End If

                            Next
                        Else
                            ' Without any address, the computer still gets one child, its own name
                            ' plus any suffix, marked waiting.
                            If IncluirInstanciaSQLExress Then
                                strIP = oSubgroup.Name & NombreInstanciaSQLExpress
                            Else
                                strIP = oSubgroup.Name
                            End If


                            NodeIP.Nodes.Add(oSubgroup.Name, strIP, "ips")
                            NodeIP.Tag = "pausa"
                            NodeIP.ForeColor = Color.DarkBlue
                            NodeIP.ImageKey = "pcs"
                        End If
                    End If
                    System.Windows.Forms.Application.DoEvents()
                    ' Cancel is checked after each computer and again after each workgroup, so a
                    ' request ends both loops at the next check.
                    If m_blnCancelar Then Exit For

                Next

                System.Windows.Forms.Application.DoEvents()
                If m_blnCancelar Then Exit For

            Next

            If ExpandirTodo Then tvwEquipos.ExpandAll()

            Mensaje.text = "Carga Finalizada"


        Catch ex As Exception
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xTvw.Enabled = True
            ' This 0 does not reach the caller: the Finally below overwrites the result with
            ' intRecordsPc.
            EquiposRed = 0
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & _
                            "Origen: " & ex.Source & " " & vbCrLf & _
                            "Descripción: " & vbCrLf & _
                            ex.Message, _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xTvw.Enabled = True
            EquiposRed = intRecordsPc
            ' Cleared here so the next scan is not cancelled by a leftover request.
            m_blnCancelar = False
        End Try

    End Function

    ''' <summary>
    ''' Lists the user databases of a PostgreSQL server into xCbo. It connects to the postgres
    ''' database with the given login, stores that string in the global g_strConexion, and reads
    ''' pg_database without template0, template1 and postgres, compared in lowercase. The result is
    ''' set in Finally, which runs even after Exit Function, so it is always xCbo.Items.Count: 0
    ''' when nothing was found or the query failed.
    ''' </summary>
    Private Function CargarBaseDatosPostgres(ByVal xCbo As ComboBox, ByVal strServidor As String, ByVal strLogin As String, ByVal strContraseña As String, ByVal Mensaje As Object) As Integer

        Dim strCriterio As String = ""
        Dim strFiltro As String = ""
        Dim dtTemp As DataTable
        Dim intFila As Integer

        Try
            Cursor.Current = Cursors.WaitCursor
            xCbo.Items.Clear()
            xCbo.Text = ""
            CargarBaseDatosPostgres = 0

            Mensaje.text = "Iniciando Búsqueda de Base de Datos Postgres..."
            System.Windows.Forms.Application.DoEvents()

            If cn.State = ConnectionState.Open Then cn.Close()

            strFiltro = "SELECT datname FROM pg_catalog.pg_database " & _
                        "WHERE lower(datname)<> 'template1' AND lower(datname)<> 'template0' " & _
                        "AND lower(datname)<> 'postgres' " & strCriterio

            xCbo.Enabled = False

            g_strConexion = "Host=" & strServidor & ";User Id=" & strLogin & ";Password=" & strContraseña & ";Database=postgres;"

            dtTemp = SqlS.f_dtDataTable(strFiltro, g_strConexion)

            System.Windows.Forms.Application.DoEvents()

            ' Finally still runs after this Exit Function, so Mensaje is cleared again and 0 is
            ' returned.
            If dtTemp.Rows.Count = 0 Then
                Mensaje.TEXT = "No se encontraron Base de Datos."
                DesactivarActivarObjetos()
                If xCbo.Enabled = False Then xCbo.Enabled = True
                Cursor.Current = Cursors.Arrow
                Exit Function
            End If
            With dtTemp
                For intFila = 0 To .Rows.Count - 1
                    xCbo.Items.Add(.Rows(intFila)("datname"))
                Next
            End With

        Catch ex As Exception
            DesactivarActivarObjetos()
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xCbo.Enabled = True
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & _
                            "Origen: " & ex.Source & " " & vbCrLf & _
                            "Descripción: " & vbCrLf & _
                            ex.Message, _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xCbo.Enabled = True
            CargarBaseDatosPostgres = xCbo.Items.Count
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' SQL Server counterpart of CargarBaseDatosPostgres. It connects to master with SQL Server
    ''' authentication from the given login, stores the string in g_strConexion, and lists
    ''' sysdatabases except master, tempdb, model, msdb and pubs. The same kind of Finally sets the
    ''' result to xCbo.Items.Count and re-enables the combo on every path.
    ''' </summary>
    Private Function CargarBaseDatosSQL(ByVal xCbo As ComboBox, ByVal strServidor As String, ByVal strLogin As String, ByVal strContraseña As String, ByVal Mensaje As Object) As Integer

        Dim strCriterio As String = ""
        Dim strFiltro As String = ""
        Dim dtTemp As DataTable
        Dim intFila As Integer

        Try
            Cursor.Current = Cursors.WaitCursor
            If cn.State = ConnectionState.Open Then cn.Close()

            Mensaje.text = "Iniciando Búsqueda de Base de Datos SQL Server..."
            System.Windows.Forms.Application.DoEvents()

            xCbo.Enabled = False

            xCbo.Items.Clear()

            xCbo.Text = ""

            strFiltro = "SELECT name FROM sysdatabases WHERE NAME<>'master' AND NAME<>'tempdb'" & _
            " AND NAME<>'model' AND NAME<>'msdb' AND NAME<>'pubs' " & strCriterio

            g_strConexion = "Data Source=" & strServidor & _
                                ";Initial Catalog=master" & _
                                ";Persist Security Info=False" & _
                                ";Integrated Security=false" & _
                                ";User ID=" & strLogin & _
                                ";Password=" & strContraseña & ";"

            dtTemp = SqlS.f_dtDataTable(strFiltro, g_strConexion)

            System.Windows.Forms.Application.DoEvents()

            If dtTemp.Rows.Count = 0 Then
                Mensaje.TEXT = "No se encontraron Base de Datos."
                DesactivarActivarObjetos()
                If xCbo.Enabled = False Then xCbo.Enabled = True
                Cursor.Current = Cursors.Arrow
                Exit Function
            End If
            With dtTemp
                For intFila = 0 To .Rows.Count - 1
                    xCbo.Items.Add(.Rows(intFila)("name"))
                Next
            End With

        Catch ex As Exception
            DesactivarActivarObjetos()
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xCbo.Enabled = True
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & _
                            "Origen: " & ex.Source & " " & vbCrLf & _
                            "Descripción: " & vbCrLf & _
                            ex.Message, _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xCbo.Enabled = True
            CargarBaseDatosSQL = xCbo.Items.Count
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Tests a login against the chosen server. It builds m_strConexion for the engine, then looks
    ''' in seg_usuario for a row whose lowercased nom_usuario and con_usuario match the entered user
    ''' name and password. It returns True only when at least one row matches. Every early exit
    ''' returns False, the Boolean default, and a caught error also returns False after its message.
    ''' </summary>
    Private Function f_blnConexionExitosa() As Boolean
        Dim dtTemp As DataTable
        Dim strServidor As String = ""
        Dim strPwd As String = ""

        Try

            If txtIP.TextLength = 0 And txtNombreEquipoRemoto.TextLength = 0 Then Exit Function

            ' txtIP wins when both boxes are filled, so a server picked in the tree or resolved on
            ' a tab takes precedence over the typed remote name.
            If txtIP.TextLength = 0 And txtNombreEquipoRemoto.TextLength <> 0 Then
                strServidor = txtNombreEquipoRemoto.Text
            ElseIf txtIP.TextLength <> 0 And txtNombreEquipoRemoto.TextLength = 0 Then
                strServidor = txtIP.Text
            ElseIf txtIP.TextLength <> 0 And txtNombreEquipoRemoto.TextLength <> 0 Then
                strServidor = txtIP.Text
            Else
                strServidor = ""
            End If

            If strServidor = "" Then Exit Function

            ' Matched here with case significant, unlike Load. For a value no case matches,
            ' m_strConexion keeps whatever an earlier call left.
            Select Case g_strTipoServidor
                Case "FIREBIRDSQL"
                    ' Firebird uses the file path or alias in txtPathBdFirebird; the other engines
                    ' use cboBaseDatos with the session login in g_strInicioSesion and g_strPwd.
                    m_strConexion = "Server=" & strServidor & _
                                    ";User=SYSDBA;Password=masterkey" & _
                                    ";Database=" & txtPathBdFirebird.Text & _
                                    ";CHARACTER SET=UTF8"
                Case "POSTGRESQL"
                    m_strConexion = "Host=" & strServidor & ";User Id=" & g_strInicioSesion & ";Password=" & g_strPwd & ";Database=" & cboBaseDatos.Text & ";"
                Case "SQL SERVER"
                    m_strConexion = "Data Source=" & strServidor & _
                                ";Initial Catalog=" & cboBaseDatos.Text & _
                                ";Persist Security Info=False" & _
                                ";Integrated Security=false" & _
                                ";User ID=" & g_strInicioSesion & _
                                ";Password=" & g_strPwd & ";"
            End Select

            f_blnConexionExitosa = False

            ' With the checkbox set, the stored password is compared with the MD5 helper's output
            ' for the typed text; otherwise it is compared with the typed text itself.
            If chkContraseñaEncriptada.Checked Then
                strPwd = MD5(txtContraseña.Text)
            Else
                strPwd = txtContraseña.Text
            End If

            ' Single quotes are doubled so that a quote in the input stays inside the SQL literal:
            ' "o'neil" becomes 'o''neil'. The user name is lowercased to line up with
            ' lower(nom_usuario).
            dtTemp = SqlS.f_dtDataTable("SELECT * FROM seg_usuario " & _
                                            "WHERE lower(nom_usuario) ='" & _
                                            Replace(txtNombreUsuario.Text.ToLower, "'", "''") & _
                                            "' AND con_usuario ='" & _
                                            Replace(strPwd, "'", "''") & "'" _
                                            , m_strConexion)

            System.Windows.Forms.Application.DoEvents()
            If dtTemp.Rows.Count = 0 Then
                Exit Function
            Else
                f_blnConexionExitosa = True
            End If

            dtCerrar(dtTemp)

        Catch ex As Exception
            f_blnConexionExitosa = False
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & _
                            "Origen: " & ex.Source & " " & vbCrLf & _
                            "Descripción: " & vbCrLf & _
                            ex.Message, _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Enables (True, the default) or disables the controls the user could use during a long
    ''' operation, including the close box; DoEvents first lets pending paint and input messages
    ''' run. cboBaseDatos and txtPathBdFirebird follow the flag only while visible.
    ''' txtPathBdFirebird is checked last because the Firebird branch may make it visible in this
    ''' same call. The instance checkbox follows the flag only for SQL Server and stays disabled on
    ''' the manual tab (index 1).
    ''' </summary>
    Private Sub DesactivarActivarObjetos(Optional ByVal blnAtcDes As Boolean = True)
        System.Windows.Forms.Application.DoEvents()

        Me.ControlBox = blnAtcDes
        Me.tvwEquipos.Enabled = blnAtcDes
        Me.chkExpandir.Enabled = blnAtcDes

        If cboBaseDatos.Visible Then
            cboBaseDatos.Enabled = blnAtcDes
        End If

        If m_blnSQLServer Then
            Me.chkInstanciaSQLExpress.Enabled = blnAtcDes
        Else
            Me.chkInstanciaSQLExpress.Enabled = False
            Me.grpInstanciaSQL.Enabled = False
        End If

        If m_blnFireBirdSQL Then
            txtPathBdFirebird.Left = cboBaseDatos.Left
            txtPathBdFirebird.Top = cboBaseDatos.Top
            txtPathBdFirebird.Width = cboBaseDatos.Width
            cboBaseDatos.Visible = False
            txtPathBdFirebird.Visible = True
        End If

        If tbc.SelectedIndex = 1 AndAlso m_blnSQLServer Then Me.chkInstanciaSQLExpress.Enabled = False


        If btnBuscarBdFireBird.Visible Then
            btnBuscarBdFireBird.Enabled = blnAtcDes
        End If

        Me.chkContraseñaEncriptada.Enabled = blnAtcDes
        txtDescripcion.Enabled = blnAtcDes
        ' btnCancelarCargarEquiposRed is not in this list, so it stays usable while BuscarPcs has
        ' everything else disabled.
        Me.btnCargarEquiposRed.Enabled = blnAtcDes
        Me.btnCancelar.Enabled = blnAtcDes
        Me.btnProbarConexion.Enabled = blnAtcDes
        Me.btnGuardar.Enabled = blnAtcDes
        Me.btnAsignarConexion.Enabled = blnAtcDes
        Me.grpUsuario.Enabled = blnAtcDes

        If txtPathBdFirebird.Visible Then
            txtPathBdFirebird.Enabled = blnAtcDes
        End If

    End Sub

    ''' <summary>
    ''' True only when the grid has at least one row and FaltaDescripcionGrilla finds a description
    ''' in every row. Each failure shows its own message; for a missing description,
    ''' FaltaDescripcionGrilla shows it itself, so that branch is empty.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim aux As Boolean = False

        If dgvConexiones.RowCount = 0 Then
            MessageBox.Show("Debe crear por lo menos una conexión.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            btnAsignarConexion.Focus()
        ElseIf FaltaDescripcionGrilla(dgvConexiones) Then

        Else
            aux = True
        End If

        Return aux

    End Function

    ''' <summary>
    ''' Resets the database combo, its label (worded for Firebird or for the other engines) and the
    ''' three status panels before a new scan.
    ''' </summary>
    Private Sub LimpiarCombos()
        cboBaseDatos.Items.Clear()
        cboBaseDatos.Text = ""
        If m_blnFireBirdSQL Then
            lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
        Else
            lblNombresBaseDatos.Text = "Base de Datos: "
        End If

        Me.stbMensaje.Text = ""
        Me.stbIP.Text = ""
        Me.stbEstadoPC.Text = ""
    End Sub

    ''' <summary>
    ''' Lists the databases on HostIp into cboBaseDatos for SQL Server or PostgreSQL, keeping the
    ''' rest of the form disabled while the query runs. On the automatic tab with an empty tree, or
    ''' with an empty HostIp, it only resets the combo and panels. Firebird has no server query:
    ''' intBasesEncontradas stays 0 and the label reads "Base de Datos: [0]".
    ''' </summary>
    Private Sub CargarBaseDatos(ByVal HostIp As String)
        Dim intBasesEncontradas As Integer = 0
        stbMensaje.Text = ""
        stbIP.Text = ""
        stbEstadoPC.Text = ""

        If m_blnFireBirdSQL Then
            lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
        Else
            lblNombresBaseDatos.Text = "Base de Datos: "
        End If

        cboBaseDatos.Items.Clear()
        cboBaseDatos.Text = ""

        If tbc.SelectedIndex = 0 AndAlso tvwEquipos.Nodes.Count = 0 Then
            Exit Sub
        End If

        ' Controls are disabled before the empty-host check, so that path re-enables them straight
        ' away to leave the form usable.
        DesactivarActivarObjetos(False)
        If HostIp = "" Then
            DesactivarActivarObjetos()
            Exit Sub
        End If

        If Me.m_blnSQLServer Then
            intBasesEncontradas = CargarBaseDatosSQL(cboBaseDatos, HostIp, g_strInicioSesion, g_strPwd, stbMensaje)
        ElseIf m_blnPostgresSQL Then
            intBasesEncontradas = CargarBaseDatosPostgres(cboBaseDatos, HostIp, g_strInicioSesion, g_strPwd, stbMensaje)
        End If

        If m_blnFireBirdSQL Then
            lblNombresBaseDatos.Text = String.Format("Base de Datos: [{0}]", intBasesEncontradas)
        End If

        DesactivarActivarObjetos()

    End Sub

    ''' <summary>
    ''' Runs a network scan after the user confirms. btnCancelarCargarEquiposRed is placed over
    ''' btnCargarEquiposRed and shown; btnCargarEquiposRed_Click swaps them back when this returns.
    ''' For SQL Server the suffix is "\SQLEXPRESS" by default, "\" plus the custom name, or "" when
    ''' that is blank, and EquiposRed uses it only if chkInstanciaSQLExpress is checked. Two
    ''' workgroups with five computers end as "Red: Grupos de Trabajo 2, Equipos 5".
    ''' </summary>
    Private Sub BuscarPcs()
        Dim intRecordsPc As Integer = 0
        Dim strPostIntanciaSQL As String = ""
        If MessageBox.Show("Este proceso puede tardar algunos minutos. ¿Desea continuar?", "Buscar Servidores", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If

        btnCancelarCargarEquiposRed.Top = btnCargarEquiposRed.Top
        btnCancelarCargarEquiposRed.Left = btnCargarEquiposRed.Left
        btnCancelarCargarEquiposRed.Visible = True
        btnCargarEquiposRed.Visible = False

        stbIP.Text = ""
        stbEstadoPC.Text = ""
        DesactivarActivarObjetos(False)
        LimpiarCombos()

        Me.lblNombresServidores.Text = "Red: "
        If m_blnFireBirdSQL Then
            lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
        Else
            lblNombresBaseDatos.Text = "Base de Datos: "
        End If

        If m_blnSQLServer Then

            If rbtInstanciaSQLExressPorDefecto.Checked Then
                strPostIntanciaSQL = "\SQLEXPRESS"
            ElseIf txtNombreInstanciaSQLExress.TextLength <> 0 Then
                strPostIntanciaSQL = "\" & txtNombreInstanciaSQLExress.Text
            Else
                strPostIntanciaSQL = ""
            End If

            intRecordsPc = EquiposRed(tvwEquipos, stbMensaje, chkInstanciaSQLExpress.Checked, strPostIntanciaSQL, chkExpandir.Checked)
        Else
            intRecordsPc = EquiposRed(tvwEquipos, stbMensaje, False, "", chkExpandir.Checked)
        End If

        Me.lblNombresServidores.Text = String.Format("Red: Grupos de Trabajo {0}, Equipos {1}", Me.tvwEquipos.Nodes.Count, intRecordsPc)

        DesactivarActivarObjetos()
    End Sub

    ''' <summary>
    ''' SQL Server and PostgreSQL query the server in txtIP for its databases. Any other mode opens
    ''' the Firebird file dialog, whose result replaces txtPathBdFirebird, so a cancelled dialog
    ''' leaves it empty.
    ''' </summary>
    Private Sub BuscarAbrirBD()
        If Me.m_blnSQLServer Or Me.m_blnPostgresSQL Then
            CargarBaseDatos(txtIP.Text)
        Else
            txtPathBdFirebird.Text = f_strAbrirBaseDatoFireBird()
        End If
    End Sub

    Private Sub CargarLocal(ByVal NombreEquipo As String)
        Dim oColeccion As Collection
        Dim strPostIntanciaSQL As String = ""

        cboLocal.Items.Clear()

        If NombreEquipo.Length = 0 Then
            Exit Sub
        End If

        oColeccion = ObetenerIPColeccion(NombreEquipo)

        If oColeccion IsNot Nothing Then
            If Me.chkInstanciaSQLExpress.Checked = True Then
                If rbtInstanciaSQLExressPorDefecto.Checked Then
                    strPostIntanciaSQL = "\SQLEXPRESS"

                ElseIf txtNombreInstanciaSQLExress.TextLength <> 0 Then
                    strPostIntanciaSQL = "\" & txtNombreInstanciaSQLExress.Text
                Else
                    strPostIntanciaSQL = ""
                End If
            Else
                strPostIntanciaSQL = ""
            End If

            ' Collection indexes start at 1, so the loop runs from 1 to Count.
            For intIP As Integer = 1 To oColeccion.Count
                If Me.m_blnSQLServer Then
                    cboLocal.Items.Add(oColeccion(intIP).ToString & strPostIntanciaSQL)
                Else
                    cboLocal.Items.Add(oColeccion(intIP).ToString)
                End If

            Next

            If Me.m_blnSQLServer Then
                cboLocal.Items.Insert(0, NombreEquipo & strPostIntanciaSQL)
            End If

            If cboLocal.Items.Count > 0 Then cboLocal.SelectedIndex = 0


        End If


    End Sub

    ''' <summary>
    ''' Puts the server field back to the remote-name layout and clears the database combo and
    ''' status panels, so every tab change starts from the same state; only the label differs for
    ''' the local tab (index 2).
    ''' </summary>
    Private Sub InciarMetodoConexion()
        txtNombreEquipoRemoto.Visible = True
        cboLocal.Visible = False
        lblNombrePcRemotoLocal.Text = "Nombre/IP Equipo Remoto:"

        cboBaseDatos.Items.Clear()
        cboBaseDatos.Text = ""
        stbEstadoPC.Text = ""
        stbIP.Text = ""
        stbMensaje.Text = ""

        If m_blnFireBirdSQL Then
            lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
        Else
            lblNombresBaseDatos.Text = "Base de Datos: "
        End If

        If tbc.SelectedIndex = 2 Then
            lblNombrePcRemotoLocal.Text = "Nombre/IP Equipo Local:"
        End If
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The flag is cleared before the scan. After BuscarPcs returns, whether the scan finished, was
    ''' cancelled or was declined, the two buttons are swapped back.
    ''' </summary>
    Private Sub btnCargarEquiposRed_Click(sender As Object, e As EventArgs) Handles btnCargarEquiposRed.Click
        m_blnCancelar = False

        BuscarPcs()

        btnCancelarCargarEquiposRed.Visible = False
        btnCargarEquiposRed.Visible = True

    End Sub

    ''' <summary>
    ''' Only requests the stop: EquiposRed sees the flag at its next check, and its Finally clears
    ''' it.
    ''' </summary>
    Private Sub btnCancelarCargarEquiposRed_Click(sender As Object, e As EventArgs) Handles btnCancelarCargarEquiposRed.Click
        m_blnCancelar = True
        btnCancelarCargarEquiposRed.Visible = False
        btnCargarEquiposRed.Visible = True
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the whole servidor_db table with the grid in one Firebird transaction on cnFb: it
    ''' deletes every row, then inserts each grid row with an ide_servidor obtained from
    ''' Fb.f_strMaximoMas1 inside the same transaction. The ide_servidor values shown in the grid
    ''' are not stored. cnFb must already be open, as InformacionBaseDatosLocalFireBird leaves it;
    ''' otherwise BeginTransaction fails and the error is shown.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub

        Dim strCriterio As String = ""
        Dim intFila As Integer = 0
        Dim cm As New SQLComando

        Try

            g_TranFB = cnFb.BeginTransaction

            Fb.f_intSQL("DELETE FROM servidor_db", cnFb, g_TranFB)

            With cm
                .RemoveAll()
                .Tabla = "servidor_db"
                .TipoComando = SQLComando._TipoComando.Insert

                For intFila = 0 To dgvConexiones.RowCount - 1
                    strCriterio = Fb.f_strMaximoMas1("servidor_db", "ide_servidor", cnFb, g_TranFB)

                    .Add("ide_servidor", strCriterio, True)
                    .Add("servidor", Me.dgvConexiones.Rows(intFila).Cells("servidor").Value, True)
                    .Add("base_datos", Me.dgvConexiones.Rows(intFila).Cells("base_datos").Value, True)
                    .Add("descripcion", Me.dgvConexiones.Rows(intFila).Cells("descripcion").Value, True)

                    Fb.f_intSQL(.SQL, cnFb, g_TranFB)
                    .Remove()
                Next
            End With

            ' DialogResult OK reports the save to whoever showed the form; the form closes only
            ' after the commit.
            g_TranFB.Commit()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            If g_TranFB IsNot Nothing AndAlso g_TranFB.Connection IsNot Nothing Then g_TranFB.Rollback()
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & _
                                    "Origen: " & ex.Source & " " & vbCrLf & _
                                    "Descripción: " & vbCrLf & _
                                    ex.Message, _
                                    "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub

    ''' <summary>
    ''' Adds the chosen server and database to the top of the grid after three checks, in this
    ''' order: the database (combo or Firebird path), the server in txtIP, and a description of 1 to
    ''' 100 characters. A pair already in the grid is refused, compared ignoring case: with
    ''' "srv1"/"ventas" listed, "SRV1"/"Ventas" is a duplicate. New rows are stored lowercased with
    ''' an empty ide_servidor, which btnGuardar does not use.
    ''' </summary>
    Private Sub btnAsignarConexion_Click(sender As Object, e As EventArgs) Handles btnAsignarConexion.Click
        'Verificar clave existente
        Dim intFila As Integer = 0
        Dim strServidor As String = ""
        Dim strBdServer As String = ""

        strServidor = txtIP.Text

        If Me.m_blnSQLServer Or Me.m_blnPostgresSQL Then
            strBdServer = cboBaseDatos.Text

        ElseIf Me.m_blnFireBirdSQL Then
            strBdServer = txtPathBdFirebird.Text
        End If

        If strBdServer = "" Then
            MessageBox.Show("Ingrese base de datos.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If Me.m_blnFireBirdSQL Then
                txtPathBdFirebird.Focus()
            Else
                cboBaseDatos.Focus()
            End If
            Exit Sub
        ElseIf strServidor = "" Then
            MessageBox.Show("Seleccione servidor.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            tvwEquipos.Focus()
            Exit Sub

        ElseIf txtDescripcion.TextLength = 0 Then
            MessageBox.Show("Ingrese la descripción.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtDescripcion.Focus()
            Exit Sub
        ElseIf txtDescripcion.TextLength > 100 Then
            MessageBox.Show("La descripción no debe tener más de 100 caracteres.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtDescripcion.Focus()
            Exit Sub
        End If

        For intFila = 0 To Me.dgvConexiones.RowCount - 1
            With Me.dgvConexiones.Rows(intFila)
                If .Cells("servidor").Value.ToString.ToUpper = strServidor.ToUpper And _
                    .Cells("base_datos").Value.ToString.ToUpper = strBdServer.ToUpper Then
                    MessageBox.Show("La conexión ya ha sido asignada.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    dgvConexiones.CurrentCell = .Cells("servidor")
                    txtDescripcion.Focus()
                    Exit Sub
                End If
            End With
        Next

        If dgvConexiones.RowCount = 0 Then
            Me.dgvConexiones.Rows.Add()

            With dgvConexiones.Rows(dgvConexiones.RowCount - 1)
                .Cells("ide_servidor").Value = ""
                .Cells("servidor").Value = strServidor.ToLower
                .Cells("base_datos").Value = strBdServer.ToLower
                .Cells("descripcion").Value = Me.txtDescripcion.Text

            End With
        Else
            ' Insert(0, values) fills cells in column order, so the grid columns must be
            ' ide_servidor, servidor, base_datos, descripcion in that order.
            dgvConexiones.Rows.Insert(0, "", strServidor.ToLower, strBdServer.ToLower, Me.txtDescripcion.Text)

        End If

    End Sub

    Private Sub btnBuscarBdFireBird_Click(sender As Object, e As EventArgs) Handles btnBuscarBdFireBird.Click
        Me.BuscarAbrirBD()
    End Sub

    ''' <summary>
    ''' Runs the login test only once the grid passes f_blnDatosCorrectos and a user name is
    ''' entered, keeping the form disabled during the test. On failure it lists what to check,
    ''' adding the SQL Express line for SQL Server and the path and aliases.conf lines for Firebird.
    ''' </summary>
    Private Sub btnProbarConexion_Click(sender As Object, e As EventArgs) Handles btnProbarConexion.Click
        Dim MensajeMulti As String = ""

        If Me.f_blnDatosCorrectos() = False Then Exit Sub

        If txtNombreUsuario.TextLength = 0 Then
            MessageBox.Show("Debe ingresar el nombre de usuario.", "Error de Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtNombreUsuario.Focus()
            Exit Sub
        End If

        DesactivarActivarObjetos(False)

        If f_blnConexionExitosa() = False Then
            MensajeMulti = "Error al establecer la conexión con la base de datos." & vbCrLf
            MensajeMulti &= "Por favor verifique:" & vbCrLf & vbCrLf
            MensajeMulti &= "* El nombre de usuario sea el correcto." & vbCrLf
            MensajeMulti &= "* La contraseña de usuario sea la correcta." & vbCrLf
            MensajeMulti &= "* La contraseña de usuario este o no encriptada." & vbCrLf
            MensajeMulti &= "* La conexión con el equipo remoto/IP este activa." & vbCrLf

            If Me.m_blnSQLServer Then
                MensajeMulti &= "* El equipo remoto/IP pose o no instancia SQL Express." & vbCrLf
            End If

            If Me.m_blnFireBirdSQL Then
                MensajeMulti &= "* La ubicación o ruta de la base de datos sea la correcta." & vbCrLf
                MensajeMulti &= "* La configuración del archivo « aliases.conf » en el" & vbCrLf
                MensajeMulti &= "  equipo donde se encuentra la base de datos." & vbCrLf
            End If

            MensajeMulti &= "* El nombre de la base de datos sea el correcto." & vbCrLf

            MessageBox.Show(MensajeMulti, "Prueba de Conexión", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            DesactivarActivarObjetos()
            Exit Sub
        End If

        DesactivarActivarObjetos()
        MessageBox.Show("Prueba de conexión satisfactoria.", "Prueba de Conexión", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If Me.btnProbarConexion.Enabled = False Then Me.btnProbarConexion.Enabled = True

    End Sub

    ''' <summary>
    ''' Enables the instance options together with the checkbox and resets them to the default radio
    ''' button. Setting that radio can raise its own CheckedChanged handler, which strips a suffix
    ''' and adds one again. The stripping below removes what that handler added before the suffix is
    ''' applied again. On the local tab, cboLocal is rebuilt with the new suffix.
    ''' </summary>
    Private Sub chkInstanciaSQLExpress_CheckedChanged(sender As Object, e As EventArgs) Handles chkInstanciaSQLExpress.CheckedChanged
        grpInstanciaSQL.Enabled = chkInstanciaSQLExpress.Checked
        rbtInstanciaSQLExressPorDefecto.Checked = True
        rbtInstanciaSQLExressPorDefecto.Enabled = chkInstanciaSQLExpress.Checked
        rbtInstanciaSQLExressPersonalizado.Enabled = chkInstanciaSQLExpress.Checked

        If chkInstanciaSQLExpress.Checked Then
            QuitarInstanciaSQl()
            RecorrerTreeView(tvwEquipos, "\SQLEXPRESS")
        Else
            QuitarInstanciaSQl()
        End If

        If Me.tbc.SelectedIndex = 2 Then
            CargarLocal(System.Windows.Forms.SystemInformation.ComputerName)
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever the default radio button gains or loses its check. The custom name box is
    ''' usable only with the custom option. The current suffix is stripped, cboLocal is rebuilt on
    ''' the local tab, and btnInsertarInstanciaSQL_Click applies the newly chosen suffix, asking for
    ''' a name if the custom box is blank.
    ''' </summary>
    Private Sub rbtInstanciaSQLExressPorDefecto_CheckedChanged(sender As Object, e As EventArgs) Handles rbtInstanciaSQLExressPorDefecto.CheckedChanged

        If rbtInstanciaSQLExressPorDefecto.Checked Then
            txtNombreInstanciaSQLExress.Enabled = False
        Else
            txtNombreInstanciaSQLExress.Enabled = True
        End If

        QuitarInstanciaSQl()

        If Me.tbc.SelectedIndex = 2 Then
            CargarLocal(System.Windows.Forms.SystemInformation.ComputerName)
        End If

        btnInsertarInstanciaSQL_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Turns the selected node's selected-image key into a status text. AfterSelect sets keys
    ''' ending in "c", and the plain keys are matched too. An unknown key leaves the panel blank. It
    ''' needs a selected node and is called only from AfterSelect.
    ''' </summary>
    Private Sub EstadoPc()
        stbEstadoPC.Text = ""

        Select Case tvwEquipos.SelectedNode.SelectedImageKey.ToString.ToUpper
            Case "GT", "GTC"
                stbEstadoPC.Text = "Grupo de Trabajo"
            Case "PC", "PCC"
                stbEstadoPC.Text = "PC en línea"
            Case "PCS", "PCSC"
                stbEstadoPC.Text = "PC en espera (hibernando, suspendido, reiniciando o apagándose)..."
            Case "IP", "IPC"
                stbEstadoPC.Text = "IP en línea"
            Case "IPS", "IPSC"
                stbEstadoPC.Text = "IP en espera (hibernando, suspendido, reiniciando o apagándose)..."
            Case Else

        End Select

    End Sub

    Private Sub tvwEquipos_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvwEquipos.AfterSelect

        Try

            btnProbarConexion.Enabled = True
            txtIP.Text = ""
            cboBaseDatos.Items.Clear()
            cboBaseDatos.Text = ""

            If m_blnFireBirdSQL Then
                lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
            Else
                lblNombresBaseDatos.Text = "Base de Datos: "
            End If

            ' The test button is disabled here and re-enabled per level below, so only computer
            ' and address nodes allow the test.
            btnProbarConexion.Enabled = False
            Select Case e.Node.Level
                Case 0
                    'Nodo de grupo
                    btnProbarConexion.Enabled = False
                    txtIP.Text = ""
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"
                Case 1
                    'Nodo de pc´s
                    btnProbarConexion.Enabled = True
                    txtIP.Text = tvwEquipos.SelectedNode.Text
                    If tvwEquipos.SelectedNode.Tag IsNot Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcc"
                    End If

                    CargarBaseDatos(txtIP.Text)
                    Me.cboBaseDatos.Focus()
                Case 2
                    'Nodo de IP´s
                    btnProbarConexion.Enabled = True
                    txtIP.Text = tvwEquipos.SelectedNode.Text

                    If tvwEquipos.SelectedNode.Parent.Tag IsNot Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipc"
                    End If
                    CargarBaseDatos(txtIP.Text)
                    cboBaseDatos.Focus()
                Case Else
                    btnProbarConexion.Enabled = False
                    txtIP.Text = ""
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"
            End Select

            tvwEquipos.Refresh()
            stbIP.Text = "\\" & e.Node.FullPath
            EstadoPc()
        Catch ex As Exception
            If tvwEquipos.Nodes.Count > 0 Then
                ' Moves the selection to the first computer of the first workgroup, which raises
                ' AfterSelect again for that node.
                tvwEquipos.SelectedNode = tvwEquipos.Nodes(0).Nodes(0)
            End If
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & _
                            "Origen: " & ex.Source & " " & vbCrLf & _
                            "Descripción: " & vbCrLf & _
                            ex.Message, _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub chkExpandir_CheckedChanged(sender As Object, e As EventArgs) Handles chkExpandir.CheckedChanged
        If tvwEquipos.Nodes.Count = 0 Then Exit Sub
        If chkExpandir.Checked Then
            tvwEquipos.ExpandAll()
        Else
            tvwEquipos.CollapseAll()
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form on any tab, and F5 rescans only on the automatic tab. A form-level
    ''' KeyDown receives keys pressed in child controls only when KeyPreview is on.
    ''' </summary>
    Private Sub frmPropiedadesConexionRed_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.F5 ' Actualizar red
                If Me.tbc.SelectedIndex = 0 Then
                    BuscarPcs()
                End If


            Case Else

        End Select
    End Sub

    Private Sub btnReeplazarInstanciaSQL_Click(sender As Object, e As EventArgs) Handles btnReeplazarInstanciaSQL.Click
        QuitarInstanciaSQl()
    End Sub

    ''' <summary>
    ''' Appends "\SQLEXPRESS", or "\" plus the uppercased custom name, to every computer and address
    ''' node. It does not strip first, so each extra click adds another suffix unless
    ''' QuitarInstanciaSQl runs before it. Only the custom path rebuilds cboLocal on the local tab;
    ''' the default path exits early.
    ''' </summary>
    Private Sub btnInsertarInstanciaSQL_Click(sender As Object, e As EventArgs) Handles btnInsertarInstanciaSQL.Click
        If rbtInstanciaSQLExressPorDefecto.Checked Then
            RecorrerTreeView(tvwEquipos, "\SQLEXPRESS")
            Exit Sub
        Else
            If txtNombreInstanciaSQLExress.TextLength = 0 Then
                MessageBox.Show("Ingrese el nombre de la instancia SQL.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.txtNombreInstanciaSQLExress.Focus()
                Exit Sub
            End If
            RecorrerTreeView(tvwEquipos, "\" & txtNombreInstanciaSQLExress.Text.ToUpper)
        End If

        If Me.tbc.SelectedIndex = 2 Then
            CargarLocal(System.Windows.Forms.SystemInformation.ComputerName)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the typed name into txtIP, which Asignar, the login test and BuscarAbrirBD read as
    ''' the server.
    ''' </summary>
    Private Sub txtNombreEquipoRemoto_TextChanged(sender As Object, e As EventArgs) Handles txtNombreEquipoRemoto.TextChanged
        txtIP.Text = txtNombreEquipoRemoto.Text
    End Sub

    ''' <summary>
    ''' Guards against index -1, as after the combo is cleared, so only a real selection overwrites
    ''' txtIP.
    ''' </summary>
    Private Sub cboLocal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLocal.SelectedIndexChanged
        If cboLocal.SelectedIndex <> -1 Then txtIP.Text = cboLocal.Text
    End Sub

    Private Sub dgvConexiones_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgvConexiones.UserDeletingRow

    End Sub

    ''' <summary>
    ''' Tab 0 is the automatic network tree, 1 the manual name and anything else the local machine;
    ''' InciarMetodoConexion first resets the shared controls. On the manual and local tabs a typed
    ''' name is resolved with ObetenerIP into txtIP, replacing the text that TextChanged had
    ''' mirrored.
    ''' </summary>
    Private Sub tbc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbc.SelectedIndexChanged
        InciarMetodoConexion()
        Select Case tbc.SelectedIndex
            Case 0 ' Automatico
                If m_blnSQLServer Then
                    Me.chkInstanciaSQLExpress.Enabled = True
                    cboBaseDatos.Items.Clear()
                    cboBaseDatos.Text = ""

                    If m_blnFireBirdSQL Then
                        lblNombresBaseDatos.Text = "Alias/Ubicación Base Datos: "
                    Else
                        lblNombresBaseDatos.Text = "Base de Datos: "
                    End If
                    ' Inside the SQL Server branch m_blnFireBirdSQL is False, since Load sets only
                    ' one flag, so the Firebird button is hidden here.
                    If m_blnFireBirdSQL Then

                        btnBuscarBdFireBird.Visible = True
                    Else
                        btnBuscarBdFireBird.Visible = False
                    End If
                End If
                btnProbarConexion.Enabled = False
            Case 1 ' Manual
                If m_blnSQLServer Then
                    Me.chkInstanciaSQLExpress.Enabled = False
                    btnBuscarBdFireBird.Visible = True
                Else
                    Me.chkInstanciaSQLExpress.Enabled = False
                    btnBuscarBdFireBird.Visible = True
                End If
                Me.txtNombreEquipoRemoto.Enabled = True
                Me.cboLocal.Visible = False
                Me.txtNombreEquipoRemoto.Visible = True
                btnProbarConexion.Enabled = True

                If txtNombreEquipoRemoto.TextLength <> 0 Then
                    txtIP.Text = ObetenerIP(txtNombreEquipoRemoto.Text)
                End If

            Case Else ' Local
                If m_blnSQLServer Then
                    Me.chkInstanciaSQLExpress.Enabled = True
                    btnBuscarBdFireBird.Visible = True
                Else
                    Me.chkInstanciaSQLExpress.Enabled = False
                    btnBuscarBdFireBird.Visible = True
                End If

                Me.txtNombreEquipoRemoto.Enabled = False

                If m_blnSQLServer Then
                    Me.txtNombreEquipoRemoto.Visible = False
                    Me.cboLocal.Visible = True
                    Me.cboLocal.Left = txtNombreEquipoRemoto.Left
                    Me.cboLocal.Top = txtNombreEquipoRemoto.Top
                    CargarLocal(systemWindows.ComputerName)
                ElseIf m_blnPostgresSQL Or m_blnFireBirdSQL Then
                    ' For PostgreSQL and Firebird the name box is set to "localhost" after
                    ' CargarLocal. TextChanged copies that into txtIP, and the ObetenerIP call
                    ' below then replaces txtIP with the resolved address, overriding the item
                    ' CargarLocal selected.
                    Me.cboLocal.Visible = True
                    Me.cboLocal.Left = txtNombreEquipoRemoto.Left
                    Me.cboLocal.Top = txtNombreEquipoRemoto.Top
                    CargarLocal(systemWindows.ComputerName)
                    Me.txtNombreEquipoRemoto.Text = "localhost"
                End If

                btnProbarConexion.Enabled = True
                If txtNombreEquipoRemoto.TextLength <> 0 Then
                    txtIP.Text = ObetenerIP(txtNombreEquipoRemoto.Text)
                End If

        End Select

        ' Keeps the instance group in step with the checkbox: disabled whenever the checkbox is
        ' disabled, and enabled when the checkbox is enabled and checked.
        If chkInstanciaSQLExpress.Enabled = False And grpInstanciaSQL.Enabled Then
            grpInstanciaSQL.Enabled = False
        End If
        If chkInstanciaSQLExpress.Enabled And chkInstanciaSQLExpress.Checked And grpInstanciaSQL.Enabled = False Then
            grpInstanciaSQL.Enabled = True

        End If

    End Sub

    Private Sub btnSubirFila_Click(sender As Object, e As EventArgs) Handles btnSubirFila.Click
        MoverFila(Me.dgvConexiones, "servidor")
    End Sub

    Private Sub btnBajarFila_Click(sender As Object, e As EventArgs) Handles btnBajarFila.Click
        MoverFila(Me.dgvConexiones, "servidor", False)
    End Sub

    Private Sub dgvConexiones_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvConexiones.RowEnter
    End Sub

    ''' <summary>
    ''' Moves the current row one place up or down, wrapping at the ends, by copying its values,
    ''' removing it and inserting them again. Without a new-row placeholder, a grid of 0 or 1 rows
    ''' is left alone; with a placeholder, a grid holding only the placeholder is left alone.
    ''' Without a placeholder, for rows A, B, C: A up gives B, C, A; C down gives C, A, B; B down
    ''' gives A, C, B. The focus column must be visible, since CurrentCell cannot be a hidden cell.
    ''' </summary>
    Private Sub MoverFila(ByVal xDgv As DataGridView, ByVal NombreColumnaVisibleFoco As String, Optional ByVal SubirBajar As Boolean = True)
        If xDgv.AllowUserToAddRows Then
            If xDgv.RowCount = 1 Then Exit Sub
        Else
            If xDgv.RowCount = 0 Or xDgv.RowCount = 1 Then Exit Sub
        End If

        Dim intColumna As Integer = 0
        Dim intFila As Integer = 0
        ' Values are held as strings, converted from each cell's Value, one slot per column.
        Dim temp(xDgv.ColumnCount - 1) As String


        intFila = xDgv.CurrentRow.Index
        For intColumna = 0 To xDgv.ColumnCount - 1
            temp(intColumna) = xDgv.Rows(intFila).Cells(intColumna).Value
        Next

        xDgv.Rows.RemoveAt(intFila)

        With xDgv
            Select Case SubirBajar
                Case True
                    If xDgv.AllowUserToAddRows Then
                        ' With a placeholder, the row is put back where it was instead of moving
                        ' when the removal left only the placeholder, or when the first row or the
                        ' placeholder is now current.
                        If .RowCount = 1 Or .CurrentRow.Index = 0 Or .CurrentRow.IsNewRow Then
                            xDgv.Rows.Insert(intFila, temp)
                            Exit Sub
                        End If
                    Else
                        If .RowCount = 0 Then Exit Sub
                    End If

                    intFila = intFila - 1
                    If xDgv.AllowUserToAddRows Then
                        If intFila < 0 Then intFila = .RowCount - 1
                    Else
                        ' Without a placeholder, -1 wraps to RowCount, the end of the shortened
                        ' list.
                        If intFila < 0 Then intFila = .RowCount
                    End If

                    xDgv.Rows.Insert(intFila, temp)

                    .Focus()
                    .Rows(intFila).Selected = True
                    .CurrentCell = .Rows(intFila).Cells(NombreColumnaVisibleFoco)

                Case False

                    If .CurrentRow.IsNewRow Then
                        xDgv.Rows.Insert(intFila, temp)
                        Exit Sub
                    End If
                    intFila = intFila + 1

                    ' Going past the end wraps to the top: for A, B, C with C current, the removal
                    ' leaves 2 rows, so index 3 becomes 0.
                    If intFila > .RowCount Then intFila = 0
                    xDgv.Rows.Insert(intFila, temp)

                    .Focus()
                    .Rows(intFila).Selected = True
                    .CurrentCell = .Rows(intFila).Cells(NombreColumnaVisibleFoco)
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Leaving a non-empty name box runs the same lookup as the search button: a database list for
    ''' SQL Server or PostgreSQL, or the file dialog for Firebird.
    ''' </summary>
    Private Sub txtNombreEquipoRemoto_Leave(sender As Object, e As EventArgs) Handles txtNombreEquipoRemoto.Leave
        If txtNombreEquipoRemoto.Text.Length <> 0 Then
            BuscarAbrirBD()
        End If

    End Sub

    ''' <summary>
    ''' Returns True when some row's descripcion is empty, after showing a message and moving the
    ''' current cell to that row. An empty grid also returns True, with no message, and any
    ''' exception returns True. It returns False only when every row has a description.
    ''' Convert.ToString turns Nothing into "", so an unset cell counts as empty.
    ''' </summary>
    Friend Function FaltaDescripcionGrilla(xDgv As DataGridView) As Boolean
        Dim intFila As Integer = 0

        Try
            FaltaDescripcionGrilla = True
            With xDgv
                If .RowCount = 0 Then Exit Function

                For intFila = 0 To .RowCount - 1
                    If String.IsNullOrEmpty(Convert.ToString(.Rows(intFila).Cells("descripcion").Value)) Then
                        MessageBox.Show("Ingrese la descripción.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

                        .Rows(intFila).Cells("descripcion").Selected = True
                        .CurrentCell = .Rows(intFila).Cells("descripcion")


                        FaltaDescripcionGrilla = True
                        Exit Function
                    End If
                Next intFila
                FaltaDescripcionGrilla = False
            End With

        Catch ex As Exception

            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & _
                            "Origen: " & ex.Source & " " & vbCrLf & _
                            "Descripción: " & vbCrLf & _
                            ex.Message, _
                            "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        End Try

    End Function
End Class
