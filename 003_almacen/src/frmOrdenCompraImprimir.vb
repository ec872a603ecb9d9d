''' <summary>
''' Builds purchase-order reports. It collects filters, validates them, turns them into a SQL WHERE
''' clause over view_alm_orden_compra and shows one of four Crystal report files in the shared
''' frmReporteNet window. Check boxes toggle each filter's inputs, the report radio buttons enable
''' or disable the filter tab pages, and typing a code or identification looks its name up into a
''' companion box. On Aceptar, the permission check runs first, then f_blnDatosCorrectos, then the
''' report routine for the checked radio button, which calls f_strDonde for its query. Validation
''' and f_strDonde both read the tab pages by index and skip disabled pages, so a filter on a
''' disabled page is neither checked nor applied. The name boxes txtArticulo and txtTercero also
''' hold state: empty means the typed code was not found, and validation rejects that.
''' </summary>
Public Class frmOrdenCompraImprimir

    Private Sub chkNumOrden_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNumOrden.CheckedChanged
        ' Both range boxes get the same checked state, so the Desde and Hasta fields always switch
        ' together.
        ActDes(txtDesde, chkNumOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtHasta, chkNumOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub chkFechaOrden_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFechaOrden.CheckedChanged
        ActDes(mskFechaDesde, chkFechaOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        ActDes(mskFechaHasta, chkFechaOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub chkArticulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkArticulo.CheckedChanged
        ActDes(txtCodigoArticulo, chkArticulo.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        ' The selector button follows the check box, so an article can only be picked while this
        ' filter is active.
        btnSeleccionarArticulo.Enabled = chkArticulo.CheckState = CheckState.Checked
    End Sub

    Private Sub chkProveedor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProveedor.CheckedChanged
        ActDes(txtIdentificacionTercero, chkProveedor.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        ' As with articles, the provider selector button is enabled only while the provider filter
        ' is checked.
        btnSeleccionarTercero.Enabled = chkProveedor.CheckState = CheckState.Checked
    End Sub

    Private Sub mskFechaHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFechaHasta.KeyPress
        ' Enter on the last date field moves to the next tab page and focuses its filter check
        ' box, so keyboard users can walk through the filters in order.
        If e.KeyChar = ChrW(Keys.Enter) Then
            tbc.SelectedIndex += 1
            chkArticulo.Focus()
        End If
    End Sub

    Private Sub txtCodigoArticulo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoArticulo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' An empty name means the typed code found no article, so focus goes to the selector
            ' button instead of moving on.
            If txtArticulo.Text = "" Then
                btnSeleccionarArticulo.Focus()
            Else
                tbc.SelectedIndex += 1
                chkProveedor.Focus()
            End If
        End If
    End Sub

    Private Sub txtIdentificacionTercero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdentificacionTercero.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' An unmatched identification leaves txtTercero empty, and Enter then sends the user
            ' to the selector rather than to Aceptar.
            If txtTercero.Text = "" Then
                btnSeleccionarTercero.Focus()
            Else
                btnAceptar.Focus()
            End If
        End If
    End Sub

    Private Sub txtCodigoArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoArticulo.TextChanged
        ' The old name is cleared before any lookup, so a name from a previous code never survives
        ' an edit; the validator relies on this emptiness to detect unregistered codes.
        txtArticulo.Text = ""
        If txtCodigoArticulo.Text <> "" Then
            BuscarArticulo()
        End If
    End Sub

    Private Sub BuscarArticulo()
        ' Any failure in the query or in reading the row jumps to L0. The label is also reached
        ' after a successful lookup, so f_blnError("") runs on both paths.
        On Error GoTo L0
        Dim rs As DataTable
        ' Single quotes in the code are doubled, so a code such as A'1 becomes the literal 'A''1'
        ' inside the SQL string.
        rs = f_dtDataTable("SELECT * FROM view_alm_articulo WHERE cod_articulo ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "'", g_strConexion)
        If rs.Rows.Count > 0 Then
            ' Only the first matching row is used; if the view returned several rows for one code,
            ' the rest are ignored.
            txtArticulo.Text = rs.Rows(0).Item("nom_articulo")
        Else
            txtArticulo.Text = ""
        End If
L0:
        f_blnError("")
    End Sub

    Private Sub txtIdentificacionTercero_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacionTercero.TextChanged
        txtTercero.Text = ""
        If txtIdentificacionTercero.Text <> "" Then
            BuscarTercero()
        End If
    End Sub

    Sub BuscarTercero()
        ' Same error flow as BuscarArticulo: errors jump to L0, and f_blnError("") runs whether or
        ' not an error happened.
        On Error GoTo L0
        Dim rs As DataTable
        rs = f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'", g_strConexion)
        If rs.Rows.Count > 0 Then
            'Aquí limpiamos el asterisco
            txtTercero.Text = Replace(rs.Rows(0).Item("nom_ter"), "*", "")
        Else
            txtTercero.Text = ""
        End If
L0:
        f_blnError("")
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Cursor.Current = Cursors.WaitCursor
        ' Permission is checked on every click before validation. A user without select rights on
        ' ORDEN_COMPRA gets the form closed rather than a report.
        If f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion).PermisoSelect = False Then
            Me.Close()
        Else
            ' On a failed check the validator has already shown its message and moved focus, so
            ' this only stops the click.
            If f_blnDatosCorrectos() = False Then Exit Sub
            ' Exactly one report routine runs, chosen by the first checked radio button. If none
            ' were checked, nothing would be shown.
            If rbtOrdenCompra.Checked = True Then
                OrdenCompra()
            ElseIf rbtResumen.Checked = True Then
                OrdenCompraResumen()
            ElseIf rbtResumenProveedor.Checked = True Then
                OrdenCompraProveedor()
            ElseIf rbtResumenArticulo.Checked = True Then
                OrdenCompraArticulo()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when no filter applies, so the caller's SELECT then reads the whole
    ''' view. Otherwise the first clause opens with WHERE and each later one is joined with AND.
    ''' </summary>
    Private Function f_strDonde() As String
        f_strDonde = ""
        If tbc.TabPages(0).Enabled = True Then
            If chkNumOrden.CheckState = CheckState.Checked Then
                ' Str(Val(...)) turns the text into a number; Str puts a leading space before
                ' positive values. For example, Desde "5" and Hasta "10" give ">=  5 AND ... <=
                ' 10". Text that Val cannot read becomes 0.
                f_strDonde = "WHERE view_alm_orden_compra.num_orden_compra >= " & Str(Val(txtDesde.Text)) & " AND view_alm_orden_compra.num_orden_compra <= " & Str(Val(txtHasta.Text))
            End If
            If chkFechaOrden.CheckState = CheckState.Checked Then
                If f_strDonde <> "" Then
                    f_strDonde = f_strDonde & " AND "
                Else
                    ' This clause starts with " WHERE " including a leading space, unlike the
                    ' order-number clause. It still joins correctly because the caller's SELECT
                    ' already ends with a space.
                    f_strDonde = f_strDonde & " WHERE "
                End If
                ' CDate parses the masked text with the current culture and Format rewrites it as
                ' eight digits, year then month then day, to give the server an unambiguous date.
                ' This relies on f_blnDatosCorrectos having already confirmed IsDate for both
                ' fields.
                f_strDonde = f_strDonde & "view_alm_orden_compra.fec_orden_compra BETWEEN  '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "'"
            End If
        End If
        If tbc.TabPages(1).Enabled = True Then
            If chkArticulo.CheckState = CheckState.Checked Then
                If f_strDonde <> "" Then
                    f_strDonde = f_strDonde & " AND "
                Else
                    f_strDonde = f_strDonde & " WHERE "
                End If
                f_strDonde = f_strDonde & "view_alm_orden_compra.cod_articulo = '" & Replace(txtCodigoArticulo.Text, "'", "''") & "'"
            End If
        End If
        If tbc.TabPages(2).Enabled = True Then
            If chkProveedor.CheckState = CheckState.Checked Then
                If f_strDonde <> "" Then
                    f_strDonde = f_strDonde & " AND "
                Else
                    f_strDonde = f_strDonde & " WHERE "
                End If
                f_strDonde = f_strDonde & "view_alm_orden_compra.nit_ter ='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'"
            End If
        End If
        ' The consumption/returnable choice is added whatever the tab pages' state. Any other
        ' radio option in that group adds no con_devolutivo condition.
        If rbtConsumo.Checked = True Then
            If f_strDonde <> "" Then
                f_strDonde = f_strDonde & " AND "
            Else
                f_strDonde = f_strDonde & " WHERE "
            End If
            f_strDonde = f_strDonde & "view_alm_orden_compra.con_devolutivo ='C'"
        ElseIf rbtDevolutivo.Checked = True Then
            If f_strDonde <> "" Then
                f_strDonde = f_strDonde & " AND "
            Else
                f_strDonde = f_strDonde & " WHERE "
            End If
            f_strDonde = f_strDonde & "view_alm_orden_compra.con_devolutivo ='D'"
        End If
    End Function

    Private Sub OrdenCompra()
        ' My.Forms gives the project's default instance of the report window, so every report
        ' routine reuses and reconfigures the same form.
        Dim frm As frmReporteNet = My.Forms.frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        frm.Text = "Orden de Compra"
        frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Orden_Compra.rpt")
        ' Crystal formula text is a formula expression, so each value is wrapped in single quotes
        ' to become a string literal; the heading values are also upper-cased.
        frm.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        frm.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        frm.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        frm.g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_compra " & f_strDonde(), g_strConexion))
        Cursor.Current = Cursors.WaitCursor
        frm.ShowDialog()
        ' This only clears the local variable; the default instance in My.Forms is left as it is.
        frm = Nothing
    End Sub

    Private Sub OrdenCompraArticulo()
        Dim frm As frmReporteNet = My.Forms.frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        frm.Text = "Resumen de orndenes de compra por artículos"
        frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Orden_Compra_articulo.rpt")
        frm.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        frm.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        frm.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        ' The range captions are set only when their filter is checked; otherwise the formula
        ' fields keep whatever the freshly loaded .rpt file defines.
        If chkNumOrden.CheckState = CheckState.Checked Then
            frm.g_Reporte.DataDefinition.FormulaFields("orden_compra").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
        End If
        If chkFechaOrden.CheckState = CheckState.Checked Then
            frm.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
        End If
        ' The query is built from the same filter state that was validated just before, so the
        ' report data matches the ranges shown in its captions.
        frm.g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_compra " & f_strDonde(), g_strConexion))
        Cursor.Current = Cursors.WaitCursor
        frm.ShowDialog()
        frm = Nothing
    End Sub

    Private Sub OrdenCompraResumen()
        Dim frm As frmReporteNet = My.Forms.frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        frm.Text = "Resumen orden de compra"
        frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Orden_Compra_Resumen.rpt")
        frm.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        frm.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        frm.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        If chkNumOrden.CheckState = CheckState.Checked Then
            frm.g_Reporte.DataDefinition.FormulaFields("orden_compra").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
        End If
        If chkFechaOrden.CheckState = CheckState.Checked Then
            frm.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
        End If
        frm.g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_compra " & f_strDonde(), g_strConexion))
        Cursor.Current = Cursors.WaitCursor
        frm.ShowDialog()
        frm = Nothing
    End Sub

    Private Sub OrdenCompraProveedor()
        Dim frm As frmReporteNet = My.Forms.frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        frm.Text = "Resumen de ordenes de compra por proveedor"
        frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Orden_Compra_Proveedor.rpt")
        frm.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        frm.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        frm.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        If chkNumOrden.CheckState = CheckState.Checked Then
            frm.g_Reporte.DataDefinition.FormulaFields("orden_compra").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
        End If
        If chkFechaOrden.CheckState = CheckState.Checked Then
            frm.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
        End If
        frm.g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_compra " & f_strDonde(), g_strConexion))
        Cursor.Current = Cursors.WaitCursor
        frm.ShowDialog()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Each failed check shows a message, switches to the offending tab, focuses the field and
    ''' leaves through Exit Function, which returns the Boolean default False. Only reaching the end
    ''' returns True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If tbc.TabPages(0).Enabled = True Then
            If chkNumOrden.CheckState = CheckState.Checked Then
                ' Only emptiness is checked for the order numbers. Non-numeric text passes here
                ' and becomes 0 through Val in f_strDonde.
                If txtDesde.Text = "" Then
                    MsgBox("Debe ingresar el número inicial de las ordenes de compra.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 0
                    txtDesde.Focus()
                    Exit Function
                End If
                If txtHasta.Text = "" Then
                    MsgBox("Debe ingresar el número final de las ordenes de compra.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 0
                    txtHasta.Focus()
                    Exit Function
                End If
            End If
            If chkFechaOrden.CheckState = CheckState.Checked Then
                If Not IsDate(mskFechaDesde.Text) Then
                    MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 0
                    mskFechaDesde.Focus()
                    Exit Function
                End If
                If Not IsDate(mskFechaHasta.Text) Then
                    MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 0
                    mskFechaHasta.Focus()
                    Exit Function
                End If
            End If
        End If
        If tbc.TabPages(1).Enabled = True Then
            If chkArticulo.CheckState = CheckState.Checked Then
                If txtCodigoArticulo.Text = "" Then
                    MsgBox("Debe ingresar el código de un artículo.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 1
                    txtCodigoArticulo.Focus()
                    Exit Function
                End If
                ' An empty name after a non-empty code means BuscarArticulo found no match, since
                ' txtCodigoArticulo_TextChanged clears the name before every lookup.
                If txtArticulo.Text = "" Then
                    MsgBox("Debe ingresar el código de un artículo que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 1
                    txtCodigoArticulo.Focus()
                    Exit Function
                End If
            End If
        End If
        If tbc.TabPages(2).Enabled = True Then
            If chkProveedor.CheckState = CheckState.Checked Then
                If txtIdentificacionTercero.Text = "" Then
                    MsgBox("Debe ingresar la identificación del proveedor.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 2
                    txtIdentificacionTercero.Focus()
                    Exit Function
                End If
                ' Same rule as for articles: an empty txtTercero here means the identification
                ' matched no row in tercero.
                If txtTercero.Text = "" Then
                    MsgBox("Debe ingresar la identificación de un proveedor que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 2
                    txtIdentificacionTercero.Focus()
                    Exit Function
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Each of these radio handlers sets the same page states whether its button is being checked
    ''' or unchecked.
    ''' </summary>
    Private Sub rbtOrdenCompra_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtOrdenCompra.CheckedChanged
        tbpOrdenCompra.Enabled = True
        tbpArticulo.Enabled = False
        tbpProveedor.Enabled = True
    End Sub

    Private Sub rbtResumen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtResumen.CheckedChanged
        tbpOrdenCompra.Enabled = True
        tbpArticulo.Enabled = False
        tbpProveedor.Enabled = True
    End Sub

    Private Sub rbtResumenProveedor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtResumenProveedor.CheckedChanged
        tbpOrdenCompra.Enabled = True
        tbpArticulo.Enabled = False
        tbpProveedor.Enabled = True
    End Sub

    ''' <summary>
    ''' The article summary swaps the filters: the article page is enabled and the provider page
    ''' disabled, the reverse of the other three reports.
    ''' </summary>
    Private Sub rbtResumenArticulo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtResumenArticulo.CheckedChanged
        tbpOrdenCompra.Enabled = True
        tbpArticulo.Enabled = True
        tbpProveedor.Enabled = False
    End Sub

    Private Sub btnSeleccionarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarArticulo.Click
        ' The selector form receives a marker string naming this caller before it is shown
        ' modally; ShowDialog blocks until it closes.
        With frmArticuloSeleccionar
            .g_strEnviar = "Imprimir Orden Compra"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSeleccionarTercero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarTercero.Click
        With frmTerceroSeleccionar
            .m_strEnviar = "Imprimir Orden Compra"
            .ShowDialog()
        End With
    End Sub

    Private Sub frmOrdenCompraImprimir_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposing on close releases the form and its controls, so later use of this form needs a
        ' fresh instance.
        MyBase.Dispose()
    End Sub

    Private Sub frmOrdenCompraImprimir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors while loading the button images are ignored, so missing image keys leave the
        ' buttons without icons instead of stopping the load; normal error handling resumes right
        ' after.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")
        On Error GoTo 0
        ' Checking the first report option runs its handler when the state changes, which sets the
        ' starting enabled state of the filter pages.
        rbtOrdenCompra.Checked = True
        tbc.SelectedIndex = 0
    End Sub


End Class
