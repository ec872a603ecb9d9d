' Collects filters for a set of quotation reports and prints the chosen one. Choosing a report
' with a radio button decides which of the article, client and seller tab pages appear. Each
' filter's check box turns its fields on or off. Leaving a code or identification box looks up its
' name in the database and shows it beside the box. On print, the form checks permission,
' validates through f_blnDatosCorrectos, builds the WHERE clause in f_strDonde and passes it with
' the report file to ImprimirReporte.
Option Strict Off
Option Explicit On

Public Class frmReporteCotizacion
    Friend g_strReporte As String
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub frmReporteCotizacion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors are ignored here so that a missing image key does not stop the form from loading;
        ' error handling is restored at the end.
        On Error Resume Next
        With mdisysfacturacion.img
            btnImprimir.Image = .Images.Item("imprimir2")
            btnCancelar.Image = .Images.Item("cerrar")
        End With
        ' Pages are hidden by detaching them from the tab control, so only the base tab shows
        ' until a report is chosen.
        tbpArticulo.Parent = Nothing
        tbpCliente.Parent = Nothing
        tbpVendedor.Parent = Nothing
        On Error GoTo 0
    End Sub
    Private Sub frmReporteCotizacion_closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Clears the target's text first, so an empty or unknown code always leaves the name box
    ''' blank. The target is late-bound, so any control with a Text property can be passed.
    ''' </summary>
    Private Sub BuscarArticulo(ByVal strCodigo As String, ByVal sender As Object)
        sender.text = ""
        If (strCodigo.Length = 0) Then
            Exit Sub
        End If
        Dim strSQL As String
        ' Doubling single quotes keeps the code inside the SQL literal; for example O'B becomes
        ' 'O''B'.
        strSQL = "SELECT nom_articulo FROM alm_articulo WHERE cod_articulo ='" + strCodigo.Replace("'", "''") + "'"
        Dim dt As DataTable = SqlS.f_dtDataTable(strSQL, g_strConexion)
        With dt
            ' Only the first matching row is used; with no match the name stays blank, which
            ' f_blnDatosCorrectos then rejects.
            If .Rows.Count() > 0 Then
                sender.Text = .Rows(0).Item("nom_articulo")
            End If
        End With
    End Sub
    ''' <summary>
    ''' Finds a third party by identification number. It puts the internal code in the target's Tag
    ''' and the name in its Text, and clears both before the search. Any exception goes to
    ''' f_blnError, leaving the target cleared.
    ''' </summary>
    Friend Sub BuscarTercero(ByVal strCodigo As String, ByVal sender As Object)
        Try
            sender.text = ""
            sender.tag = ""
            If (strCodigo.Length = 0) Then
                Exit Sub
            End If
            Dim strSQL As String
            strSQL = "SELECT cod_ter, nit_ter, nom_ter FROM tercero WHERE nit_ter = '" + strCodigo.Replace("'", "''") + "'"
            Dim dt As DataTable = SqlS.f_dtDataTable(strSQL, g_strConexion)
            With dt
                If .Rows.Count() > 0 Then
                    sender.Tag = .Rows(0).Item("cod_ter")
                    sender.Text = .Rows(0).Item("nom_ter")
                End If
            End With
        Catch ex As Exception
            Dim strError As String = ""
            Call f_blnError(strError)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when every enabled filter is valid. Each failed check shows a message,
    ''' moves to the page holding the field, focuses it and exits; the function result is then
    ''' False, its default value.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If chkNumeroCotizacion.Checked Then
            If txtNumeroCotizacionInicial.Text = "" Then
                MessageBox.Show("Debe ingresar el número inicial.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Number and date fields are on the first tab, so the user is sent there when one
                ' of them fails.
                If Me.tbc.SelectedIndex <> 0 Then
                    Me.tbc.SelectedIndex = 0
                End If
                txtNumeroCotizacionInicial.Focus()
                Exit Function
            End If
            If txtNumeroCotizacionFinal.Text = "" Then
                MessageBox.Show("Debe ingresar el número final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If Me.tbc.SelectedIndex <> 0 Then
                    Me.tbc.SelectedIndex = 0
                End If
                txtNumeroCotizacionFinal.Focus()
                Exit Function
            End If
            ' The texts are compared before any numeric conversion, so identical input is rejected
            ' even when f_Val would also make it equal.
            If txtNumeroCotizacionInicial.Text = txtNumeroCotizacionFinal.Text Then
                MessageBox.Show("Los números no deben ser iguales.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If Me.tbc.SelectedIndex <> 0 Then
                    Me.tbc.SelectedIndex = 0
                End If
                txtNumeroCotizacionFinal.Focus()
                Exit Function
            End If
            ' This is a numeric comparison through f_Val, so "10" against "9" counts as 10 greater
            ' than 9 and is rejected, though the two texts differ.
            If f_Val(txtNumeroCotizacionInicial.Text) > f_Val(txtNumeroCotizacionFinal.Text) Then
                MessageBox.Show("El número inicial no debe ser mayor al final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If Me.tbc.SelectedIndex <> 0 Then
                    Me.tbc.SelectedIndex = 0
                End If
                txtNumeroCotizacionInicial.Focus()
                Exit Function
            End If
        End If

        If chkFechaCotizacion.Checked Then
            ' Both dates must pass f_blnFechaCorrecta before the CType conversions below, which
            ' would otherwise fail on unparsable text.
            If Not f_blnFechaCorrecta(mskFechaInicial, True) Then
                Exit Function
            End If
            If Not f_blnFechaCorrecta(mskFechaFinal, True) Then
                Exit Function
            End If
            If CType(mskFechaInicial.Text, Date) > Now Then
                MessageBox.Show("La fecha inicial no deben ser mayor que la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If Me.tbc.SelectedIndex <> 0 Then
                    Me.tbc.SelectedIndex = 0
                End If
                mskFechaInicial.Focus()
                Exit Function
            End If
            If CType(mskFechaFinal.Text, Date) > Now Then
                MessageBox.Show("La fecha final no deben ser mayor que la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If Me.tbc.SelectedIndex <> 0 Then
                    Me.tbc.SelectedIndex = 0
                End If
                mskFechaFinal.Focus()
                Exit Function
            End If
            ' Equal dates are rejected, so a date range always covers at least two distinct days.
            If CType(mskFechaInicial.Text, Date) = CType(mskFechaFinal.Text, Date) Then
                MessageBox.Show("Las fechas no deben ser iguales.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If Me.tbc.SelectedIndex <> 0 Then
                    Me.tbc.SelectedIndex = 0
                End If
                mskFechaFinal.Focus()
                Exit Function
            End If
            If CType(mskFechaInicial.Text, Date) > CType(mskFechaFinal.Text, Date) Then
                MessageBox.Show("La fecha inicial no debe ser mayor a la final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If Me.tbc.SelectedIndex <> 0 Then
                    Me.tbc.SelectedIndex = 0
                End If
                mskFechaInicial.Focus()
                Exit Function
            End If

        End If
        ' Hidden pages always have their check box cleared by LimpiarTabs, so a filter on a
        ' detached page is skipped by the Checked test.
        If tbpArticulo IsNot Nothing Then
            If chkArticulo.Checked Then
                ' The name box is checked, not the code box: it is filled only when the lookup
                ' found a row, so this rejects codes that do not exist.
                If txtArticulo.Text = "" Then
                    MessageBox.Show("Debe ingresar el artículo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.tbc.SelectTab("tbpArticulo")
                    txtCodigoArticulo.Focus()
                    Exit Function
                End If
            End If
        End If
        If tbpCliente IsNot Nothing Then
            If chkCliente.Checked Then
                If txtCliente.Text = "" Then
                    MessageBox.Show("Debe ingresar el cliente.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.tbc.SelectTab("tbpCliente")
                    txtIdentificacionCliente.Focus()
                    Exit Function
                End If
            End If
        End If
        If tbpVendedor IsNot Nothing Then
            If chkVendedor.Checked Then
                If txtVendedor.Text = "" Then
                    MessageBox.Show("Debe ingresar el vendedor.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.tbc.SelectTab("tbpVendedor")
                    txtIdentificacionVendedor.Focus()
                    Exit Function
                End If
            End If
        End If

        f_blnDatosCorrectos = True
    End Function
    ''' <summary>
    ''' Detaches all three optional pages and resets their filters. Clearing each check box raises
    ''' its CheckedChanged handler, which turns the related fields and select buttons off.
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
    ''' <summary>
    ''' CheckedChanged fires for the radio button being unchecked as well as the one being checked,
    ''' so this runs twice per switch. Because it always starts from LimpiarTabs and the last call
    ''' comes from the newly checked button, the final pages match that button.
    ''' </summary>
    Private Sub rbt_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbtCotizacion.CheckedChanged, _
                                                                                     rbtResumenArticulo.CheckedChanged, _
                                                                                     rbtArticuloCotizacion.CheckedChanged, _
                                                                                     rbtCotizacionVendedor.CheckedChanged, _
                                                                                     rbtCotizacionCliente.CheckedChanged
        Try
            LimpiarTabs()
            ' The sender is matched by control name in lower case. rbtCotizacion has no case, so
            ' that report shows no optional pages.
            Select Case sender.name.ToString().ToLower()
                Case "rbtcotizacioncliente"
                    tbpCliente.Parent = Me.tbc
                Case "rbtresumenarticulo"
                    tbpArticulo.Parent = Me.tbc
                Case "rbtarticulocotizacion"
                    ' Pages are attached in this order, which sets their order in the tab control.
                    tbpArticulo.Parent = Me.tbc
                    tbpCliente.Parent = Me.tbc
                Case "rbtcotizacionvendedor"
                    tbpCliente.Parent = Me.tbc
                    tbpVendedor.Parent = Me.tbc
            End Select
        Catch ex As Exception
            Dim strError As String = ""
            Call f_blnError(strError)
        End Try
    End Sub

    Private Sub chkNumeroCotizacion_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkNumeroCotizacion.CheckedChanged
        ' Both range fields follow the one check box; only the first call passes a control as the
        ' third argument.
        ActDes(txtNumeroCotizacionInicial, chkNumeroCotizacion.Checked, txtNumeroCotizacionInicial, "Vacio", "Vacio")
        ActDes(txtNumeroCotizacionFinal, chkNumeroCotizacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub chkFechaCotizacion_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkFechaCotizacion.CheckedChanged
        ActDes(mskFechaInicial, chkFechaCotizacion.Checked, mskFechaInicial, "Vacio", "Vacio")
        ActDes(mskFechaFinal, chkFechaCotizacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub chkArticulo_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkArticulo.CheckedChanged
        ActDes(txtCodigoArticulo, chkArticulo.Checked, txtCodigoArticulo, "Vacio", "Vacio")
        ' The selection button is enabled together with the code field, so the picker cannot be
        ' used while the filter is off.
        btnSeleccionarArticulo.Enabled = chkArticulo.Checked
    End Sub

    Private Sub chkCliente_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkCliente.CheckedChanged
        ActDes(txtIdentificacionCliente, chkCliente.Checked, txtIdentificacionCliente, "Vacio", "Vacio")
        btnSeleccionarCliente.Enabled = chkCliente.Checked
    End Sub

    Private Sub chkVendedor_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkVendedor.CheckedChanged
        ActDes(txtIdentificacionVendedor, chkVendedor.Checked, txtIdentificacionVendedor, "Vacio", "Vacio")
        btnSeleccionarVendedor.Enabled = chkVendedor.Checked
    End Sub
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the WHERE clause from the enabled filters; with none it returns an empty string. The
    ''' first condition adds WHERE and each later one adds AND. For example, numbers 5 to 9 plus
    ''' article A1 give "WHERE num_cotizacion BETWEEN 5 AND 9 AND cod_articulo = 'A1'".
    ''' </summary>
    Private Function f_strDonde() As String
        Dim strDonde As String = ""

        If chkNumeroCotizacion.Checked Then
            ' Invariant culture keeps the decimal separator a period whatever the regional
            ' settings, so the number stays valid SQL.
            strDonde = "WHERE num_cotizacion BETWEEN " & f_Val(txtNumeroCotizacionInicial.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                        " AND " & f_Val(txtNumeroCotizacionFinal.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        If chkFechaCotizacion.Checked Then
            If strDonde <> "" Then
                strDonde = strDonde + " AND "
            Else
                strDonde = strDonde + " WHERE "
            End If
            ' Dates are written as quoted yyyyMMdd text. The CType conversions depend on
            ' f_blnDatosCorrectos having already accepted both fields.
            strDonde = strDonde & "fec_cotizacion BETWEEN '" & Format(CType(mskFechaInicial.Text, Date), "yyyyMMdd") & _
                       "' AND '" & Format(CType(mskFechaFinal.Text, Date), "yyyyMMdd") & "' "
        End If
        If tbpArticulo IsNot Nothing Then
            If chkArticulo.Checked Then
                If strDonde <> "" Then
                    strDonde = strDonde + " AND "
                Else
                    strDonde = strDonde + " WHERE "
                End If
                strDonde = strDonde & "cod_articulo = '" & txtCodigoArticulo.Text.Replace("'", "''") & "'"
            End If
        End If
        If tbpCliente IsNot Nothing Then
            If chkCliente.Checked Then
                If strDonde <> "" Then
                    strDonde = strDonde + " AND "
                Else
                    strDonde = strDonde + " WHERE "
                End If
                ' The client and seller filters use the typed identification number, not the code
                ' that BuscarTercero stores in Tag.
                strDonde = strDonde & "nit_cliente ='" & txtIdentificacionCliente.Text.Replace("'", "''") & "'"
            End If
        End If
        If tbpVendedor IsNot Nothing Then
            If chkVendedor.Checked Then
                If strDonde <> "" Then
                    strDonde = strDonde + " AND "
                Else
                    strDonde = strDonde + " WHERE "
                End If
                strDonde = strDonde & "nit_vendedor ='" & txtIdentificacionVendedor.Text.Replace("'", "''") & "'"
            End If
        End If
        ' The articles-in-quotation report always adds this status condition, even when no other
        ' filter is on.
        If rbtArticuloCotizacion.Checked Then
            If strDonde <> "" Then
                strDonde = strDonde + " AND "
            Else
                strDonde = strDonde + " WHERE "
            End If
            strDonde = strDonde + " est_cotizacion= 'S'"
        End If

        Return strDonde
    End Function
    Private Sub btnImprimir_Click(sender As Object, e As System.EventArgs) Handles btnImprimir.Click
        ' A user without select permission on the quotation module has the form closed before any
        ' validation.
        If Not SqlS.f_Permiso("Seleccionar", SysModulos.eModulos.Cotizacion, g_strConexion).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
        Dim strNumeroCotizacion As String = ""
        Dim strFechaCotizacion As String = ""
        If Not f_blnDatosCorrectos() Then
            Exit Sub
        End If
        ' The range captions stay empty when their filter is off, so the report header shows
        ' nothing for them.
        If chkNumeroCotizacion.Checked = True Then
            strNumeroCotizacion = "Desde: " & txtNumeroCotizacionInicial.Text & "   -   Hasta: " & txtNumeroCotizacionFinal.Text
        End If
        If chkFechaCotizacion.Checked = True Then
            strFechaCotizacion = "Desde: " & mskFechaInicial.Text & "   -   Hasta: " & mskFechaFinal.Text
        End If
        ' Only one report is printed. The plain quotation report gets no title or range captions,
        ' only the WHERE clause. f_strDonde is called here, after validation has passed.
        If rbtCotizacion.Checked = True Then
            Call ImprimirReporte("view_alm_cotizacion", "Cotizacion.rpt", SysModulos.eModulos.Cotizacion, "", f_strDonde, True)
        ElseIf rbtCotizacionCliente.Checked = True Then
            Call ImprimirReporte("view_alm_cotizacion", "Cotizacion_Cliente.rpt", SysModulos.eModulos.Cotizacion, "Cotización por Cliente", strNumeroCotizacion, strFechaCotizacion, f_strDonde, True)
        ElseIf rbtResumenArticulo.Checked = True Then
            Call ImprimirReporte("view_alm_cotizacion", "Cotizacion_Articulo.rpt", SysModulos.eModulos.Cotizacion, "Cotización por Artículo", strNumeroCotizacion, strFechaCotizacion, f_strDonde, True)
        ElseIf rbtArticuloCotizacion.Checked = True Then
            Call ImprimirReporte("view_alm_cotizacion", "Articulo_Cotizacion.rpt", SysModulos.eModulos.Cotizacion, "Artículos en Cotización", strNumeroCotizacion, strFechaCotizacion, f_strDonde, True)
        ElseIf rbtCotizacionVendedor.Checked = True Then
            Call ImprimirReporte("view_alm_cotizacion", "Cotizacion_Vendedor_Resumen.rpt", SysModulos.eModulos.Cotizacion, "Cotización por Vendedor", strNumeroCotizacion, strFechaCotizacion, f_strDonde, True)
        End If
    End Sub

    Private Sub txtCodigoArticulo_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoArticulo.Leave
        ' Looking up on leave keeps the name box in step with whatever code was typed, including
        ' clearing it when the code is erased.
        Call BuscarArticulo(txtCodigoArticulo.Text, txtArticulo)
    End Sub

    Private Sub btnSeleccionarArticulo_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarArticulo.Click
        ' The current code is passed to the picker, and the name is looked up again afterwards
        ' from whatever code is then in the box.
        SeleccionarArticulo(txtCodigoArticulo.Text)
        BuscarArticulo(txtCodigoArticulo.Text, txtArticulo)
    End Sub

    Private Sub txtIdentificacionCliente_Leave(sender As Object, e As System.EventArgs) Handles txtIdentificacionCliente.Leave
        Call BuscarTercero(txtIdentificacionCliente.Text, txtCliente)
    End Sub

    Private Sub btnSeleccionarCliente_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCliente.Click
        ' Client and seller share the same third-party picker and lookup; only the Boolean
        ' argument differs, True here and False for the seller.
        SeleccionarTercero(txtIdentificacionCliente.Text, True)
        BuscarTercero(txtIdentificacionCliente.Text, txtCliente)
    End Sub

    Private Sub txtIdentificacionVendedor_Leave(sender As Object, e As System.EventArgs) Handles txtIdentificacionVendedor.Leave
        Call BuscarTercero(txtIdentificacionVendedor.Text, txtVendedor)
    End Sub

    Private Sub btnSeleccionarVendedor_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarVendedor.Click
        ' As with the client, the seller's name is refreshed from the identification box after the
        ' picker closes.
        SeleccionarTercero(txtIdentificacionVendedor.Text, False)
        BuscarTercero(txtIdentificacionVendedor.Text, txtVendedor)
    End Sub
End Class
