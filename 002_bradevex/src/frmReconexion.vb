' Provides a network-diagnostics dialog used to check and restore the connection to the configured
' server. The ping and trace-route tabs pass the target text and the numeric option controls to
' helper routines, then append the text those routines return below a banner in a console-style
' text box. A third tab shows host details, and a network browser walks the ADSI "WinNT:" provider
' to build a tree of workgroups, computers and addresses. Selecting a tree node copies its text
' into the trace-route target. During long blocking work, ActDesControles(False) locks the dialog
' and ActDesControles(True) unlocks it, while Application.DoEvents keeps the form painting.
Imports System.DirectoryServices
Public Class frmReconexion
    ''' <summary>
    ''' Banner text built once when the form instance is created. Every output box is reset to it
    ''' before new output is appended, so each run starts from a clean header.
    ''' </summary>
    Dim strMensajes As String = g_strApp & " Versión " & pg.VersionPrograma("V") & vbNewLine & "Copyright © Compañía Ejemplo S.A.S. Reservado todos los derechos"
    ''' <summary>
    ''' Callers call this with False before a blocking operation and with True afterwards. With
    ''' False it also hides the control box, so the title bar cannot close the form while an
    ''' operation runs inside the handler.
    ''' </summary>
    Private Sub ActDesControles(Optional ByVal blnActDes As Boolean = True)
        '=============================================================================
        'Activar/desactivar Controles
        tbc.Enabled = blnActDes
        btnReconectar.Enabled = blnActDes
        btnCancelar.Enabled = blnActDes
        btnAyuda.Enabled = blnActDes
        ControlBox = blnActDes
        '=============================================================================
    End Sub
    ''' <summary>
    ''' Builds a three-level tree: workgroup at level 0, computer at level 1 and address at level 2.
    ''' It returns the number of non-schema computers visited. Mensaje is typed Object, so its text
    ''' property is resolved at run time; any control with a text property works. The optional
    ''' instance name is appended to each computer and address text, so the node text can be used
    ''' directly as an instance target.
    ''' </summary>
    Private Function EquiposRed(ByVal xTvw As TreeView, ByVal Mensaje As Object, Optional ByVal IncluirInstanciaSQLExress As Boolean = False, Optional ByVal NombreInstanciaSQLExpress As String = "", Optional ByVal ExpandirTodo As Boolean = False) As Integer
        '=============================================================================
        'Buscar Nombres de Workgroups, Computadoras e IPs de la Red
        Dim intRetorno As Integer = 0
        Dim strNombrePCConInstancia As String = ""
        Dim strTmp As String = ""
        Dim intTmp As Integer = 0
        ' Starts at 0 and counts computers across all workgroups. Finally returns it, so an
        ' interrupted search still reports how many computers were processed before the failure.
        Dim intContador As Integer
        ' Set separately for each address. The last address processed decides the computer's final
        ' ImageKey, while any single failing address leaves the DarkBlue colour and the "pausa"
        ' tag on the computer.
        Dim blnNoResponderPing As Boolean = False
        Dim blnIsIP As Boolean = False
        Try
            Cursor.Current = Cursors.WaitCursor
            xTvw.Nodes.Clear()
            xTvw.Enabled = False
            'Mensaje
            Mensaje.text = "Iniciando Búsqueda de Equipos en Red..."
            Application.DoEvents()
            Cursor.Current = Cursors.WaitCursor
            tvwEquipos.Nodes.Clear()

            ' Each child of the "WinNT:" root becomes a level-0 node, and each child of that
            ' becomes a computer node. The loop below skips an entry named "schema".
            Dim rootEntry As DirectoryEntry = New DirectoryEntry("WinNT:")
            Dim workgroups As DirectoryEntries = rootEntry.Children
            Dim adGroupings As DirectoryEntry
            Dim xNode As TreeNode
            Application.DoEvents()
            For Each adGroupings In workgroups
                'Mensaje
                Mensaje.text = "Cargando Equipos del grupo de trabajo " & adGroupings.Name.ToUpper & ", un momento por favor..."
                Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor
                xNode = New TreeNode(adGroupings.Name.ToUpper)
                xNode.ImageKey = "gt"
                tvwEquipos.Nodes.AddRange(New TreeNode() {xNode})
                Dim adGroupings2 As DirectoryEntry
                For Each adGroupings2 In adGroupings.Children
                    Cursor.Current = Cursors.WaitCursor
                    Application.DoEvents()
                    ' The comparison is case-insensitive because the name is lower-cased first.
                    ' Skipped entries are not counted, but they are still disposed at the end of
                    ' the loop body.
                    If Not adGroupings2.Name.ToLower = "schema" Then
                        ' The collection is fetched before the counter is increased. A Nothing
                        ' result sends the computer to the fallback branch further down, which
                        ' adds a single entry using its own name.
                        Dim unMycoll As Collection = ObetenerIPColeccion(adGroupings2.Name)
                        intContador += 1

                        If IncluirInstanciaSQLExress Then
                            strNombrePCConInstancia = adGroupings2.Name & NombreInstanciaSQLExpress
                        Else
                            strNombrePCConInstancia = adGroupings2.Name
                        End If
                        Mensaje.text = "Cargando IPs de " & adGroupings2.Name.ToUpper & ", un momento por favor..."
                        Application.DoEvents()
                        Dim xChild As New TreeNode(strNombrePCConInstancia)
                        xNode.Nodes.AddRange(New TreeNode() {xChild})
                        ' Computers named "servidor" or "server" are shown in dark red. If any of
                        ' their addresses fails, the DarkBlue set below overrides that colour.
                        If adGroupings2.Name.ToString.ToLower = "servidor" Or adGroupings2.Name.ToString.ToLower = "server" Then
                            xChild.ForeColor = Color.DarkRed
                        End If
                        If Not unMycoll Is Nothing Then
                            ' A Visual Basic Collection is 1-based, so the loop runs from 1 to
                            ' Count inclusive. An empty collection adds no address nodes and
                            ' leaves the computer without an image key.
                            For intTmp = 1 To unMycoll.Count
                                ' An entry that EsIp rejects is never pinged and is treated the
                                ' same as an unreachable address.
                                blnIsIP = EsIp(unMycoll.Item(intTmp).ToString)
                                If Not blnIsIP Then
                                    'No es una Ip
                                    xChild.ImageKey = "pcs"
                                    blnNoResponderPing = True
                                Else
                                    If Not My.Computer.Network.Ping(unMycoll.Item(intTmp).ToString) Then
                                        'El Ping no fue exitoso!
                                        xChild.ImageKey = "pc"
                                        blnNoResponderPing = True
                                    Else
                                        xChild.ImageKey = "pc"
                                        blnNoResponderPing = False
                                    End If
                                End If
                                If IncluirInstanciaSQLExress Then
                                    strTmp = unMycoll.Item(intTmp).ToString & NombreInstanciaSQLExpress
                                Else
                                    strTmp = unMycoll.Item(intTmp).ToString
                                End If

                                ' Nodes.Add(key, text, imageKey) uses the computer name as the
                                ' key, so all addresses of one computer share a key. Trace: with
                                ' address A answering and B not, A gets "ip" and B gets "ips". The
                                ' computer ends with Tag "pausa", DarkBlue text and ImageKey "pc"
                                ' from B. AfterSelect only checks whether Tag is Nothing.
                                If blnNoResponderPing Then
                                    xChild.Nodes.Add(adGroupings2.Name, strTmp, "ips")
                                    xChild.Tag = "pausa"
                                    xChild.ForeColor = Color.DarkBlue
                                Else
                                    xChild.Nodes.Add(adGroupings2.Name, strTmp, "ip")
                                End If
                            Next
                        Else
                            ' If no address collection was returned, the computer gets one "ips"
                            ' child holding its own name, and it is marked as unreachable.
                            If IncluirInstanciaSQLExress Then
                                strTmp = adGroupings2.Name & NombreInstanciaSQLExpress
                            Else
                                strTmp = adGroupings2.Name
                            End If

                            xChild.Nodes.Add(adGroupings2.Name, strTmp, "ips")
                            xChild.Tag = "pausa"
                            xChild.ForeColor = Color.DarkBlue
                            xChild.ImageKey = "pcs"
                        End If
                    End If
                    ' Each directory entry is released as soon as its children have been read, so
                    ' handles do not pile up during a long enumeration.
                    adGroupings2.Dispose()
                Next
                adGroupings.Dispose()
            Next
            rootEntry.Dispose()
            ' The tree expands only on request. chkExpandir_CheckedChanged can expand or collapse
            ' it later.
            If ExpandirTodo Then tvwEquipos.ExpandAll()
            Mensaje.text = "Carga Finalizada"
        Catch ex As Exception
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xTvw.Enabled = True
            intRetorno = 0
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & _
            "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, "Error", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xTvw.Enabled = True
            intRetorno = intContador
        End Try
        Return intRetorno
        '=============================================================================
    End Function
    Private Sub frmReconexion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors in filling the fields are ignored. A failing statement is skipped, so that text
        ' box keeps its designer text.
        On Error Resume Next

        ' Both the ping target and the trace target start with the globally configured server
        ' name.
        txtNombreIPRemotoPING.Text = g_strNombreServidor
        txtNombreIPRemotoTRAZA.Text = g_strNombreServidor

        txtResumenTRAZA.Text = strMensajes
        txtMiHostIp.Text = strMensajes & vbNewLine & vbNewLine & DetallesHostPc()

        On Error GoTo 0
    End Sub

    Private Sub frmReconexion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases the form's resources once it has closed, so this instance cannot be shown
        ' again.
        Me.Dispose()
    End Sub

    Private Sub frmReconexion_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next

        ' The dialog is re-centred on every resize, including a change in window state. Any error
        ' that causes is ignored.
        Me.CenterToScreen()

        On Error GoTo 0
    End Sub

    Private Sub btnPing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPing.Click
        Try
            ActDesControles(False)
            txtResumenPING.Text = strMensajes
            txtResumenPING.Text &= vbNewLine & vbNewLine & "x:\> Ejecutando comando..."
            Application.DoEvents()
            ' Only text that IsNumeric accepts is checked with EsIp. Host names go straight to the
            ' ping. Exit Try still runs Finally, so the controls are re-enabled after the message.
            If IsNumeric(txtNombreIPRemotoPING.Text) Then
                If Not EsIp(txtNombreIPRemotoPING.Text) Then
                    MessageBox.Show("No es una dirección IP válida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Try
                End If
            End If
            ' Simple mode reports only success or failure and ignores the option controls. That
            ' matches grpPing being disabled in this mode.
            If rbtPinSimple.Checked Then
                If HacerPing(txtNombreIPRemotoPING.Text, True) Then
                    txtResumenPING.Text &= vbNewLine & vbNewLine & "x:\>Ping realizado con éxito"
                Else
                    txtResumenPING.Text &= vbNewLine & vbNewLine & "x:\>Error al realizar Ping..."
                End If
                Exit Try
            End If

            ' The NumericUpDown values are passed as Decimal, together with the don't-fragment
            ' flag. The routine's returned text is appended verbatim.
            txtResumenPING.Text &= vbNewLine & vbNewLine & xPing(txtNombreIPRemotoPING.Text, nudSaltosPING.Value, nudTiempoEsperaPING.Value, nudTamañoBuferPING.Value, nudTtlPING.Value, chkNoDesfragmentar.Checked)
        Catch ex As Exception
            ' The exception message is appended to the output. Finally re-enables the controls
            ' either way.
            txtResumenPING.Text &= vbNewLine & vbNewLine & "x:\>" & ex.Message
            ActDesControles(True)
        Finally
            ActDesControles(True)
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the button is checked and when it is unchecked. Each mode
    ''' switch therefore resets the output and rewrites the target through ObtenerNombrePC.
    ''' </summary>
    Private Sub rbtPinSimple_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtPinSimple.CheckedChanged
        Label1.Text = "Nombre Host/IP PC Remoto:"
        txtResumenPING.Text = strMensajes
        txtNombreIPRemotoPING.Text = ObtenerNombrePC(txtNombreIPRemotoPING.Text, False)
        grpPing.Enabled = False
    End Sub
    Private Sub rbtPinResumen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtPinResumen.CheckedChanged
        Label1.Text = "Número IP PC Remoto:"
        txtResumenPING.Text = strMensajes
        ' Summary mode works from an address, so the current target text is replaced with what
        ' IPDeNombre returns for it.
        txtNombreIPRemotoPING.Text = IPDeNombre(txtNombreIPRemotoPING.Text)
        grpPing.Enabled = True
    End Sub

    Private Sub btnTraza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTraza.Click
        Try
            ActDesControles(False)
            txtResumenTRAZA.Text = strMensajes
            txtResumenTRAZA.Text &= vbNewLine & vbNewLine & "x:\> Ejecutando comando..."
            Application.DoEvents()
            ' The trace uses its own set of option controls, separate from the ping tab.
            txtResumenTRAZA.Text &= vbNewLine & vbNewLine & TraceRoute(txtNombreIPRemotoTRAZA.Text, nudSaltosTRAZA.Value, nudTiempoEsperaTRAZA.Value, nudTamañoBuferTRAZA.Value, nudTtlTRAZA.Value, chkNoDesfragmentarTRAZA.Checked)
        Catch ex As Exception
            txtResumenTRAZA.Text &= vbNewLine & vbNewLine & "x:\>" & ex.Message
            ActDesControles(True)
        Finally
            ActDesControles(True)
        End Try
    End Sub

    ''' <summary>
    ''' Reconexion runs only when HacerPing returns True for the configured server. Otherwise the
    ''' click does nothing and shows no message.
    ''' </summary>
    Private Sub btnReconectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReconectar.Click
        'True si se logra responder el PING
        If Not HacerPing(g_strNombreServidor, True) Then Exit Sub
        Reconexion(True)
    End Sub

    Private Sub nud_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudTtlTRAZA.KeyDown, nudTtlPING.KeyDown, nudTamañoBuferTRAZA.KeyDown, _
    nudTamañoBuferPING.KeyDown, nudTiempoEsperaTRAZA.KeyDown, nudTiempoEsperaPING.KeyDown, nudSaltosTRAZA.KeyDown, nudSaltosPING.KeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                ' Pressing Enter moves focus forward to the next tab-stop control, including
                ' nested ones, and wraps at the end. This lets the user step through the numeric
                ' fields from the keyboard.
                Me.FindForm.SelectNextControl(sender, True, False, True, True)
        End Select

        On Error GoTo 0
    End Sub

    Private Sub btnRefrescarMiHostIp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefrescarMiHostIp.Click
        txtMiHostIp.Text = strMensajes
        txtMiHostIp.Text &= vbNewLine & vbNewLine & "x:\> Ejecutando comando..."
        ' Runs without disabling the controls and without DoEvents, so the "executing" line is not
        ' painted before the details arrive.
        txtMiHostIp.Text &= vbNewLine & vbNewLine & DetallesHostPc()
    End Sub

    Private Sub btnFuenteMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuenteMas.Click
        On Error Resume Next

        ' The selected tab decides which box changes: 0 is ping, 1 is trace route and 2 is host
        ' details. Any other index does nothing.
        Select Case tbc.SelectedIndex
            Case 0
                With Me.txtResumenPING.Font
                    ' A Font cannot be changed in place, so a copy one point larger is assigned
                    ' first. The old font, still held by the With block, is then disposed.
                    txtResumenPING.Font = New Font(.FontFamily, .Size + 1, .Style, .Unit, .GdiCharSet)
                    .Dispose()
                End With
            Case 1
                With Me.txtResumenTRAZA.Font
                    txtResumenTRAZA.Font = New Font(.FontFamily, .Size + 1, .Style, .Unit, .GdiCharSet)
                    .Dispose()
                End With
            Case 2
                With Me.txtMiHostIp.Font
                    txtMiHostIp.Font = New Font(.FontFamily, .Size + 1, .Style, .Unit, .GdiCharSet)
                    .Dispose()
                End With
        End Select

        On Error GoTo 0
    End Sub

    Private Sub btnFuenteMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuenteMenos.Click
        On Error Resume Next

        Select Case tbc.SelectedIndex
            Case 0
                With Me.txtResumenPING.Font
                    ' A font shrinks only if the result stays above 6.75. Example: 8 becomes 7,
                    ' but 7.75 would give 6.75, which fails the test, so a copy at the same size
                    ' is made. The old font is disposed in both cases.
                    If .Size - 1 > 6.75 Then
                        txtResumenPING.Font = New Font(.FontFamily, .Size - 1, .Style, .Unit, .GdiCharSet)
                    Else
                        txtResumenPING.Font = New Font(.FontFamily, .Size, .Style, .Unit, .GdiCharSet)
                    End If

                    .Dispose()
                End With
            Case 1
                With Me.txtResumenTRAZA.Font
                    If .Size - 1 > 6.75 Then
                        txtResumenTRAZA.Font = New Font(.FontFamily, .Size - 1, .Style, .Unit, .GdiCharSet)
                    Else
                        txtResumenTRAZA.Font = New Font(.FontFamily, .Size, .Style, .Unit, .GdiCharSet)
                    End If

                    .Dispose()
                End With
            Case 2
                With Me.txtMiHostIp.Font
                    If .Size - 1 > 6.75 Then
                        txtMiHostIp.Font = New Font(.FontFamily, .Size - 1, .Style, .Unit, .GdiCharSet)
                    Else
                        txtMiHostIp.Font = New Font(.FontFamily, .Size, .Style, .Unit, .GdiCharSet)
                    End If

                    .Dispose()
                End With
        End Select

        On Error GoTo 0
    End Sub

    Private Sub btnAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAyuda.Click
        ' Static help text describing each option on the ping and trace-route tabs.
        Dim strMensaje As String = "PING: Verifica si un host o equipo remoto está disponible (conectado, en funcionamiento o activo) en la red." & vbNewLine & vbNewLine
        strMensaje &= "TRAZA RUTA: Diagnóstico para la visualización de la ruta y la medición de retrasos en el tránsito de paquetes." & vbNewLine & vbNewLine
        strMensaje &= "TIEMPO DE ESPERA: Tiempo de espera en milisegundos para esperar cada respuesta." & vbNewLine & vbNewLine
        strMensaje &= "TAMAÑO DEL BÚFER: Tamaño de los paquetes que se envían en Bytes." & vbNewLine & vbNewLine
        strMensaje &= "TTL/TVU(Tiempo de Vida Útil): Indica por cuántos nodos puede pasar un paquete antes de ser descartado por la red o devuelto a su origen, se mide en milisegundos. No puede ser mayor a 255." & vbNewLine
        strMensaje &= vbTab & "*  32 se limita a un mismo sitio." & vbNewLine
        strMensaje &= vbTab & "*  64 se limita a la misma región." & vbNewLine
        strMensaje &= vbTab & "* 128 se limita a un mismo continente." & vbNewLine
        strMensaje &= vbTab & "* 255 es libre." & vbNewLine & vbNewLine
        strMensaje &= "NODO: Es el punto, momento o espacio en donde todos los elementos de una red que comparten las mismas características se vinculan e interactúan. En una red cada computadora constituye un nodo." & vbNewLine & vbNewLine
        strMensaje &= "FRAGMENTAR: Convertir un paquete grandes que se envian en la red en paquetes más pequeños." & vbNewLine & vbNewLine
        MessageBox.Show(strMensaje, "Ayuda", MessageBoxButtons.OK)
    End Sub

    Private Sub rbtSegMili_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtSegMili.CheckedChanged
        ' Switching the conversion direction clears the previous input and result, so a stale
        ' value is never shown with the wrong unit.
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
        ' Empty input leaves the result blank and converts nothing.
        If txtValorConversion.TextLength = 0 Then Exit Sub

        If rbtSegMili.Checked Then
            ' Val reads the leading numeric part using a period as the decimal point, and returns
            ' 0 when there is none. Example: "2.5" seconds gives "2500 ms", and "1500" in
            ' milliseconds mode gives "1.5 Seg".
            lblResultadoConversion.Text = Val(txtValorConversion.Text) * 1000 & " ms"
        Else
            lblResultadoConversion.Text = Val(txtValorConversion.Text) / 1000 & " Seg"
        End If

        On Error GoTo 0
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The three colour schemes apply the same pair of colours to all three output boxes. This one
    ''' handles ButtonClick, the main part of a split button, while the others handle Click on menu
    ''' items.
    ''' </summary>
    Private Sub tsmNegroBlanco_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNegroBlanco.ButtonClick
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

    Private Sub btnCargarEquiposRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCargarEquiposRed.Click
        Dim intCantidadEquipos As Integer = 0
        Dim strMensage As String = ""
        Dim strNombreArchivo As String = ""
        strMensage = "Este proceso puede tardar algunos minutos. ¿Desea continuar?"
        ' The enumeration blocks the dialog and may take minutes, so the user must confirm first.
        ' No cancels the search.
        If MessageBox.Show(strMensage, "Buscar Servidores", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If
        lblNombresServidores.Text = "Red:"
        ActDesControles(False)
        ' lblMensaje receives the progress text. The instance-name options use their defaults, so
        ' no suffix is appended.
        intCantidadEquipos = EquiposRed(tvwEquipos, lblMensaje, , , chkExpandir.Checked)
        ActDesControles(True)
        ' Nodes.Count counts only top-level nodes, which are the workgroups. The second number is
        ' the computer count returned by EquiposRed.
        lblNombresServidores.Text = String.Format("Grupos de Trabajo [{0}] Equipos en Red [{1}]:", tvwEquipos.Nodes.Count, intCantidadEquipos)
    End Sub

    Private Sub chkExpandir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExpandir.CheckedChanged
        ' Nothing happens until the tree has been loaded.
        If tvwEquipos.Nodes.Count = 0 Then Exit Sub
        If chkExpandir.Checked Then
            tvwEquipos.ExpandAll()
        Else
            tvwEquipos.CollapseAll()
        End If
    End Sub

    Private Sub tvwEquipos_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwEquipos.AfterSelect
        Try
            ' The target is cleared first, so selecting a workgroup leaves the trace-route target
            ' empty.
            txtNombreIPRemotoTRAZA.Text = ""
            Select Case e.Node.Level
                Case 0
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"
                Case 1
                    txtNombreIPRemotoTRAZA.Text = tvwEquipos.SelectedNode.Text
                    ' A non-Nothing Tag marks a computer with at least one unreachable or non-IP
                    ' entry, so the "pcsc" image is shown when it is selected.
                    If Not tvwEquipos.SelectedNode.Tag Is Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcc"
                    End If
                Case 2
                    txtNombreIPRemotoTRAZA.Text = tvwEquipos.SelectedNode.Text
                    ' Address nodes carry no Tag of their own, so the parent computer's marker
                    ' picks the selected image.
                    If Not tvwEquipos.SelectedNode.Parent.Tag Is Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipc"
                    End If
                Case Else
                    txtNombreIPRemotoTRAZA.Text = ""
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"
            End Select

            ' Forces an immediate repaint so the new selected image is shown.
            tvwEquipos.Refresh()
        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & _
            "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, "Error", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
