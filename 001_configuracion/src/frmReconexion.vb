' Implements a network diagnostics form with three output tabs: ping, trace route, and local host
' details. It also has a workgroup browser that fills a tree with workgroups, computers and their
' IPs, plus a seconds/milliseconds converter. Every output box starts with the shared strMensajes
' banner, and command results are appended below it. Long runs call ActDesControles(False) first
' and ActDesControles(True) afterwards. EquiposRed builds the tree and marks some computer nodes
' with a Tag. tvwEquipos_AfterSelect reads that Tag to pick the selected icon and to fill the
' trace target.
Imports System.DirectoryServices
Public Class frmReconexion
    ''' <summary>
    ''' Banner built once per form instance from g_strApp and VersionPrograma("V"). Every ping,
    ''' trace and host-details output is reset to this text before new output is appended.
    ''' </summary>
    Private strMensajes As String = g_strApp & " Versión " & VersionPrograma("V") & vbNewLine & "Copyright © Compañía Ficticia S.A.S. Reservado todos los derechos"

    ''' <summary>
    ''' Enables or disables the tab control, the three main buttons and the window's close box
    ''' together, so the user cannot switch tabs, start another command or close the form mid-run.
    ''' Callers pass False before a long operation and True afterwards.
    ''' </summary>
    Private Sub ActDesControles(Optional ByVal blnActDes As Boolean = True)
        tbc.Enabled = blnActDes
        btnReconectar.Enabled = blnActDes
        btnCancelar.Enabled = blnActDes
        btnAyuda.Enabled = blnActDes
        Me.ControlBox = blnActDes
    End Sub
    ''' <summary>
    ''' Enumerates the WinNT directory root. It adds one root node per workgroup to tvwEquipos, one
    ''' child per computer and one grandchild per address. The return value is the number of
    ''' computers visited, with entries named "schema" not counted. Mensaje is late-bound, so any
    ''' object with a Text property works as the status target. When IncluirInstanciaSQLExress is
    ''' True, NombreInstanciaSQLExpress is appended to every computer and address text.
    ''' </summary>
    Private Function EquiposRed(ByVal xTvw As TreeView, ByVal Mensaje As Object,
                                Optional IncluirInstanciaSQLExress As Boolean = False,
                                Optional NombreInstanciaSQLExpress As String = "",
                                Optional ByVal ExpandirTodo As Boolean = False) As Integer

        Dim Equipo, DatosEquipo As String
        Dim i As Integer
        ' Computer counter returned through the Finally block. It is incremented before the
        ' per-computer work, so a machine that fails midway is still counted.
        Dim j As Integer = 0
        Dim cIps As Collection
        Dim IpBlanco As Boolean = False
        Dim EsNombreEquipo As Boolean = False
        Dim EqRed As System.DirectoryServices.DirectoryEntry = Nothing
        ' Set only after the whole enumeration completes. The Finally block uses it to keep the
        ' "Carga Finalizada" status and to clear the status text on failure.
        Dim blnFinalizado As Boolean = False
        Dim DatosEq As System.DirectoryServices.DirectoryEntries


        Try
            Cursor.Current = Cursors.WaitCursor
            xTvw.Nodes.Clear()
            xTvw.Enabled = False

            Mensaje.text = "Iniciando Búsqueda de Equipos en Red..."
            ' DoEvents lets the status label repaint during the long synchronous enumeration.
            ' Processing messages can reset Cursor.Current, which is why the wait cursor is set
            ' again after the DoEvents calls.
            Application.DoEvents()

            Cursor.Current = Cursors.WaitCursor
            tvwEquipos.Nodes.Clear()
            'Obtengo los datos del directorio de la red
            EqRed = New DirectoryEntry("WinNT:")
            DatosEq = EqRed.Children
            Application.DoEvents()
            'Por cada grupo de trabajo obtengo los equipos que poertenecen al mismo
            For Each Grupo As DirectoryEntry In DatosEq
                Mensaje.text = "Cargando Equipos del grupo de trabajo " & Grupo.Name.ToUpper & ", un momento por favor..."
                Application.DoEvents()

                Cursor.Current = Cursors.WaitCursor
                Dim tn As New TreeNode(Grupo.Name.ToUpper)
                tn.ImageKey = "gt"
                tvwEquipos.Nodes.AddRange(New TreeNode() {tn})
                For Each Compu As DirectoryEntry In Grupo.Children
                    Cursor.Current = Cursors.WaitCursor
                    Application.DoEvents()

                    ' Entries named "schema" are skipped and not counted in j, but they are still
                    ' disposed below.
                    If Compu.Name.ToLower <> "schema" Then
                        cIps = ObetenerIPColeccion(Compu.Name)
                        j += 1

                        If IncluirInstanciaSQLExress Then
                            Equipo = Compu.Name & NombreInstanciaSQLExpress
                        Else
                            Equipo = Compu.Name
                        End If
                        Mensaje.text = "Cargando IPs de " & Compu.Name.ToUpper & ", un momento por favor..."
                        Application.DoEvents()

                        Dim TrnEquipos As New TreeNode(Equipo)
                        tn.Nodes.AddRange(New TreeNode() {TrnEquipos})
                        ' Red marks a computer named "servidor" or "server". This colour is
                        ' replaced by DarkBlue if any of its addresses is flagged below.
                        If Compu.Name.ToString.ToLower = "servidor" Or Compu.Name.ToString.ToLower = "server" Then TrnEquipos.ForeColor = Color.DarkRed
                        If cIps IsNot Nothing Then
                            Dim lrgIps As Integer = cIps.Count
                            ' Runs once per collected address. ImageKey is overwritten on each
                            ' pass, so the last address decides the computer icon. Tag "pausa" and
                            ' the DarkBlue colour, once set by any address, are never cleared.
                            ' Example: with two IPs where the first fails ping and the second
                            ' answers, the children are "ips" then "ip", the icon ends as "pc",
                            ' and the Tag stays "pausa".
                            For i = 1 To lrgIps
                                ' An entry that EsIp rejects is shown as-is with the "pcs" icon
                                ' and is not pinged. Only entries EsIp accepts are pinged.
                                EsNombreEquipo = EsIp(cIps(i).ToString)
                                If Not EsNombreEquipo Then
                                    TrnEquipos.ImageKey = "pcs"
                                    IpBlanco = True
                                Else
                                    If Not My.Computer.Network.Ping(cIps(i).ToString) Then
                                        TrnEquipos.ImageKey = "pc"
                                        IpBlanco = True
                                    Else
                                        TrnEquipos.ImageKey = "pc"
                                        IpBlanco = False
                                    End If
                                End If
                                If IncluirInstanciaSQLExress Then
                                    DatosEquipo = cIps(i).ToString & NombreInstanciaSQLExpress
                                Else
                                    DatosEquipo = cIps(i).ToString
                                End If
                                If IpBlanco Then
                                    ' Nodes.Add(key, text, imageKey): the key is the computer
                                    ' name, and the text is the address plus the optional instance
                                    ' suffix.
                                    TrnEquipos.Nodes.Add(Compu.Name, DatosEquipo, "ips")
                                    ' This Tag is read by tvwEquipos_AfterSelect to choose the
                                    ' "pcsc" and "ipsc" selected icons for this computer and all
                                    ' of its address children.
                                    TrnEquipos.Tag = "pausa"
                                    TrnEquipos.ForeColor = Color.DarkBlue
                                Else
                                    TrnEquipos.Nodes.Add(Compu.Name, DatosEquipo, "ip")
                                End If

                            Next
                        Else
                            '##############################################################################################
                            'El equipo esta encendido pero el servicio de red respectivo se ha deshabilitado
                            '  por lo tanto no es posible obtener su IP at¿través de esta rutina, pero se asume
                            '  que su nombre si es accesible través de la red
                            '##############################################################################################
                            If IncluirInstanciaSQLExress Then
                                DatosEquipo = Compu.Name & NombreInstanciaSQLExpress
                            Else
                                DatosEquipo = Compu.Name
                            End If
                            ' With no address collection, the computer name itself becomes the
                            ' single child, marked the same way as an unreachable address.
                            TrnEquipos.Nodes.Add(Compu.Name, DatosEquipo, "ips")
                            TrnEquipos.Tag = "pausa"
                            TrnEquipos.ForeColor = Color.DarkBlue
                            TrnEquipos.ImageKey = "pcs"
                            '##############################################################################################
                        End If
                    End If
                    ' Each DirectoryEntry is disposed as soon as it has been read, and the root
                    ' entry is disposed in Finally.
                    Compu.Dispose()
                Next
                Grupo.Dispose()
            Next

            If ExpandirTodo Then tvwEquipos.ExpandAll()

            Mensaje.text = "Carga Finalizada"
            blnFinalizado = True
        Catch ex As Exception
            Cursor.Current = Cursors.Arrow
            Mensaje.text = ""
            xTvw.Enabled = True
            EquiposRed = 0
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine &
                            "Origen: " & ex.Source & " " & vbNewLine &
                            "Descripción: " & vbNewLine &
                            ex.Message,
                            "Error",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Arrow
            If Not blnFinalizado Then Mensaje.text = ""
            If EqRed IsNot Nothing Then EqRed.Dispose()
            xTvw.Enabled = True
            ' Runs on every path, so the caller always receives j. After an exception, that is the
            ' count of machines reached before the failure.
            EquiposRed = j
        End Try
    End Function
    ''' <summary>
    ''' On Error Resume Next lets a failure in one assignment, such as building the host details,
    ''' skip that line and keep loading the rest of the form.
    ''' </summary>
    Private Sub frmReconexion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        txtNombreIPRemotoPING.Text = g_strNombreServidor
        txtNombreIPRemotoTRAZA.Text = g_strNombreServidor
        txtResumenTRAZA.Text = strMensajes
        txtMiHostIp.Text = strMensajes & vbNewLine & vbNewLine & DetallesHostPc()
        On Error GoTo 0
    End Sub

    Private Sub frmReconexion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposes the form as soon as it closes.
        MyBase.Dispose()
    End Sub

    Private Sub frmReconexion_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        On Error Resume Next
        ' Re-centres the window on every resize, with errors ignored.
        Me.CenterToScreen()
        On Error GoTo 0
    End Sub
    Private Sub btnPing_Click(sender As Object, e As EventArgs) Handles btnPing.Click
        ' Controls are disabled while the command runs. The Finally block re-enables them on every
        ' exit, including the Exit Sub after the invalid-IP message. Exceptions end the run
        ' without writing anything to the output box.
        Try
            ActDesControles(False)
            txtResumenPING.Text = strMensajes
            txtResumenPING.Text &= vbNewLine & vbNewLine & "x:\> Ejecutando comando..."
            Application.DoEvents()
            ' Only text that IsNumeric accepts, such as a bare number, is validated with EsIp.
            ' Host names bypass the check and go straight to the ping call.
            If IsNumeric(txtNombreIPRemotoPING.Text) Then
                If Not EsIp(txtNombreIPRemotoPING.Text) Then
                    MessageBox.Show("No es una dirección IP válida.",
                                    g_strApp,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
            ' Simple mode only appends a success or failure line based on HacerPing. The other
            ' mode appends the text returned by xPing, using the hop, timeout, buffer, TTL and
            ' don't-fragment options from the form.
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
            ActDesControles(True)
        Finally
            ActDesControles(True)
        End Try
    End Sub

    ''' <summary>
    ''' Switching to simple mode relabels the field as host name/IP and converts the current entry
    ''' with ObtenerNombrePC. It also disables the advanced options group, since simple mode ignores
    ''' those options.
    ''' </summary>
    Private Sub rbtPinSimple_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPinSimple.CheckedChanged
        Label1.Text = "Nombre Host/IP PC Remoto:"
        txtResumenPING.Text = strMensajes
        txtNombreIPRemotoPING.Text = ObtenerNombrePC(txtNombreIPRemotoPING.Text, False)
        grpPing.Enabled = False
    End Sub

    ''' <summary>
    ''' Switching to summary mode relabels the field as IP, converts the current entry with
    ''' IPDeNombre, and enables the advanced options used by xPing.
    ''' </summary>
    Private Sub rbtPinResumen_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPinResumen.CheckedChanged
        Label1.Text = "Número IP PC Remoto:"
        txtResumenPING.Text = strMensajes
        txtNombreIPRemotoPING.Text = IPDeNombre(txtNombreIPRemotoPING.Text)
        grpPing.Enabled = True
    End Sub

    Private Sub btnTraza_Click(sender As Object, e As EventArgs) Handles btnTraza.Click
        Try
            ActDesControles(False)
            txtResumenTRAZA.Text = strMensajes
            txtResumenTRAZA.Text &= vbNewLine & vbNewLine & "x:\> Ejecutando comando..."
            Application.DoEvents()

            ' The trace reuses the same option set as the advanced ping, but reads it from the
            ' TRAZA controls. Its text output is appended to the banner.
            txtResumenTRAZA.Text &= vbNewLine & vbNewLine & TraceRoute(txtNombreIPRemotoTRAZA.Text, nudSaltosTRAZA.Value, nudTiempoEsperaTRAZA.Value, nudTamañoBuferTRAZA.Value, nudTtlTRAZA.Value, chkNoDesfragmentarTRAZA.Checked)
        Catch ex As Exception
            ' Unlike the ping handler, the trace handler shows the exception message inside the
            ' output box.
            txtResumenTRAZA.Text &= vbNewLine & vbNewLine & "x:\>" & ex.Message
            ActDesControles(True)
        Finally
            ActDesControles(True)
        End Try
    End Sub

    Private Sub btnReconectar_Click(sender As Object, e As EventArgs) Handles btnReconectar.Click
        ' Reconexion runs only when HacerPing to the configured server returns True. Otherwise the
        ' click does nothing further.
        If Not HacerPing(g_strNombreServidor, True) Then Exit Sub
        Reconexion(True)
    End Sub

    ''' <summary>
    ''' One handler is shared by all eight numeric boxes. Enter moves focus forward in tab order: it
    ''' includes controls without TabStop and nested children, and wraps past the last control.
    ''' </summary>
    Private Sub nud_KeyDown(sender As Object, e As KeyEventArgs) Handles nudTiempoEsperaPING.KeyDown, nudTtlPING.KeyDown, nudSaltosPING.KeyDown, nudTamañoBuferPING.KeyDown, nudTiempoEsperaTRAZA.KeyDown, nudTtlTRAZA.KeyDown, nudSaltosTRAZA.KeyDown, nudTamañoBuferTRAZA.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.FindForm.SelectNextControl(sender, True, False, True, True)
        End Select
        On Error GoTo 0
    End Sub

    Private Sub btnRefrescarMiHostIp_Click(sender As Object, e As EventArgs) Handles btnRefrescarMiHostIp.Click
        txtMiHostIp.Text = strMensajes
        txtMiHostIp.Text &= vbNewLine & vbNewLine & "x:\> Ejecutando comando..."
        txtMiHostIp.Text &= vbNewLine & vbNewLine & DetallesHostPc()
    End Sub

    Private Sub btnFuenteMas_Click(sender As Object, e As EventArgs) Handles btnFuenteMas.Click
        On Error Resume Next
        ' The tab index decides which output box is changed: 0 for ping, 1 for trace, 2 for host
        ' details. Any other index does nothing.
        Select Case tbc.SelectedIndex
            Case 0
                Dim Fo As Font = txtResumenPING.Font
                ' Font is immutable, so a new Font one unit larger is built from the old font's
                ' family, style, unit and charset. The old font is then disposed.
                txtResumenPING.Font = New Font(Fo.FontFamily, Fo.Size + 1, Fo.Style, Fo.Unit, Fo.GdiCharSet)
                Fo.Dispose()
            Case 1
                Dim Fo As Font = txtResumenTRAZA.Font
                txtResumenTRAZA.Font = New Font(Fo.FontFamily, Fo.Size + 1, Fo.Style, Fo.Unit, Fo.GdiCharSet)
                Fo.Dispose()
            Case 2
                Dim Fo As Font = txtMiHostIp.Font
                txtMiHostIp.Font = New Font(Fo.FontFamily, Fo.Size + 1, Fo.Style, Fo.Unit, Fo.GdiCharSet)
                Fo.Dispose()
        End Select
        On Error GoTo 0
    End Sub

    Private Sub btnFuenteMenos_Click(sender As Object, e As EventArgs) Handles btnFuenteMenos.Click
        On Error Resume Next
        Select Case tbc.SelectedIndex
            Case 0
                Dim Fo As Font = txtResumenPING.Font
                ' Shrinks only while the result stays above 6.75. Example: 8.25 becomes 7.25, but
                ' 7.75 stays 7.75 because 6.75 is not greater than 6.75. The else branch rebuilds
                ' the font at its current size so the old one can still be disposed.
                If Fo.Size - 1 > 6.75 Then
                    txtResumenPING.Font = New Font(Fo.FontFamily, Fo.Size - 1, Fo.Style, Fo.Unit, Fo.GdiCharSet)
                Else
                    txtResumenPING.Font = New Font(Fo.FontFamily, Fo.Size, Fo.Style, Fo.Unit, Fo.GdiCharSet)
                End If
                Fo.Dispose()
            Case 1
                Dim Fo As Font = txtResumenTRAZA.Font
                If Fo.Size - 1 > 6.75 Then
                    txtResumenTRAZA.Font = New Font(Fo.FontFamily, Fo.Size - 1, Fo.Style, Fo.Unit, Fo.GdiCharSet)
                Else
                    txtResumenTRAZA.Font = New Font(Fo.FontFamily, Fo.Size, Fo.Style, Fo.Unit, Fo.GdiCharSet)
                End If
                Fo.Dispose()
            Case 2
                Dim Fo As Font = txtMiHostIp.Font
                If Fo.Size - 1 > 6.75 Then
                    txtMiHostIp.Font = New Font(Fo.FontFamily, Fo.Size - 1, Fo.Style, Fo.Unit, Fo.GdiCharSet)
                Else
                    txtMiHostIp.Font = New Font(Fo.FontFamily, Fo.Size, Fo.Style, Fo.Unit, Fo.GdiCharSet)
                End If
                Fo.Dispose()
        End Select
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Shows a static glossary of the ping and trace options in a message box.
    ''' </summary>
    Private Sub btnAyuda_Click(sender As Object, e As EventArgs) Handles btnAyuda.Click
        Dim mens As String
        mens = "PING: Verifica si un host o equipo remoto está disponible (conectado, en funcionamiento o activo) en la red." & vbNewLine & vbNewLine
        mens &= "TRAZA RUTA: Diagnóstico para la visualización de la ruta y la medición de retrasos en el tránsito de paquetes." & vbNewLine & vbNewLine
        mens &= "TIEMPO DE ESPERA: Tiempo de espera en milisegundos para esperar cada respuesta." & vbNewLine & vbNewLine
        mens &= "TAMAÑO DEL BÚFER: Tamaño de los paquetes que se envían en Bytes." & vbNewLine & vbNewLine
        mens &= "TTL/TVU(Tiempo de Vida Útil): Indica por cuántos nodos puede pasar un paquete antes de ser descartado por la red o devuelto a su origen, se mide en milisegundos. No puede ser mayor a 255." & vbNewLine
        mens &= vbTab & "*  32 se limita a un mismo sitio." & vbNewLine
        mens &= vbTab & "*  64 se limita a la misma región." & vbNewLine
        mens &= vbTab & "* 128 se limita a un mismo continente." & vbNewLine
        mens &= vbTab & "* 255 es libre." & vbNewLine & vbNewLine
        mens &= "NODO: Es el punto, momento o espacio en donde todos los elementos de una red que comparten las mismas características se vinculan e interactúan. En una red cada computadora constituye un nodo." & vbNewLine & vbNewLine
        mens &= "FRAGMENTAR: Convertir un paquete grandes que se envian en la red en paquetes más pequeños." & vbNewLine & vbNewLine
        MessageBox.Show(mens, "Ayuda", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Selecting seconds-to-milliseconds changes the unit label and clears both the input and the
    ''' last result. This stops a stale result from appearing under the new direction.
    ''' </summary>
    Private Sub rbtSegMili_CheckedChanged(sender As Object, e As EventArgs) Handles rbtSegMili.CheckedChanged
        lblTipoMedida.Text = "Seg"
        lblResultadoConversion.Text = ""
        txtValorConversion.Text = ""
    End Sub

    Private Sub rbtMiliSeg_CheckedChanged(sender As Object, e As EventArgs) Handles rbtMiliSeg.CheckedChanged
        lblTipoMedida.Text = "ms"
        lblResultadoConversion.Text = ""
        txtValorConversion.Text = ""
    End Sub

    ''' <summary>
    ''' Val reads only the leading numeric part and always uses a period as the decimal separator.
    ''' Example: "1.5s" gives 1.5, shown as 1500 ms, and "250" in the other direction gives 250 /
    ''' 1000 = 0.25 Seg. Empty input leaves the result blank.
    ''' </summary>
    Private Sub btnConvertir_Click(sender As Object, e As EventArgs) Handles btnConvertir.Click
        On Error Resume Next
        lblResultadoConversion.Text = ""
        If txtValorConversion.TextLength = 0 Then Exit Sub
        If rbtSegMili.Checked Then
            lblResultadoConversion.Text = Val(txtValorConversion.Text) * 1000 & " ms"
        Else
            lblResultadoConversion.Text = Val(txtValorConversion.Text) / 1000 & " Seg"
        End If
        On Error GoTo 0
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The three colour schemes are applied to all three output boxes at once. This one handles
    ''' ButtonClick of the split button, while the other two handle Click on menu items.
    ''' </summary>
    Private Sub tsmNegroBlanco_ButtonClick(sender As Object, e As EventArgs) Handles tsmNegroBlanco.ButtonClick
        txtResumenPING.BackColor = Color.Black
        txtResumenPING.ForeColor = Color.White
        txtResumenTRAZA.BackColor = Color.Black
        txtResumenTRAZA.ForeColor = Color.White
        txtMiHostIp.BackColor = Color.Black
        txtMiHostIp.ForeColor = Color.White
    End Sub

    Private Sub tsmAzulBlanco_Click(sender As Object, e As EventArgs) Handles tsmAzulBlanco.Click
        txtResumenPING.BackColor = Color.DarkBlue
        txtResumenPING.ForeColor = Color.White
        txtResumenTRAZA.BackColor = Color.DarkBlue
        txtResumenTRAZA.ForeColor = Color.White
        txtMiHostIp.BackColor = Color.DarkBlue
        txtMiHostIp.ForeColor = Color.White
    End Sub

    Private Sub tsmAzulAmarillo_Click(sender As Object, e As EventArgs) Handles tsmAzulAmarillo.Click
        txtResumenPING.BackColor = Color.DarkBlue
        txtResumenPING.ForeColor = Color.Yellow
        txtResumenTRAZA.BackColor = Color.DarkBlue
        txtResumenTRAZA.ForeColor = Color.Yellow
        txtMiHostIp.BackColor = Color.DarkBlue
        txtMiHostIp.ForeColor = Color.Yellow
    End Sub

    Private Sub btnCargarEquiposRed_Click(sender As Object, e As EventArgs) Handles btnCargarEquiposRed.Click
        Dim NumEquiposEncontrados As Integer = 0
        Dim NombreEquipoServidor As String = ""
        Dim Mensaje As String

        Mensaje = "Este proceso puede tardar algunos minutos." & " ¿Desea continuar?"
        ' Asks for confirmation first, because the enumeration is slow and blocks the form.
        If MessageBox.Show(Mensaje, "Buscar Servidores", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
        ActDesControles(False)
        lblNombresServidores.Text = "Red:"
        ' Passes lblMensaje as the status target and requests no SQL Express suffix. The expand
        ' option is taken from chkExpandir at the moment of the call.
        NumEquiposEncontrados = EquiposRed(tvwEquipos, lblMensaje, False, "", chkExpandir.Checked)
        ActDesControles(True)
        ' Root node count is the number of workgroups. The second number is the computer count
        ' returned by EquiposRed.
        lblNombresServidores.Text = String.Format("Grupos de Trabajo [{0}] Equipos en Red [{1}]:", tvwEquipos.Nodes.Count, NumEquiposEncontrados)
    End Sub

    Private Sub chkExpandir_CheckedChanged(sender As Object, e As EventArgs) Handles chkExpandir.CheckedChanged
        ' An empty tree is left untouched. Toggling the checkbox afterwards expands or collapses
        ' the whole existing tree.
        If tvwEquipos.Nodes.Count = 0 Then Exit Sub
        If chkExpandir.Checked Then
            tvwEquipos.ExpandAll()
        Else
            tvwEquipos.CollapseAll()
        End If
    End Sub

    ''' <summary>
    ''' Node level follows the tree EquiposRed builds: 0 is a workgroup, 1 a computer, 2 an address.
    ''' The chosen text is copied into the trace target field, and the selected icon depends on the
    ''' Tag set during loading.
    ''' </summary>
    Private Sub tvwEquipos_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvwEquipos.AfterSelect
        Try
            txtNombreIPRemotoTRAZA.Text = ""
            Select Case e.Node.Level
                Case 0
                    'Grupo de trabajo
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"
                Case 1
                    'Si es un equipo de red
                    txtNombreIPRemotoTRAZA.Text = tvwEquipos.SelectedNode.Text
                    If tvwEquipos.SelectedNode.Tag IsNot Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "pcc"
                    End If
                Case 2
                    'Si tiene Nombre
                    txtNombreIPRemotoTRAZA.Text = tvwEquipos.SelectedNode.Text
                    'Si es blanco
                    If tvwEquipos.SelectedNode.Parent.Tag IsNot Nothing Then
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipsc"
                    Else
                        tvwEquipos.SelectedNode.SelectedImageKey = "ipc"
                    End If
                ' EquiposRed creates only three levels, so this branch applies only to deeper
                ' nodes added elsewhere.
                Case Else
                    txtNombreIPRemotoTRAZA.Text = ""
                    tvwEquipos.SelectedNode.SelectedImageKey = "gtc"
            End Select
            ' Refresh redraws the tree so the new SelectedImageKey is shown immediately.
            tvwEquipos.Refresh()
        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine &
                            "Origen: " & ex.Source & " " & vbNewLine &
                            "Descripción: " & vbNewLine &
                            ex.Message,
                            "Error",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
