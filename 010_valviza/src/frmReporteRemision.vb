''' <summary>
''' Collects filters for the remision reports and prints one of four Crystal-style .rpt reports over
''' view_alm_remision. The radio buttons pick the report and attach only the article, client and
''' seller tab pages that report uses. The checkboxes switch each filter's inputs on or off. Leaving
''' a code box, or using its select button, fills the matching name box from the database. On print,
''' the user's Seleccionar permission is checked, then f_blnDatosCorrectos validates the inputs, and
''' f_strDonde turns the checked filters into a WHERE clause that goes to ImprimirReporte along with
''' readable range captions.
''' </summary>
Public Class frmReporteRemision
    Friend g_strReporte As String

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "FORMULARIO"

    Private Sub frmReporteRemision_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Resume Next lets the form finish loading even if an image key is missing from the shared
        ' image list.
        On Error Resume Next

        With mdisysfacturacion.img
            btnImprimir.Image = .Images.Item("imprimir2")
            btnCancelar.Image = .Images.Item("cerrar")
        End With

        ' Setting Parent to Nothing takes the tab page out of tbc, so it stays hidden until
        ' rbt_CheckedChanged attaches it to tbc again.
        tbpArticulo.Parent = Nothing
        tbpCliente.Parent = Nothing
        tbpVendedor.Parent = Nothing

        On Error GoTo 0
    End Sub

    Private Sub frmReporteRemision_closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

#End Region

#Region "FUNCIONES"

    ''' <summary>
    ''' Shows the article name for a code in the control passed as sender. The text is cleared
    ''' first, so an empty code or a code with no match leaves the name blank. f_blnDatosCorrectos
    ''' relies on that blank name to reject an unknown article.
    ''' </summary>
    Private Sub BuscarArticulo(ByVal strCodigo As String, ByVal sender As Object)
        Dim strSql As String
        Dim dtbConsulta As DataTable

        sender.text = ""
        If strCodigo.Length = 0 Then Exit Sub

        ' Single quotes are doubled so the code fits inside the SQL literal, e.g. A'1 becomes
        ' 'A''1'.
        strSql = "SELECT nom_articulo " & _
                 "FROM alm_articulo WHERE cod_articulo ='" & strCodigo.Replace("'", "''") & "'"

        dtbConsulta = f_dtDataTable(strSql, g_strConexion)
        With dtbConsulta
            If .Rows.Count > 0 Then
                sender.Text = .Rows(0).Item("nom_articulo")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Looks up a tercero by nit_ter, putting nom_ter in the target's Text and cod_ter in its Tag.
    ''' Both are reset to "" first, so a failed or empty lookup leaves them blank. Any exception is
    ''' reported through f_blnError and not rethrown.
    ''' </summary>
    Friend Sub BuscarTercero(ByVal strCodigo As String, ByVal sender As Object)
        Dim strSql As String
        Dim dtbConsulta As DataTable
        Try
            sender.text = ""
            sender.tag = ""
            If strCodigo.Length = 0 Then Exit Sub

            strSql = "SELECT cod_ter, nit_ter, nom_ter " & _
                       "FROM tercero WHERE nit_ter = '" & strCodigo.Replace("'", "''") & "'"

            dtbConsulta = f_dtDataTable(strSql, g_strConexion)
            With dtbConsulta
                If .Rows.Count > 0 Then
                    sender.Tag = .Rows(0).Item("cod_ter")
                    sender.Text = .Rows(0).Item("nom_ter")
                End If
            End With
        Catch ex As Exception
            f_blnError("")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. Each failing check shows a message, brings up the
    ''' tab holding the bad field, focuses that field and exits, leaving the default False as the
    ''' result.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If chkNumeroRemision.Checked Then
            If txtNumeroRemisionInicio.Text = "" Then
                MessageBox.Show("Debe ingresar el número inicial.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                txtNumeroRemisionInicio.Focus()
                Exit Function
            ElseIf txtNumeroRemisionFinal.Text = "" Then
                MessageBox.Show("Debe ingresar el número final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                txtNumeroRemisionFinal.Focus()
                Exit Function
            ElseIf txtNumeroRemisionInicio.Text = txtNumeroRemisionFinal.Text Then
                MessageBox.Show("Los números no deben ser iguales.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                txtNumeroRemisionFinal.Focus()
                Exit Function
            ElseIf f_Val(txtNumeroRemisionInicio.Text) > f_Val(txtNumeroRemisionFinal.Text) Then
                MessageBox.Show("El número inicial no debe ser mayor al final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                txtNumeroRemisionInicio.Focus()
                Exit Function
            End If
        End If

        If chkFechaCotizacion.Checked Then
            ' If either date fails f_blnFechaCorrecta, validation stops and returns False.
            If Not f_blnFechaCorrecta(mskFechaInicial, True) Then Exit Function
            If Not f_blnFechaCorrecta(mskFechaFinal, True) Then Exit Function

            ' CDate of the typed date gives midnight, and it is compared with Now, which includes
            ' the time, so today's date passes and any later day fails.
            If CDate(mskFechaInicial.Text) > Now Then
                MessageBox.Show("La fecha inicial no deben ser mayor que la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                mskFechaInicial.Focus()
                Exit Function
            ElseIf CDate(mskFechaFinal.Text) > Now Then
                MessageBox.Show("La fecha final no deben ser mayor que la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                mskFechaFinal.Focus()
                Exit Function
            ElseIf CDate(mskFechaInicial.Text) = CDate(mskFechaFinal.Text) Then
                MessageBox.Show("Las fechas no deben ser iguales.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                mskFechaFinal.Focus()
                Exit Function
            ElseIf CDate(mskFechaInicial.Text) > CDate(mskFechaFinal.Text) Then
                MessageBox.Show("La fecha inicial no debe ser mayor a la final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                mskFechaInicial.Focus()
                Exit Function
            End If
        End If

        ' The name box is filled only by a successful lookup, so a checked article filter with an
        ' unknown code is rejected here.
        If tbpArticulo IsNot Nothing Then
            If chkArticulo.Checked Then
                If txtArticulo.Text = "" Then
                    MessageBox.Show("Debe ingresar el artículo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpArticulo")
                    txtCodigoArticulo.Focus()
                    Exit Function
                End If
            End If
        End If

        If tbpCliente IsNot Nothing Then
            If chkCliente.Checked Then
                If txtCliente.Text = "" Then
                    MessageBox.Show("Debe ingresar el cliente.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpCliente")
                    txtIdentificacionCliente.Focus()
                    Exit Function
                End If
            End If
        End If

        If tbpVendedor IsNot Nothing Then
            If chkVendedor.Checked Then
                If txtVendedor.Text = "" Then
                    MessageBox.Show("Debe ingresar el vendedor.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpVendedor")
                    txtIdentificacionVendedor.Focus()
                    Exit Function
                End If
            End If
        End If

        ' Reached only when no earlier check has exited.
        f_blnDatosCorrectos = True
    End Function

    ''' <summary>
    ''' Detaches all three optional tabs and unchecks and clears their inputs. Without this, a
    ''' filter left checked under one report type would still reach f_strDonde after switching to a
    ''' report that hides its tab.
    ''' </summary>
    Private Sub LimpiarTabs()
        tbpArticulo.Parent = Nothing
        chkArticulo.Checked = False
        txtCodigoArticulo.Text = ""
        txtArticulo.Text = ""

        tbpCliente.Parent = Nothing
        chkCliente.Checked = False
        txtIdentificacionCliente.Text = ""
        txtCliente.Text = ""

        tbpVendedor.Parent = Nothing
        chkVendedor.Checked = False
        txtIdentificacionVendedor.Text = ""
        txtVendedor.Text = ""
    End Sub

