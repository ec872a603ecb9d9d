' Runs a network diagnostics dialog with tabs for ping, route tracing, local host details and a
' network browser, plus a reconnect action against the configured server. Each long-running button
' handler follows the same steps: it locks the form with ActDesControles(False), writes the shared
' strMensajes banner and a progress line into its output box, pumps messages with
' Application.DoEvents, appends the text or status returned by the helper it calls, and unlocks
' the form in Finally. The browser tab calls EquiposRed, which builds tvwEquipos as workgroup,
' computer and address levels and tags computers that had an unanswered or invalid address with
' "pausa". tvwEquipos_AfterSelect later reads those levels and tags to choose selection icons and
' to copy the chosen host into the trace target box. The font size and colour handlers act on the
' three output boxes, choosing a box by the selected tab index.
Imports SySObjects.SQL
Imports Jaldatra.Cooperativo
Imports Jaldatra.Contabilidad
Imports SySObjects.ConexionMySQL
Imports SySObjects.ConexionFirebird
Imports System.DirectoryServices

Public Class frmReconexion
    ''' <summary>
    ''' Banner reused to reset every output box before new results are appended, so each run starts
    ''' from the same header instead of piling onto earlier output.
    ''' </summary>
    Private strMensajes As String = g_strApp & " Versión " & pg.VersionPrograma("V") & vbNewLine & "Copyright © Compañía Ejemplo. Reservado todos los derechos"

    'ACTIVA O DESACTIVA CONTROLES CUANDO SE EJECUTAN COMANDOS
    Private Sub ActDesControles(Optional ByVal blnActDes As Boolean = True)
        ' Called with False before a command and True afterwards. Disabling the tabs, the buttons
        ' and the window box stops a second command or a close from starting while
        ' Application.DoEvents lets user input through in mid-run.
        tbc.Enabled = blnActDes
        btnReconectar.Enabled = blnActDes
        btnCancelar.Enabled = blnActDes
        btnAyuda.Enabled = blnActDes
        Me.ControlBox = blnActDes 'Esto bloquea la X de cerrar y minimizar
    End Sub
    ''' <summary>
    ''' Enumerates the WinNT: directory root, whose children are workgroups or domains and whose
    ''' grandchildren are computers. Builds a three-level tree of workgroup, computer (with an
    ''' optional instance suffix) and one node per address from ObetenerIPColeccion. Returns the
    ''' number of computer entries visited. Mensaje is late-bound, so any object with a Text
    ''' property can receive progress text.
    ''' </summary>
    Private Function EquiposRed(ByVal xTvw As TreeView, _
                                ByVal Mensaje As Object, _
                                Optional ByVal IncluirInstanciaSQLExress As Boolean = False, _
                                Optional ByVal NombreInstanciaSQLExpress As String = "", _
                                Optional ByVal ExpandirTodo As Boolean = False) As Integer
        Dim strNombrePC As String = "" 'Guarda el texto del nombre del equipo y nombre o IP
        Dim strNombreLocal As String = ""
        ' Counts computer entries, excluding the schema entry. The count is returned from Finally,
        ' so a partial count comes back even when enumeration throws.
        Dim Cont As Integer = 0
        Dim ListaIp As Collection
        ' Shared across the address loop. Every branch below sets it, so it only reflects the
        ' address currently being handled.
        Dim estado As Boolean = False
        Try
            Cursor.Current = Cursors.WaitCursor
            xTvw.Nodes.Clear()
            xTvw.Enabled = False
            Mensaje.text = "Iniciando Búsqueda de Equipos en Red..."
            ' Pumping messages here lets the label repaint before the directory query blocks the
            ' UI thread.
            Application.DoEvents()
            Cursor.Current = Cursors.WaitCursor
            tvwEquipos.Nodes.Clear()
            ' Enumeration and the pings below all run on the UI thread. That is why progress is
            ' pushed through DoEvents and why the caller warns that the search may take minutes.
            Dim objDESound As New DirectoryEntry("WinNT:")
            Dim objCESound As DirectoryEntries = objDESound.Children
            Application.DoEvents()
            For Each objDE As DirectoryEntry In objCESound 'En objDE estan los Grupos de Trabajo
                'Carga el equipo
                Mensaje.text = "Cargando Equipos del grupo de trabajo " & objDE.Name.ToUpper & ", un momento por favor..."
                Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor

                ' Workgroup names are shown upper-cased. These are the level-0 nodes that
                ' tvwEquipos_AfterSelect recognises.
                Dim tvnGrupoTrabajo As New TreeNode(objDE.Name.ToUpper)

                tvnGrupoTrabajo.ImageKey = "gt"

                tvwEquipos.Nodes.AddRange(New TreeNode() {tvnGrupoTrabajo})
                For Each objDEChild As DirectoryEntry In objDE.Children 'En objDEChild estan los equipos dentro de cada grupo de trabajo
                    Cursor.Current = Cursors.WaitCursor
                    Application.DoEvents()
                    ' The WinNT provider lists a schema entry alongside the computers. Skipping it
                    ' keeps that entry out of both the tree and the count.
                    If objDEChild.Name.ToLower <> "schema" Then 'No debe ser el nombre de un host
                        ' May return Nothing. The Else branch further down handles that case by
                        ' adding the bare name as a single child.
                        ListaIp = ObetenerIPColeccion(objDEChild.Name)
                        Cont += 1

                        'Incluir instancia de Sql Express
                        If IncluirInstanciaSQLExress = True Then
                            strNombrePC = objDEChild.Name & NombreInstanciaSQLExpress
                        Else
                            strNombrePC = objDEChild.Name
                        End If

                        Mensaje.text = "Cargando IPs de " & objDEChild.Name.ToUpper & ", un momento por favor..."
                        Application.DoEvents()

                        Dim tvnPC As New TreeNode(strNombrePC)

                        tvnGrupoTrabajo.Nodes.AddRange(New TreeNode() {tvnPC})

                        'Mi equipo resaltado como servidor (Sin ping)
                        If objDEChild.Name.ToString.ToLower = "servidor" _
                            Or objDEChild.Name.ToString.ToLower = "server" Then
                            ' Hosts named servidor or server get dark red text. The DarkBlue set
                            ' later for any unanswered address overrides it.
                            tvnPC.ForeColor = Color.DarkRed
                        End If

                        'Si esta disponible un ping o si ninguna ip responde
                        If ListaIp IsNot Nothing Then
                            ' Per address: a value EsIp rejects gets the pcs icon and counts as
                            ' unreachable. A valid address that fails My.Computer.Network.Ping
                            ' keeps the pc icon but also counts as unreachable. Only an answering
                            ' address clears estado. The computer's own icon ends up as whatever
                            ' the last address set.
                            For i = 1 To ListaIp.Count 'estan las IPs en un equipo en especifico        
                                'listaIp.item(i) va obteniendo cada ip de la colección
                                If Not EsIp(ListaIp.Item(i).ToString) Then
                                    tvnPC.ImageKey = "pcs"
                                    estado = True
                                ElseIf Not My.Computer.Network.Ping(ListaIp.Item(i).ToString) Then
                                    tvnPC.ImageKey = "pc"
                                    estado = True
                                Else
                                    tvnPC.ImageKey = "pc"
                                    estado = False
                                End If

                                If IncluirInstanciaSQLExress Then
                                    ' The instance suffix is appended to the address text as well.
                                    ' A trace started from this node therefore receives the
                                    ' address plus the suffix.
                                    strNombreLocal = ListaIp.Item(i).ToString & NombreInstanciaSQLExpress
                                Else
                                    strNombreLocal = ListaIp.Item(i).ToString
                                End If
                                ' Each address becomes a child keyed by the computer name. One
                                ' unanswered address tags the computer "pausa" and turns it dark
                                ' blue, and a later answering address never clears that tag or
                                ' colour.
                                If estado = True Then
                                    tvnPC.Nodes.Add(objDEChild.Name, strNombreLocal, "ips")
                                    tvnPC.Tag = "pausa"
                                    tvnPC.ForeColor = System.Drawing.Color.DarkBlue
                                Else
                                    tvnPC.Nodes.Add(objDEChild.Name, strNombreLocal, "ip")
                                End If
                            Next
                        Else
                            ' With no address list, the name itself becomes the only child, with
                            ' the unreachable icons and the "pausa" tag.
                            If IncluirInstanciaSQLExress = True Then
                                strNombreLocal = objDEChild.Name & NombreInstanciaSQLExpress
                            Else
                                strNombreLocal = objDEChild.Name
                            End If
                            tvnPC.Nodes.Add(objDEChild.Name, strNombreLocal, "ips")
                            tvnPC.Tag = "pausa"
                            tvnPC.ForeColor = System.Drawing.Color.DarkBlue
                            tvnPC.ImageKey = "pcs"
                        End If
                    End If
                    ' Each entry is disposed as soon as its data has been copied into nodes.
                    objDEChild.Dispose()
                Next
                objDE.Dispose()
            Next
            objDESound.Dispose()
            ' Expansion follows the checkbox value captured by the caller.
            ' chkExpandir_CheckedChanged can toggle it afterwards.
            If ExpandirTodo Then
                tvwEquipos.ExpandAll()
            End If
            Mensaje.text = "Carga Finalizada"
        Catch ex As Exception
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xTvw.Enabled = True
            ' This zero is replaced when Finally assigns Cont, so the caller sees the count
            ' reached before the failure.
            EquiposRed = 0
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & _
                            "Origen: " & ex.Source & " " & vbNewLine & _
                            "Descripción: " & vbNewLine & _
                            ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs after both success and failure. It restores the cursor and the tree and clears
            ' the progress label, including the "Carga Finalizada" text just set.
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xTvw.Enabled = True
            EquiposRed = Cont
        End Try
    End Function
    Private Sub frmReconexion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resume Next lets the form open even if a helper such as DetallesHostPc throws. In that
        ' case the failing assignment is skipped and that box keeps its designer text.
        On Error Resume Next
        txtNombreIPRemotoPING.Text = g_strNombreServidor
        txtNombreIPRemotoTRAZA.Text = g_strNombreServidor
        txtResumenTRAZA.Text = strMensajes
        txtMiHostIp.Text = strMensajes & vbNewLine & vbNewLine & DetallesHostPc()
        On Error GoTo 0
    End Sub
    'Liberamos espacio
    Private Sub frmReconexion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the form as soon as it closes, so the same instance cannot be shown again and
        ' callers need a new frmReconexion each time.
        Me.Dispose()
    End Sub

    Private Sub frmReconexion_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        ' Re-centres the window on every size change.
        Me.CenterToScreen()
        On Error GoTo 0
    End Sub

    Private Sub btnPing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPing.Click
        Try
            ActDesControles(False)
            txtResumenPING.Text = strMensajes
            txtResumenPING.Text &= vbNewLine & vbNewLine & "x:\> Ejecutando comando..." : Application.DoEvents()
            ' The IP check runs only when the text parses as a number, e.g. 12345. Text that
            ' IsNumeric rejects, such as a host name, goes straight to the ping helpers. Exit Sub
            ' still passes through Finally, so the controls are re-enabled.
            If IsNumeric(txtNombreIPRemotoPING.Text) Then
                If Not EsIp(txtNombreIPRemotoPING.Text) Then
                    MessageBox.Show("No es una dirección IP válida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            ' Simple mode reports only success or failure from HacerPing. Detailed mode passes the
            ' four numeric option boxes and the no-fragment flag to xPing and appends whatever
            ' text it returns.
            If rbtPinSimple.Checked Then
                If HacerPing(txtNombreIPRemotoPING.Text, True) Then
                    txtResumenPING.Text &= vbNewLine & vbNewLine & "x:\>Ping realizado con éxito"
                Else
                    txtResumenPING.Text &= vbNewLine & vbNewLine & "x:\>Error al realizar Ping..."
                End If
            Else
                txtResumenPING.Text &= vbNewLine & vbNewLine & xPing(txtNombreIPRemotoPING.Text, nudSaltosPING.Value, nudTiempoEsperaPING.Value, nudTamañoBuferPING.Value, nudTtlPING.Value, chkNoDesfragmentar.Checked)
            End If
        Catch ex As Exception
            ' The exception message is appended to the output.
            txtResumenPING.Text &= vbNewLine & vbNewLine & "x:\>" & ex.Message
            ActDesControles(True)
        Finally
            ' Re-enables the form after success, an exception or the early exit alike.
            ActDesControles(True)
        End Try
    End Sub

    Private Sub rbtPinSimple_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtPinSimple.CheckedChanged
        Label1.Text = "Nombre Host/IP PC Remoto:"
        txtResumenPING.Text = strMensajes
        ' Switching to simple mode rewrites the target through ObtenerNombrePC and greys out the
        ' options, because HacerPing is called without them.
        txtNombreIPRemotoPING.Text = ObtenerNombrePC(txtNombreIPRemotoPING.Text, False)
        grpPing.Enabled = False 'Desactiva el grupo de opciones de ping
    End Sub

    Private Sub rbtPinResumen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtPinResumen.CheckedChanged
        Label1.Text = "Número IP PC Remoto:"
        txtResumenPING.Text = strMensajes
        ' Detailed mode rewrites the target through IPDeNombre, to match the IP label, and enables
        ' the option group whose values are passed to xPing.
        txtNombreIPRemotoPING.Text = IPDeNombre(txtNombreIPRemotoPING.Text)
        grpPing.Enabled = True 'Activa el grupo de opciones de ping
    End Sub

    Private Sub btnTraza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTraza.Click
        Try
            ActDesControles(False)
            txtResumenTRAZA.Text = strMensajes
            txtResumenTRAZA.Text &= vbNewLine & vbNewLine & "x:\> Ejecutando comando..." : Application.DoEvents()
            ' Uses the same lock, banner and append steps as the ping tab. The target may have
            ' been filled by selecting a node in tvwEquipos.
            txtResumenTRAZA.Text &= vbNewLine & vbNewLine & TraceRoute(txtNombreIPRemotoTRAZA.Text, nudSaltosTRAZA.Value, nudTiempoEsperaTRAZA.Value, nudTamañoBuferTRAZA.Value, nudTtlTRAZA.Value, chkNoDesfragmentarTRAZA.Checked)
        Catch ex As Exception
            txtResumenTRAZA.Text &= vbNewLine & vbNewLine & "x:\>" & ex.Message
            ActDesControles(True)
        Finally
            ActDesControles(True)
        End Try
    End Sub

    Private Sub btnReconectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReconectar.Click
        ' Reconexion(True) is attempted only when the configured server answers. Otherwise the
        ' click does nothing visible in this handler.
        If HacerPing(g_strNombreServidor, True) Then
            Reconexion(True)
        End If
    End Sub

    Private Sub nud_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudSaltosPING.KeyDown, _
        nudTamañoBuferPING.KeyDown, nudTiempoEsperaPING.KeyDown, nudTtlPING.KeyDown, nudSaltosTRAZA.KeyDown, _
        nudTamañoBuferTRAZA.KeyDown, nudTiempoEsperaTRAZA.KeyDown, nudTtlTRAZA.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter in any numeric option box moves focus forward to the next control,
                ' wrapping at the end and including nested controls and controls without tab
                ' stops.
                Me.FindForm().SelectNextControl(sender, True, False, True, True)
        End Select
        On Error GoTo 0
    End Sub

    Private Sub btnRefrescarMiHostIp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefrescarMiHostIp.Click
        ' Rebuilds the details box from the banner each time, so repeated refreshes do not stack
        ' output.
        txtMiHostIp.Text = strMensajes
        txtMiHostIp.Text &= vbNewLine & vbNewLine & "x:\> Ejecutando comando..."
        txtMiHostIp.Text &= vbNewLine & vbNewLine & DetallesHostPc()
    End Sub

    Private Sub btnFuenteMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuenteMas.Click
        On Error Resume Next
        ' Tab index 0 targets the ping box, 1 the trace box and 2 the details box; other tabs do
        ' nothing. The new Font is assigned before the old one is disposed, so the box never holds
        ' a disposed font.
        Select Case tbc.SelectedIndex
            Case 0 'Traza PING
                Dim fuente = txtResumenPING.Font
                txtResumenPING.Font = New Font(fuente.FontFamily, fuente.Size + 1, fuente.Style, fuente.Unit, fuente.GdiCharSet)
                fuente.Dispose()
            Case 1 'Traza RUTA
                Dim fuente = txtResumenTRAZA.Font
                txtResumenTRAZA.Font = New Font(fuente.FontFamily, fuente.Size + 1, fuente.Style, fuente.Unit, fuente.GdiCharSet)
                fuente.Dispose()
            Case 2 'Detalles
                Dim fuente = txtMiHostIp.Font
                txtMiHostIp.Font = New Font(fuente.FontFamily, fuente.Size + 1, fuente.Style, fuente.Unit, fuente.GdiCharSet)
                fuente.Dispose()
        End Select
        On Error GoTo 0
    End Sub

    Private Sub btnFuenteMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuenteMenos.Click
        On Error Resume Next
        Select Case tbc.SelectedIndex
            Case 0 'Traza PING
                Dim fuente = txtResumenPING.Font
                ' Shrinking stops at 7 points. From 8, the new size 7 passes the 6.75 check. From
                ' 7, the new size 6 fails and an equal-size copy is made instead, so the old font
                ' can still be disposed.
                If fuente.Size - 1 > 6.75 Then
                    txtResumenPING.Font = New Font(fuente.FontFamily, fuente.Size - 1, fuente.Style, fuente.Unit, fuente.GdiCharSet)
                Else
                    txtResumenPING.Font = New Font(fuente.FontFamily, fuente.Size, fuente.Style, fuente.Unit, fuente.GdiCharSet)
                End If
                fuente.Dispose()
            Case 1 'Traza RUTA
                Dim fuente = txtResumenTRAZA.Font
                ' Same lower bound and same dispose order as the ping box.
                If fuente.Size - 1 > 6.75 Then
                    txtResumenTRAZA.Font = New Font(fuente.FontFamily, fuente.Size - 1, fuente.Style, fuente.Unit, fuente.GdiCharSet)
                Else
                    txtResumenTRAZA.Font = New Font(fuente.FontFamily, fuente.Size, fuente.Style, fuente.Unit, fuente.GdiCharSet)
                End If
                fuente.Dispose()
            Case 2 'Detalles
                Dim fuente = txtMiHostIp.Font
                ' Same lower bound and same dispose order as the ping box.
                If fuente.Size - 1 > 6.75 Then
                    txtMiHostIp.Font = New Font(fuente.FontFamily, fuente.Size - 1, fuente.Style, fuente.Unit, fuente.GdiCharSet)
                Else
                    txtMiHostIp.Font = New Font(fuente.FontFamily, fuente.Size, fuente.Style, fuente.Unit, fuente.GdiCharSet)
                End If
                fuente.Dispose()
        End Select
        On Error GoTo 0
    End Sub

    Private Sub btnAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAyuda.Click
        MessageBox.Show("PING: Verifica si un host o equipo remoto está disponible " & _
                                "(conectado, en funcionamiento o activo) en la red." & vbNewLine & vbNewLine & _
                        "TRAZA RUTA: Diagnóstico para la visualización de la ruta y la " & _
                                "medición de retrasos en el tránsito de paquetes." & vbNewLine & vbNewLine & _
                        "TIEMPO DE ESPERA: Tiempo de espera en milisegundos para esperar " & _
                                "cada respuesta." & vbNewLine & vbNewLine & _
                        "TAMAÑO DEL BÚFER: Tamaño de los paquetes que se envían en Bytes." & vbNewLine & vbNewLine & _
                        "TTL/TVU(Tiempo de Vida Útil): Indica por cuántos nodos puede pasar " & _
                                "un paquete antes de ser descartado por la red o devuelto a su " & _
                                "origen, se mide en milisegundos. No puede ser mayor a 255." & vbNewLine & _
                        vbTab & "*  32 se limita a un mismo sitio." & vbNewLine & _
                        vbTab & "*  64 se limita a la misma región." & vbNewLine & _
                        vbTab & "* 128 se limita a un mismo continente." & vbNewLine & _
                        vbTab & "* 255 es libre." & vbNewLine & vbNewLine & _
                        "NODO: Es el punto, momento o espacio en donde todos los elementos " & _
                                "de una red que comparten las mismas características se vinculan " & _
                                "e interactúan. En una red cada computadora constituye un nodo." & vbNewLine & vbNewLine & _
                        "FRAGMENTAR: Convertir un paquete grandes que se envian en la red en " & _
                                "paquetes más pequeños." & vbNewLine & vbNewLine, _
                        "Ayuda", MessageBoxButtons.OK)
    End Sub

    Private Sub rbtSegMili_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtSegMili.CheckedChanged
        ' Both direction handlers relabel the unit and clear the input and the result, so a value
        ' is never left showing a conversion in the old direction.
        lblTipoMedida.Text = "Seg"
        lblResultadoConversion.Text = ""
        txtValorConversion.Text = ""
    End Sub

    Private Sub rbtMiliSeg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtMiliSeg.CheckedChanged
        lblTipoMedida.Text = "ms"
        lblResultadoConversion.Text = ""
        txtValorConversion.Text = ""
    End Sub

    Private Sub btnConvertir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvertir.Click
        On Error Resume Next
        lblResultadoConversion.Text = ""
        ' Empty input leaves the result blank. Val reads the leading number and ignores the rest.
        ' For example, 1.5 gives 1500 ms, 250 in the other direction gives 0.25 Seg, and text with
        ' no leading digits gives 0.
        If txtValorConversion.TextLength = 0 Then Exit Sub
        If rbtSegMili.Checked Then
            lblResultadoConversion.Text = Val(txtValorConversion.Text) * 1000 & " ms"
        Else
            lblResultadoConversion.Text = Val(txtValorConversion.Text) / 1000 & " Seg"
        End If
        On Error GoTo 0
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub tsmNegroBlanco_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNegroBlanco.ButtonClick
        ' Each colour handler applies one background and foreground pair to all three output
        ' boxes. Black/white is bound to the split button's ButtonClick, and the other pairs to
        ' menu item clicks.
        txtResumenPING.BackColor = Color.Black
        txtResumenPING.ForeColor = Color.White
        txtResumenTRAZA.BackColor = Color.Black
        txtResumenTRAZA.ForeColor = Color.White
        txtMiHostIp.BackColor = Color.Black
        txtMiHostIp.ForeColor = Color.White
    End Sub

    Private Sub tsmAzulBlanco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAzulBlanco.Click
        txtResumenPING.BackColor = Color.DarkBlue
        txtResumenPING.ForeColor = Color.White
        txtResumenTRAZA.BackColor = Color.DarkBlue
        txtResumenTRAZA.ForeColor = Color.White
        txtMiHostIp.BackColor = Color.DarkBlue
        txtMiHostIp.ForeColor = Color.White
    End Sub

    Private Sub tsmAzulAmarillo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAzulAmarillo.Click
        txtResumenPING.BackColor = Color.DarkBlue
        txtResumenPING.ForeColor = Color.Yellow
        txtResumenTRAZA.BackColor = Color.DarkBlue
        txtResumenTRAZA.ForeColor = Color.Yellow
        txtMiHostIp.BackColor = Color.DarkBlue
        txtMiHostIp.ForeColor = Color.Yellow
    End Sub

    Private Sub btnCargarEquiposRed_Click(sender As Object, e As EventArgs) Handles btnCargarEquiposRed.Click
        Dim cantidadEquipos As Integer = 0
        Dim blnExpandirTodo As Boolean = False

        If MessageBox.Show("Este proceso puede tardar algunos minutos. ¿Desea continuar?", "Buscar Servidores", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub

        lblNombresServidores.Text = "Red:"
        blnExpandirTodo = chkExpandir.Checked
        ' The tree is cleared and rebuilt on each run. No instance suffix is added here, so node
        ' texts are plain names and addresses.
        cantidadEquipos = EquiposRed(tvwEquipos, lblMensaje, False, "", blnExpandirTodo)
        ' Nodes.Count counts only the top-level workgroup nodes. cantidadEquipos is the computer
        ' count from EquiposRed, which is partial if the search stopped early.
        lblNombresServidores.Text = String.Format("Grupos de Trabajo [{0}] Equipos en Red [{1}]:", _
                                                 tvwEquipos.Nodes.Count, cantidadEquipos)
    End Sub

    Private Sub chkExpandir_CheckedChanged(sender As Object, e As EventArgs) Handles chkExpandir.CheckedChanged
        ' Nothing to expand or collapse before the first search.
        If tvwEquipos.Nodes.Count = 0 Then Exit Sub
        If chkExpandir.Checked Then
            tvwEquipos.ExpandAll()
        Else
            tvwEquipos.CollapseAll()
        End If
    End Sub

    Private Sub tvwEquipos_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvwEquipos.AfterSelect
        Try
            txtNombreIPRemotoTRAZA.Text = ""
            ' The levels match what EquiposRed built: 0 is a workgroup, 1 a computer and 2 an
            ' address. The trace target is cleared first, so selecting a workgroup leaves it
            ' empty.
            Select Case e.Node.Level
                Case 0 ' Grupo de  Trabajo
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"
                Case 1 ' Local - Remoto
                    txtNombreIPRemotoTRAZA.Text = tvwEquipos.SelectedNode.Text
                    ' A Tag means EquiposRed found at least one unanswered or invalid address for
                    ' this computer, so the pcsc selection icon is used.
                    If tvwEquipos.SelectedNode.Tag IsNot Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcc"
                    End If
                Case 2 ' IP
                    txtNombreIPRemotoTRAZA.Text = tvwEquipos.SelectedNode.Text
                    ' Address nodes carry no Tag of their own, so the parent computer's Tag
                    ' decides the icon.
                    If tvwEquipos.SelectedNode.Parent.Tag IsNot Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipc"
                    End If
                ' EquiposRed builds no nodes deeper than level 2, so this branch only resets the
                ' target and the icon.
                Case Else
                    txtNombreIPRemotoTRAZA.Text = ""
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"
            End Select
            tvwEquipos.Refresh()
        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & _
                           "Origen: " & ex.Source & " " & vbNewLine & _
                           "Descripción: " & vbNewLine & _
                           ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
