''' <summary>
''' Lets the user pick one of five quotation reports, set optional filters and print the chosen
''' report from the view_alm_cotizacion view. Each report radio button decides which filter tabs
''' (article, client, seller) are attached to the tab control, and every filter has a check box that
''' switches its inputs on or off. Leaving a code box, or using its selector button, looks the code
''' up in the database and shows the matching name. Printing checks permission, then validates the
''' checked filters in f_blnDatosCorrectos, then builds a WHERE clause in f_strDonde and passes it
''' to ImprimirReporte with the report file and captions.
''' </summary>
Public Class frmReporteCotizacionp
    Friend g_strReporte As String

    ''' <summary>
    ''' Disposes the form as soon as it closes, which releases its controls and images.
    ''' </summary>
    Private Sub frmReporteCotizacionp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors are ignored from here on, so a missing image list or image key cannot stop the
        ' form from loading; the tabs below are still detached.
        On Error Resume Next 'Errores detectado por el tiempo del sistema
        With mdisysfacturacion.img
            Me.btnImprimir.Image = .Images.Item("imprimir2")
            Me.btnCancelar.Image = .Images.Item("cerrar")
        End With
        ' All three filter tabs start detached, so no filter tab shows until a report radio button
        ' attaches it in rbt_CheckedChanged.
        Me.tbpArticulo.Parent = Nothing
        Me.tbpCliente.Parent = Nothing
        Me.tbpVendedor.Parent = Nothing
        On Error GoTo 0
    End Sub

    Private Sub frmReporteCotizacionp_closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the article name for a code into the target box, which is late-bound as Object. The
    ''' box is cleared first, so an empty code or a code with no match leaves it blank.
    ''' f_blnDatosCorrectos relies on a blank name box to mean that no valid article was entered.
    ''' </summary>
    Private Sub BuscarArticulo(ByVal strCodigo As String, ByVal sender As Object)
        Dim strSql As String, dt As DataTable

        sender.text = ""
        If strCodigo.Length = 0 Then Exit Sub

        ' Each quote in the code is doubled so it stays inside the SQL literal: a code of A'1
        ' becomes 'A''1'.
        strSql = "SELECT nom_articulo FROM alm_articulo WHERE cod_articulo ='" & Replace(strCodigo, "'", "''") & "'"
        dt = SqlS.f_dtDataTable(strSql, g_strConexion)
        With dt
            If .Rows.Count > 0 Then
                sender.Text = .Rows(0).Item("nom_articulo")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Finds a third party by identification number (nit_ter). It puts cod_ter in the target's Tag
    ''' and nom_ter in its Text, and clears both first so a miss leaves them empty. The client and
    ''' seller boxes both use this method. Any exception goes to f_blnError and is not rethrown.
    ''' </summary>
    Friend Sub BuscarTercero(ByVal strCodigo As String, ByVal sender As Object)
        Try
            Dim strSql As String, dt As DataTable
            sender.text = "" : sender.tag = ""

            If strCodigo.Length = 0 Then Exit Sub
            strSql = "SELECT cod_ter, nit_ter, nom_ter FROM tercero WHERE nit_ter = '" & Replace(strCodigo, "'", "''") & "'"
            dt = SqlS.f_dtDataTable(strSql, g_strConexion)
            With dt
                If .Rows.Count > 0 Then
                    sender.Tag = .Rows(0).Item("cod_ter")
                    sender.Text = .Rows(0).Item("nom_ter")
                End If
            End With
        Catch ex As Exception
            Call f_blnError("")
        End Try
    End Sub

    ''' <summary>
    ''' Checks each enabled filter in a fixed order. The first failure shows a message, switches to
    ''' the tab that holds the bad field, focuses it and returns False. The function returns True
    ''' only if every checked filter passes.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        f_blnDatosCorrectos = False

        With Me
            If .chkNumeroCotizacion.Checked = True Then
                If .txtNumeroCotizacionInicial.Text = "" Then
                    MessageBox.Show("Debe ingresar el número inicial.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If Me.tbc.SelectedIndex <> 0 Then Me.tbc.SelectedIndex = 0
                    .txtNumeroCotizacionInicial.Focus()
                    Exit Function
                ElseIf .txtNumeroCotizacionFinal.Text = "" Then
                    MessageBox.Show("Debe ingresar el número final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If Me.tbc.SelectedIndex <> 0 Then Me.tbc.SelectedIndex = 0
                    .txtNumeroCotizacionFinal.Focus()
                    Exit Function
                ' This test compares the raw text, so "5" and "05" get past it. The numeric test
                ' below then treats them as equal, so neither check rejects that pair.
                ElseIf .txtNumeroCotizacionInicial.Text = .txtNumeroCotizacionFinal.Text Then
                    MessageBox.Show("Los números no deben ser iguales.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If Me.tbc.SelectedIndex <> 0 Then Me.tbc.SelectedIndex = 0
                    .txtNumeroCotizacionFinal.Focus()
                    Exit Function
                ElseIf (f_Val(.txtNumeroCotizacionInicial.Text) > f_Val(.txtNumeroCotizacionFinal.Text)) Then
                    MessageBox.Show("El número inicial no debe ser mayor al final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If Me.tbc.SelectedIndex <> 0 Then Me.tbc.SelectedIndex = 0
                    .txtNumeroCotizacionInicial.Focus()
                    Exit Function
                End If
            End If

            If .chkFechaCotizacion.Checked = True Then
                ' f_blnFechaCorrecta runs on both masks before any CDate call, so the conversions
                ' below only see text it has accepted.
                If Not f_blnFechaCorrecta(.mskFechaInicial, True) Then Exit Function
                If Not f_blnFechaCorrecta(.mskFechaFinal, True) Then Exit Function

                ' Now() includes the time of day, so a date of today is not later than Now() and
                ' passes this check.
                If CDate(.mskFechaInicial.Text) > Now() Then
                    MessageBox.Show("La fecha inicial no deben ser mayor que la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If Me.tbc.SelectedIndex <> 0 Then Me.tbc.SelectedIndex = 0
                    .mskFechaInicial.Focus()
                    Exit Function
                ElseIf CDate(.mskFechaFinal.Text) > Now() Then
                    MessageBox.Show("La fecha final no deben ser mayor que la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If Me.tbc.SelectedIndex <> 0 Then Me.tbc.SelectedIndex = 0
                    .mskFechaFinal.Focus()
                    Exit Function
                ElseIf CDate(.mskFechaInicial.Text) = CDate(.mskFechaFinal.Text) Then
                    MessageBox.Show("Las fechas no deben ser iguales.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If Me.tbc.SelectedIndex <> 0 Then Me.tbc.SelectedIndex = 0
                    .mskFechaFinal.Focus()
                    Exit Function
                ElseIf CDate(.mskFechaInicial.Text) > CDate(.mskFechaFinal.Text) Then
                    MessageBox.Show("La fecha inicial no debe ser mayor a la final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If Me.tbc.SelectedIndex <> 0 Then Me.tbc.SelectedIndex = 0
                    .mskFechaInicial.Focus()
                    Exit Function
                End If
            End If

            ' The article, client and seller checks look only at the name box. That box is filled
            ' by the lookup, so it is empty when the code was never looked up or had no match.
            If Me.tbpArticulo IsNot Nothing Then
                If .chkArticulo.Checked = True Then
                    If .txtArticulo.Text = "" Then
                        MessageBox.Show("Debe ingresar el artículo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.tbc.SelectTab("tbpArticulo")
                        .txtCodigoArticulo.Focus()
                        Exit Function
                    End If
                End If
            End If

            If Me.tbpCliente IsNot Nothing Then
                If .chkCliente.Checked = True Then
                    If .txtCliente.Text = "" Then
                        MessageBox.Show("Debe ingresar el cliente.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.tbc.SelectTab("tbpCliente")
                        .txtIdentificacionCliente.Focus()
                        Exit Function
                    End If
                End If
            End If

            If Me.tbpVendedor IsNot Nothing Then
                If .chkVendedor.Checked = True Then
                    If .txtVendedor.Text = "" Then
                        MessageBox.Show("Debe ingresar el vendedor.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.tbc.SelectTab("tbpVendedor")
                        .txtIdentificacionVendedor.Focus()
                        Exit Function
                    End If
                End If
            End If
        End With

        f_blnDatosCorrectos = True
    End Function

    ''' <summary>
    ''' Detaches every filter tab and resets its check box, code box and name box. Unchecking each
    ''' box also raises its CheckedChanged handler, so no filter from a previous report type carries
    ''' over into the query.
    ''' </summary>
    Private Sub LimpiarTabs()
        Me.tbpArticulo.Parent = Nothing
        Me.chkArticulo.Checked = False
        Me.txtCodigoArticulo.Text = ""
        Me.txtArticulo.Text = ""

        Me.tbpCliente.Parent = Nothing
        Me.chkCliente.Checked = False
        Me.txtIdentificacionCliente.Text = ""
        Me.txtCliente.Text = ""

        Me.tbpVendedor.Parent = Nothing
        Me.chkVendedor.Checked = False
        Me.txtIdentificacionVendedor.Text = ""
        Me.txtVendedor.Text = ""
    End Sub

    ''' <summary>
    ''' Handles all five report radio buttons. It keys on the sender's name and does not test
    ''' Checked, so it runs for the button being unchecked as well as the one being checked. Each
    ''' run first clears every tab, then attaches only the tabs for the sender's report.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCotizacion.CheckedChanged, rbtArticuloCotizacion.CheckedChanged, rbtCotizacionCliente.CheckedChanged, rbtCotizacionVendedor.CheckedChanged, rbtResumenArticulo.CheckedChanged
        Try
            Call LimpiarTabs()
            ' No case exists for rbtCotizacion, so that report leaves every filter tab detached
            ' and offers only the number and date filters.
            Select Case sender.name.ToString.ToLower
                Case "rbtcotizacioncliente"
                    Me.tbpCliente.Parent = Me.tbc
                Case "rbtresumenarticulo"
                    Me.tbpArticulo.Parent = Me.tbc
                Case "rbtarticulocotizacion"
                    Me.tbpArticulo.Parent = Me.tbc
                    Me.tbpCliente.Parent = Me.tbc
                Case "rbtcotizacionvendedor"
                    Me.tbpCliente.Parent = Me.tbc
                    Me.tbpVendedor.Parent = Me.tbc
            End Select
        Catch ex As Exception
            Call f_blnError("")
        End Try
    End Sub

    Private Sub chkNumeroCotizacion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNumeroCotizacion.CheckedChanged
        ' One check box drives both the initial and final number boxes. Only the first call passes
        ' a control in the third argument; the second passes Nothing.
        Call ActDes(Me.txtNumeroCotizacionInicial, Me.chkNumeroCotizacion.Checked, Me.txtNumeroCotizacionInicial, "Vacio", "Vacio")  'Para el evento click de los checks
        Call ActDes(Me.txtNumeroCotizacionFinal, Me.chkNumeroCotizacion.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    Private Sub chkFechaCotizacion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFechaCotizacion.CheckedChanged
        ActDes(Me.mskFechaInicial, Me.chkFechaCotizacion.Checked, Me.mskFechaInicial, "Vacio", "Vacio")  'Para el evento click de los checks
        ActDes(Me.mskFechaFinal, Me.chkFechaCotizacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub chkArticulo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkArticulo.CheckedChanged
        Call ActDes(Me.txtCodigoArticulo, Me.chkArticulo.Checked, Me.txtCodigoArticulo, "Vacio", "Vacio")  'Para el evento click de los checks
        ' The selector button follows the check box, so no article can be picked while the filter
        ' is off.
        Me.btnSeleccionarArticulo.Enabled = Me.chkArticulo.Checked
    End Sub

    Private Sub chkCliente_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCliente.CheckedChanged
        Call ActDes(Me.txtIdentificacionCliente, Me.chkCliente.Checked, Me.txtIdentificacionCliente, "Vacio", "Vacio")  'Para el evento click de los checks
        Me.btnSeleccionarCliente.Enabled = Me.chkCliente.Checked
    End Sub

    Private Sub chkVendedor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVendedor.CheckedChanged
        Call ActDes(Me.txtIdentificacionVendedor, Me.chkVendedor.Checked, Me.txtIdentificacionVendedor, "Vacio", "Vacio")  'Para el evento click de los checks
        Me.btnSeleccionarVendedor.Enabled = Me.chkVendedor.Checked
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Joins the WHERE clause from the checked filters. The first condition gets the WHERE prefix
    ''' and each later one gets AND. For example, numbers 10 to 20 plus client 800 give "WHERE
    ''' num_cotizacion BETWEEN 10 AND 20 AND nit_cliente ='800'". With nothing checked, and a report
    ''' other than Articulo_Cotizacion, it returns an empty string.
    ''' </summary>
    Private Function f_strDonde() As String
        Dim strDonde As String = ""

        With Me
            ' Invariant culture keeps the decimal separator as a period whatever the system locale
            ' is, so the numbers stay valid SQL.
            If .chkNumeroCotizacion.Checked = True Then strDonde = "WHERE num_cotizacion BETWEEN " & f_Val(.txtNumeroCotizacionInicial.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND " & f_Val(.txtNumeroCotizacionFinal.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)

            If .chkFechaCotizacion.Checked = True Then
                If strDonde <> "" Then
                    strDonde = strDonde & " AND "
                Else
                    strDonde = strDonde & " WHERE "
                End If
                ' The dates are sent as quoted yyyyMMdd strings, a form that does not depend on
                ' the regional date settings used to type them in the masks.
                strDonde = strDonde & _
                            "fec_cotizacion BETWEEN '" & Format(CDate(.mskFechaInicial.Text), "yyyyMMdd") & "' " & _
                            "AND '" & Format(CDate(.mskFechaFinal.Text), "yyyyMMdd") & "' "
            End If

            If (Me.tbpArticulo IsNot Nothing) Then
                If Me.chkArticulo.Checked Then
                    If strDonde <> "" Then
                        strDonde = strDonde & " AND "
                    Else
                        strDonde = strDonde & " WHERE "
                    End If
                    strDonde = strDonde & "cod_articulo = '" & Replace(Me.txtCodigoArticulo.Text, "'", "''") & "'"
                End If
            End If

            If (Me.tbpCliente IsNot Nothing) Then
                If Me.chkCliente.Checked Then
                    If strDonde <> "" Then
                        strDonde = strDonde & " AND "
                    Else
                        strDonde = strDonde & " WHERE "
                    End If
                    ' The client and seller filters use the typed identification number, not the
                    ' cod_ter that BuscarTercero stored in the name box's Tag.
                    strDonde = strDonde & "nit_cliente ='" & Replace(Me.txtIdentificacionCliente.Text, "'", "''") & "'"
                End If
            End If

            If (Me.tbpVendedor IsNot Nothing) Then
                If Me.chkVendedor.Checked Then
                    If strDonde <> "" Then
                        strDonde = strDonde & " AND "
                    Else
                        strDonde = strDonde & " WHERE "
                    End If
                    strDonde = strDonde & "nit_vendedor ='" & Replace(Me.txtIdentificacionVendedor.Text, "'", "''") & "'"
                End If
            End If

            ' The Articulo_Cotizacion report always gets est_cotizacion = 'S', even when no other
            ' filter is checked.
            If Me.rbtArticuloCotizacion.Checked Then
                If strDonde <> "" Then
                    strDonde = strDonde & " AND "
                Else
                    strDonde = strDonde & " WHERE "
                End If
                strDonde = strDonde & " est_cotizacion= 'S'"
            End If
        End With
        Return strDonde
    End Function

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        ' Permission is checked before any validation. A user without select rights on quotations
        ' gets the form closed instead of a report.
        If Not f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion).PermisoSelect Then Me.Close() : Exit Sub

        Dim strRango As String = "", strFechas As String = ""

        ' Validation runs before the captions are built, so the captions below only ever show
        ' values that passed.
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' The captions echo the text exactly as typed, not the f_Val values used in the query.
        If Me.chkNumeroCotizacion.Checked = True Then strRango = "Desde: " & Me.txtNumeroCotizacionInicial.Text & "   -   Hasta: " & Me.txtNumeroCotizacionFinal.Text
        If Me.chkFechaCotizacion.Checked = True Then strFechas = "Desde: " & Me.mskFechaInicial.Text & "   -   Hasta: " & Me.mskFechaFinal.Text

        If Me.rbtCotizacion.Checked Then
            ' The plain quotation report is called with fewer arguments: an empty title and no
            ' range or date captions, unlike the other four reports.
            Call ImprimirReporte("view_alm_cotizacion", "Cotizacionp.rpt", mdlVariable.COTIZACION, "", f_strDonde, True)
        ElseIf Me.rbtCotizacionCliente.Checked Then
            Call ImprimirReporte("view_alm_cotizacion", "Cotizacion_Cliente.rpt", mdlVariable.COTIZACION, "Cotización por Cliente", strRango, strFechas, f_strDonde, True)
        ElseIf Me.rbtResumenArticulo.Checked Then
            Call ImprimirReporte("view_alm_cotizacion", "Cotizacion_Articulo.rpt", mdlVariable.COTIZACION, "Cotización por Artículo", strRango, strFechas, f_strDonde, True)
        ElseIf Me.rbtArticuloCotizacion.Checked Then
            Call ImprimirReporte("view_alm_cotizacion", "Articulo_Cotizacion.rpt", mdlVariable.COTIZACION, "Artículos en Cotización", strRango, strFechas, f_strDonde, True)
        ElseIf Me.rbtCotizacionVendedor.Checked Then
            Call ImprimirReporte("view_alm_cotizacion", "Cotizacion_Vendedor_Resumen.rpt", mdlVariable.COTIZACION, "Cotización por Vendedor", strRango, strFechas, f_strDonde, True)
        End If
    End Sub

    ''' <summary>
    ''' Leaving the code box refreshes the article name, and that name is what validation checks.
    ''' </summary>
    Private Sub txtCodigoArticulo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoArticulo.Leave
        Call BuscarArticulo(Me.txtCodigoArticulo.Text, Me.txtArticulo)
    End Sub

    Private Sub btnSeleccionarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarArticulo.Click
        ' The lookup runs after the selection, so the name box matches whatever code the text box
        ' holds afterwards.
        Call SeleccionarArticulo(Me.txtCodigoArticulo.Text)
        Call BuscarArticulo(Me.txtCodigoArticulo.Text, Me.txtArticulo)
    End Sub

    Private Sub txtIdentificacionCliente_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacionCliente.Leave
        Call BuscarTercero(Me.txtIdentificacionCliente.Text, Me.txtCliente)
    End Sub

    Private Sub btnSeleccionarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCliente.Click
        ' The client selector passes True and the seller selector passes False. The name lookup
        ' that follows is the same for both.
        Call SeleccionarTercero(Me.txtIdentificacionCliente.Text, True)
        Call BuscarTercero(Me.txtIdentificacionCliente.Text, Me.txtCliente)
    End Sub

    Private Sub txtIdentificacionVendedor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacionVendedor.Leave
        ' Leaving the seller box fills txtVendedor, which f_blnDatosCorrectos requires when the
        ' seller filter is checked.
        Call BuscarTercero(Me.txtIdentificacionVendedor.Text, Me.txtVendedor)
    End Sub

    Private Sub btnSeleccionarVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarVendedor.Click
        Call SeleccionarTercero(Me.txtIdentificacionVendedor.Text, False)
        Call BuscarTercero(Me.txtIdentificacionVendedor.Text, Me.txtVendedor)
    End Sub
End Class