#End Region

#Region "RADIOBUTTONS"

    ''' <summary>
    ''' Shared handler for the four report-type radios. It resets the optional tabs, then attaches
    ''' the ones for the sender's report: client report gets article and client, article summary
    ''' gets article, seller report gets client and seller, and plain Remisiones gets none. The
    ''' choice is made from the sender's lowercased Name, so renaming a radio button silently drops
    ''' its tabs.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtRemisiones.CheckedChanged, _
                                                                                                 rbtResumenArticulo.CheckedChanged, _
                                                                                                 rbtRemisionCliente.CheckedChanged, _
                                                                                                 rbtRemisionVendedor.CheckedChanged
        Try
            LimpiarTabs()
            Select Case sender.name.ToString.ToLower
                Case "rbtremisioncliente"
                    tbpArticulo.Parent = tbc
                    tbpCliente.Parent = tbc

                Case "rbtresumenarticulo"
                    tbpArticulo.Parent = tbc

                Case "rbtremisionvendedor"
                    tbpCliente.Parent = tbc
                    tbpVendedor.Parent = tbc
            End Select

        Catch ex As Exception
            f_blnError("")
        End Try
    End Sub

#End Region

#Region "CHECKBOX"

    Private Sub chkNumeroRemision_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNumeroRemision.CheckedChanged
        ' Both range boxes follow the checkbox through ActDes. Only the first call passes a
        ' control, the start box, as the third argument.
        ActDes(txtNumeroRemisionInicio, chkNumeroRemision.Checked, txtNumeroRemisionInicio, "Vacio", "Vacio")
        ActDes(txtNumeroRemisionFinal, chkNumeroRemision.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub chkFechaCotizacion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFechaCotizacion.CheckedChanged
        ActDes(mskFechaInicial, chkFechaCotizacion.Checked, mskFechaInicial, "Vacio", "Vacio")
        ActDes(mskFechaFinal, chkFechaCotizacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub chkArticulo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkArticulo.CheckedChanged
        ActDes(txtCodigoArticulo, chkArticulo.Checked, txtCodigoArticulo, "Vacio", "Vacio")
        ' The select button is enabled only while the article filter is checked, so a code can't
        ' be picked for an inactive filter.
        btnSeleccionarArticulo.Enabled = chkArticulo.Checked
    End Sub

    Private Sub chkCliente_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCliente.CheckedChanged
        ActDes(txtIdentificacionCliente, chkCliente.Checked, txtIdentificacionCliente, "Vacio", "Vacio")
        btnSeleccionarCliente.Enabled = chkCliente.Checked
    End Sub

    Private Sub chkVendedor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVendedor.CheckedChanged
        ActDes(txtIdentificacionVendedor, chkVendedor.Checked, txtIdentificacionVendedor, "Vacio", "Vacio")
        btnSeleccionarVendedor.Enabled = chkVendedor.Checked
    End Sub

#End Region

#Region "IMPRIMIR"

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    ''' <summary>
    ''' Builds the WHERE clause from the checked filters. The first condition starts with WHERE and
    ''' each later one is joined with AND. With nothing checked it returns "", so the report runs
    ''' unfiltered.
    ''' </summary>
    Private Function f_strDonde() As String
        Dim strDonde As String

        strDonde = ""
        ' Numbers are written with InvariantCulture, so a decimal separator is always a dot
        ' whatever the machine's regional settings, e.g. "WHERE num_remision BETWEEN 5 AND 12".
        If chkNumeroRemision.Checked Then strDonde = "WHERE num_remision BETWEEN " & f_Val(txtNumeroRemisionInicio.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND " & f_Val(txtNumeroRemisionFinal.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)

        If chkFechaCotizacion.Checked Then
            If strDonde <> "" Then
                strDonde = strDonde & " AND "
            Else
                strDonde = strDonde & " WHERE "
            End If
            ' Dates are sent as yyyyMMdd string literals, a format that doesn't depend on the
            ' server's date settings.
            strDonde = strDonde & "fec_remision BETWEEN '" & Format(CDate(mskFechaInicial.Text), "yyyyMMdd") & _
                       "' AND '" & Format(CDate(mskFechaFinal.Text), "yyyyMMdd") & "' "
        End If

        If tbpArticulo IsNot Nothing Then
            If chkArticulo.Checked Then
                If strDonde <> "" Then
                    strDonde = strDonde & " AND "
                Else
                    strDonde = strDonde & " WHERE "
                End If
                ' Filters on the article code typed in the box, not on the looked-up name. Quotes
                ' are doubled as in BuscarArticulo.
                strDonde = strDonde & "cod_articulo = '" & txtCodigoArticulo.Text.Replace("'", "''") & "'"
            End If
        End If

        If tbpCliente IsNot Nothing Then
            If chkCliente.Checked Then
                If strDonde <> "" Then
                    strDonde = strDonde & " AND "
                Else
                    strDonde = strDonde & " WHERE "
                End If
                ' Client and seller filters use the identification (nit) typed in the box, not the
                ' cod_ter kept in the name box's Tag.
                strDonde = strDonde & "nit_cliente ='" & txtIdentificacionCliente.Text.Replace("'", "''") & "'"
            End If
        End If

        If tbpVendedor IsNot Nothing Then
            If chkVendedor.Checked Then
                If strDonde <> "" Then
                    strDonde = strDonde & " AND "
                Else
                    strDonde = strDonde & " WHERE "
                End If
                strDonde = strDonde & "nit_vendedor ='" & txtIdentificacionVendedor.Text.Replace("'", "''") & "'"
            End If
        End If

        f_strDonde = strDonde
    End Function

    ''' <summary>
    ''' The order matters: permission first (without it the form closes), then validation, then
    ''' captions, and only then the report call. If no radio is checked, nothing is printed.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Dim strNumero As String
        Dim strFecha As String
        Dim p_udtPermisos As clsPermiso

        p_udtPermisos = f_Permiso("Seleccionar", mdlVariable.REPORTES, g_strConexion)
        If Not p_udtPermisos.PermisoSelect Then
            Close()
            Exit Sub
        End If

        strNumero = ""
        strFecha = ""

        If Not f_blnDatosCorrectos() Then Exit Sub

        ' Readable range captions passed to the titled reports; each stays "" when its filter is
        ' off.
        If chkNumeroRemision.Checked Then strNumero = "Desde: " & txtNumeroRemisionInicio.Text & "   -   Hasta: " & txtNumeroRemisionFinal.Text
        If chkFechaCotizacion.Checked Then strFecha = "Desde: " & mskFechaInicial.Text & "   -   Hasta: " & mskFechaFinal.Text
        If rbtRemisiones.Checked Then
            ' The plain report call takes an empty title and no range captions, unlike the three
            ' calls below.
            ImprimirReporte("view_alm_remision", "Remision.rpt", mdlVariable.REPORTES, "", f_strDonde, True)
        ElseIf rbtRemisionCliente.Checked Then
            ImprimirReporte("view_alm_remision", "Remision_Cliente.rpt", mdlVariable.REPORTES, "Remisión por Cliente", strNumero, strFecha, f_strDonde, True)
        ElseIf rbtResumenArticulo.Checked Then
            ImprimirReporte("view_alm_remision", "Remision_Articulo.rpt", mdlVariable.REPORTES, "Remisión por Artículo", strNumero, strFecha, f_strDonde, True)
        ElseIf rbtRemisionVendedor.Checked Then
            ImprimirReporte("view_alm_remision", "Remision_Vendedor_Resumen.rpt", mdlVariable.REPORTES, "Remisión por Vendedor", strNumero, strFecha, f_strDonde, True)
        End If
    End Sub

#End Region

#Region "SELECCIONAR ARTICULO"

    ''' <summary>
    ''' Refreshes the article name whenever focus leaves the code box, so the name always matches
    ''' the typed code.
    ''' </summary>
    Private Sub txtCodigoArticulo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoArticulo.Leave
        BuscarArticulo(txtCodigoArticulo.Text, txtArticulo)
    End Sub

    Private Sub btnSeleccionarArticulo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarArticulo.Click
        ' The lookup runs after SeleccionarArticulo, so the name box shows whatever code the box
        ' holds once the selection returns.
        SeleccionarArticulo(txtCodigoArticulo.Text)
        BuscarArticulo(txtCodigoArticulo.Text, txtArticulo)
    End Sub

#End Region

#Region "SELECCIONAR CLIENTE"

    Private Sub txtIdentificacionCliente_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacionCliente.Leave
        BuscarTercero(txtIdentificacionCliente.Text, txtCliente)
    End Sub

    Private Sub btnSeleccionarCliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCliente.Click
        ' Same flow as the article button. The flag passed to SeleccionarTercero is True here and
        ' False for the seller.
        SeleccionarTercero(txtIdentificacionCliente.Text, True)
        BuscarTercero(txtIdentificacionCliente.Text, txtCliente)
    End Sub

#End Region

#Region "SELECCIONAR VENDEDOR"

    Private Sub txtIdentificacionVendedor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacionVendedor.Leave
        BuscarTercero(txtIdentificacionVendedor.Text, txtVendedor)
    End Sub

    Private Sub btnSeleccionarVendedor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarVendedor.Click
        ' The seller name is looked up with the same tercero query as the client, matched on
        ' nit_ter.
        SeleccionarTercero(txtIdentificacionVendedor.Text, False)
        BuscarTercero(txtIdentificacionVendedor.Text, txtVendedor)
    End Sub

#End Region

End Class
