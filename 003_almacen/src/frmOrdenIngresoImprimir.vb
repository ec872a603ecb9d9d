''' <summary>
''' Lets the user pick one of six order-intake reports, narrow it with criteria spread over six tab
''' pages, and opens the chosen report in a report viewer form. The report radio buttons enable or
''' disable tab pages, and both f_blnDatosCorrectos and f_strDonde only look at criteria whose tab
''' page, found by index, is enabled. The flow on Aceptar is a permission check, then validation,
''' then one report routine, which calls f_strDonde for the WHERE clause over
''' view_alm_orden_ingreso. Typing a code into the article, provider or cost-centre box runs a
''' lookup that fills the matching name box, and validation later treats an empty name box as an
''' unregistered code. The global oculto decides whether ingress type 11 is offered in the type list
''' and allowed through the filter.
''' </summary>
Public Class frmOrdenIngresoImprimir

#Region "Formularios"

    ''' <summary>
    ''' Releases the form's resources as soon as it closes, so a later use needs a new instance.
    ''' </summary>
    Private Sub frmOrdenIngresoImprimir_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmOrdenIngresoImprimir_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resume Next lets the form load even if either image key is missing from the shared image
        ' list.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")
        ' Restores normal error handling so the remaining setup steps are not silently skipped.
        On Error GoTo 0
        ' Setting this radio button raises rbtOrdenIngreso_CheckedChanged when its state changes,
        ' which sets which tab pages start enabled.
        rbtOrdenIngreso.Checked = True
        tbcIngreso.SelectedIndex = 0
    End Sub

#End Region

#Region "Constructores"

    ''' <summary>
    ''' Fills the lookup combos once per form instance, before Load runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' When oculto is "1" every ingress type is listed; otherwise the filter argument leaves
        ' out type code 11, which f_strDonde also leaves out on the same condition.
        If oculto = "1" Then
            LlenarObjeto("alm_orden_ingreso_tipo", "nom_tipo_ingreso", "cod_tipo_ingreso", "", "", cboTipoMovimiento, g_strConexion, -1)
        Else
            LlenarObjeto("alm_orden_ingreso_tipo", "nom_tipo_ingreso", "cod_tipo_ingreso", "cod_tipo_ingreso <> 11 ", "", cboTipoMovimiento, g_strConexion, -1)
        End If
        ' Each group shows as "code -> name", sorted by name, with cod_grupo kept as the item data
        ' that f_strDonde reads back.
        LlenarObjeto("alm_grupo", "cod_grupo + ' -> ' + nom_grupo", "cod_grupo", "", "nom_grupo", cboGrupo, g_strConexion, -1)
        ' A blank item at index 0 lets the user choose no group; f_strDonde skips the group clause
        ' when the combo text is empty.
        cboGrupo.Items.Insert(0, New ItemData("", ""))
    End Sub

#End Region

#Region "Eventos Controles"

    ''' <summary>
    ''' The order-number range boxes are usable only while their check box is ticked; the arguments
    ''' go to pg.ActDes unchanged.
    ''' </summary>
    Private Sub chkNumOrden_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNumOrden.CheckedChanged
        pg.ActDes(txtDesde, chkNumOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtHasta, chkNumOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' Same pattern as the number range, for the date range boxes.
    ''' </summary>
    Private Sub chkFechaOrden_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFechaOrden.CheckedChanged
        pg.ActDes(mskFechaDesde, chkFechaOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(mskFechaHasta, chkFechaOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' The article code box and its selection button follow the article check box.
    ''' </summary>
    Private Sub chkArticulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkArticulo.CheckedChanged
        pg.ActDes(txtCodigoArticulo, chkArticulo.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        btnSeleccionarArticulo.Enabled = chkArticulo.CheckState = CheckState.Checked
    End Sub

    ''' <summary>
    ''' The inverse rule: ticking "all providers" turns off the single-provider box and its button.
    ''' </summary>
    Private Sub chkTodosProveedores_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTodosProveedores.CheckedChanged
        pg.ActDes(txtIdentificacionTercero, chkTodosProveedores.CheckState = CheckState.Unchecked, Nothing, "Vacio", "Vacio")
        btnSeleccionarTercero.Enabled = chkTodosProveedores.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Enter on the last date field moves on to the next tab page and to the article check box
    ''' there.
    ''' </summary>
    Private Sub mskFechaHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFechaHasta.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            tbcIngreso.SelectedIndex = tbcIngreso.SelectedIndex + 1
            chkArticulo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' An empty name box means the lookup found no article, so Enter sends focus to the selection
    ''' button; otherwise it moves to the next tab.
    ''' </summary>
    Private Sub txtCodigoArticulo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoArticulo.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtArticulo.Text = "" Then
                btnSeleccionarArticulo.Focus()
            Else
                tbcIngreso.SelectedIndex = tbcIngreso.SelectedIndex + 1
                chkTodosProveedores.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the provider: unknown identification goes to the selection button, a known one
    ''' goes to Aceptar.
    ''' </summary>
    Private Sub txtIdentificacionTercero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdentificacionTercero.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtTercero.Text = "" Then
                btnSeleccionarTercero.Focus()
            Else
                btnAceptar.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the name first so it never shows the name of an earlier code; the lookup then runs on
    ''' every keystroke that leaves text in the box.
    ''' </summary>
    Private Sub txtCodigoArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoArticulo.TextChanged
        txtArticulo.Text = ""
        If txtCodigoArticulo.Text <> "" Then
            BuscarArticulo()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the typed article code and puts its name in txtArticulo, or leaves it empty when no
    ''' row matches.
    ''' </summary>
    Private Sub BuscarArticulo()
        On Error GoTo L0

        Dim dt As DataTable
        Dim strSQL As String
        ' Single quotes are doubled so the code stays inside the SQL literal; for example O'B is
        ' sent as 'O''B'.
        strSQL = "SELECT * FROM view_alm_articulo WHERE cod_articulo ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "'"
        dt = f_dtDataTable(strSQL, g_strConexion)
        ' Only the first matching row is used.
        If dt.Rows.Count > 0 Then
            txtArticulo.Text = dt.Rows(0).Item("nom_articulo")
        Else
            txtArticulo.Text = ""
        End If
' Reached both after a normal run and after an error, so f_blnError is called on either path.
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Same clear-then-lookup pattern as the article code, for the provider identification.
    ''' </summary>
    Private Sub txtIdentificacionTercero_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacionTercero.TextChanged
        txtTercero.Text = ""
        If txtIdentificacionTercero.Text <> "" Then
            BuscarTercero()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the provider in tercero by nit_ter and shows its name; like BuscarArticulo it falls
    ''' through to f_blnError on success as well as on error.
    ''' </summary>
    Public Sub BuscarTercero()
        On Error GoTo L0
        Dim dt As DataTable
        Dim strSQL As String
        strSQL = "SELECT * FROM tercero WHERE nit_ter ='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'"
        dt = f_dtDataTable(strSQL, g_strConexion)
        If dt.Rows.Count > 0 Then
            ' Asterisks are removed from the stored name before it is shown.
            txtTercero.Text = Replace(dt.Rows(0).Item("nom_ter"), "*", "")
        Else
            txtTercero.Text = ""
        End If
L0:
        f_blnError()

    End Sub

    ''' <summary>
    ''' Runs the permission check, then validation, then the report matching the checked radio
    ''' button.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Without select permission for order intake the form closes without printing anything.
        If f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion).PermisoSelect = False Then
            Me.Close()
        Else
            ' f_blnDatosCorrectos has already shown a message and moved focus when it returns
            ' False, so this simply stops.
            If f_blnDatosCorrectos() = False Then
                Exit Sub
            End If
            ' If no report radio button is checked, no branch runs and nothing is printed.
            If rbtOrdenIngreso.Checked Then
                OrdenIngreso()
            ElseIf rbtResumen.Checked = True Then
                OrdenIngresoResumen()
            ElseIf rbtResumenProveedor.Checked = True Then
                OrdenIngresoProveedor()
            ElseIf rbtResumenArticulo.Checked = True Then
                OrdenIngresoArticulo()
            ElseIf rbtResumenTipoMovimiento.Checked = True Then
                OrdenIngresoTipoMovimiento()
            ElseIf rbtResumenGrupoSubgrupo.Checked = True Then
                OrdenIngresoGrupoSubgrupo()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Group/subgroup summary report; unlike OrdenIngreso it has no error handler and reuses the
    ''' default frmReporteNet instance.
    ''' </summary>
    Private Sub OrdenIngresoGrupoSubgrupo()
        Dim f As frmReporteNet = My.Forms.frmReporteNet
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        f.Text = "Resumen de ordenes de ingreso por grupos/subgrupos"
        ' The detail check box picks between a detailed and a summary layout, both fed from the
        ' same data.
        If chkDetallesGrupoSubgrupo.CheckState = Windows.Forms.CheckState.Checked Then
            f.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\orden_ingreso_grupo_subgrupo_detalles.rpt")
        Else
            f.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\orden_ingreso_grupo_subgrupo.rpt")
        End If
        ' Formula texts are wrapped in single quotes so the report evaluates them as string
        ' literals; values are shown in upper case.
        f.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        f.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        f.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"

        ' The range headers are set only when the matching criterion is ticked, so the report
        ' shows the range the data was cut to.
        If chkNumOrden.CheckState = CheckState.Checked Then
            f.g_Reporte.DataDefinition.FormulaFields("orden_ingreso").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
        End If
        If chkFechaOrden.CheckState = CheckState.Checked Then
            f.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
        End If
        ' Every report routine uses the same view and the same WHERE clause built by f_strDonde
        ' from the current criteria.
        f.g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_ingreso " & f_strDonde(), g_strConexion))
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        f.ShowDialog()
        ' Clears only the local variable; the form instance itself is not touched here.
        f = Nothing
    End Sub

    ''' <summary>
    ''' Prints the order-intake report itself, without the range header formulas that the summary
    ''' reports set.
    ''' </summary>
    Private Sub OrdenIngreso()
        On Error GoTo L0

        ' Uses a new viewer instance rather than the My.Forms default one that the other report
        ' routines share.
        Dim f As New frmReporteNet
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        f.Text = "Orden de ingreso"
        With f.g_Reporte
            ' The report path is built from the application startup folder.
            .Load(System.Windows.Forms.Application.StartupPath & "\Reportes\orden_ingreso.rpt")
            .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
            .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
            .DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
            .SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_ingreso " & f_strDonde(), g_strConexion))
        End With

        ' The cursor goes back to the arrow before the modal viewer opens.
        System.Windows.Forms.Cursor.Current = Cursors.Arrow
        f.ShowDialog()
        f = Nothing
' Reached on success as well as on error, so f_blnError runs after the viewer closes too.
L0:
        f_blnError()

    End Sub

    ''' <summary>
    ''' General summary report; same steps as the other summary routines, with its own report file
    ''' and title.
    ''' </summary>
    Private Sub OrdenIngresoResumen()
        Dim f As frmReporteNet = My.Forms.frmReporteNet
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        f.Text = "Resumen orden de ingerso"
        f.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Orden_Ingreso_Resumen.rpt")
        f.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        f.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        f.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        If chkNumOrden.CheckState = CheckState.Checked Then
            f.g_Reporte.DataDefinition.FormulaFields("orden_ingreso").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
        End If
        If chkFechaOrden.CheckState = CheckState.Checked Then
            f.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
        End If
        f.g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_ingreso " & f_strDonde(), g_strConexion))
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        f.ShowDialog()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Summary by provider; its report file is named for provider and cost centre, and it shares
    ''' the view and filter with the other reports.
    ''' </summary>
    Private Sub OrdenIngresoProveedor()
        Dim f As frmReporteNet = My.Forms.frmReporteNet
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        f.Text = "Resumen de ordenes de ingreso por proveedor"
        f.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\orden_ingreso_proveedor_centro_costo.rpt")
        f.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        f.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        f.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"

        If chkNumOrden.CheckState = CheckState.Checked Then
            f.g_Reporte.DataDefinition.FormulaFields("orden_ingreso").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
        End If
        If chkFechaOrden.CheckState = CheckState.Checked Then
            f.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
        End If
        f.g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_ingreso " & f_strDonde(), g_strConexion))
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        f.ShowDialog()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Summary by article; this is the only report that enables the article tab, so the
    ''' cod_articulo clause can reach it.
    ''' </summary>
    Private Sub OrdenIngresoArticulo()
        Dim f As frmReporteNet = My.Forms.frmReporteNet
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        f.Text = "Resumen ordenes de ingreso por artículo"
        f.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Orden_Ingreso_Articulo.rpt")
        f.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        f.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        f.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        If chkNumOrden.CheckState = CheckState.Checked Then
            f.g_Reporte.DataDefinition.FormulaFields("orden_ingreso").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
        End If
        If chkFechaOrden.CheckState = CheckState.Checked Then
            f.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
        End If
        f.g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_ingreso " & f_strDonde(), g_strConexion))
        f.ShowDialog()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Summary by ingress type; filters come from f_strDonde like the other reports.
    ''' </summary>
    Private Sub OrdenIngresoTipoMovimiento()
        Dim f As frmReporteNet = My.Forms.frmReporteNet
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        f.Text = "Ordenes de ingreso por tipo de movimiento"
        f.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Orden_Ingreso_Tipo_Movimiento.rpt")
        f.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        f.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        f.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        If chkNumOrden.CheckState = CheckState.Checked Then
            f.g_Reporte.DataDefinition.FormulaFields("orden_ingreso").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
        End If
        If chkFechaOrden.CheckState = CheckState.Checked Then
            f.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
        End If
        f.g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_ingreso " & f_strDonde(), g_strConexion))
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        f.ShowDialog()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Builds the WHERE clause, or an empty string, from the enabled tab pages in order 0 to 5 and
    ''' then the consumption radio buttons, joining clauses with AND.
    ''' </summary>
    Private Function f_strDonde() As String
        Dim strSQL As String = ""
        ' With oculto equal to "1" no ingress-type exclusion is added; the other branch repeats
        ' the same clauses with "cod_tipo_ingreso <> 11" added to each.
        If oculto = "1" Then
            If tbcIngreso.TabPages(0).Enabled = True Then
                If chkNumOrden.CheckState = CheckState.Checked Then
                    ' Val turns the range text into a number, so text with no leading digits
                    ' becomes 0; for example Desde 10 and Hasta 20 give "WHERE
                    ' view_alm_orden_ingreso.num_ingreso >= 10 AND
                    ' view_alm_orden_ingreso.num_ingreso <=20".
                    strSQL = "WHERE view_alm_orden_ingreso.num_ingreso >= " & Val(txtDesde.Text) & " AND view_alm_orden_ingreso.num_ingreso <=" & Val(txtHasta.Text)
                End If
                ' Every later clause uses this same test: AND when something is already built,
                ' WHERE when the string is still empty.
                If chkFechaOrden.CheckState = CheckState.Checked Then
                    If strSQL <> "" Then
                        strSQL &= " AND "
                    Else
                        strSQL &= " WHERE "
                    End If
                    ' Dates are parsed with CDate under the current culture and sent as yyyyMMdd
                    ' text; BETWEEN includes both ends.
                    strSQL = strSQL & "view_alm_orden_ingreso.fec_ingreso BETWEEN  '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "'"
                End If
            End If
            ' The article clause only applies when the article tab is enabled, which only the
            ' per-article report does.
            If tbcIngreso.TabPages(1).Enabled = True Then
                If chkArticulo.CheckState = CheckState.Checked Then
                    If strSQL <> "" Then
                        strSQL &= " AND "
                    Else
                        strSQL &= " WHERE "
                    End If
                    strSQL = strSQL & "view_alm_orden_ingreso.cod_articulo = '" & Replace(txtCodigoArticulo.Text, "'", "''") & "'"
                End If
            End If
            ' Provider tab: ticked with "all" unticked filters by one nit_ter, ticked with "all"
            ' ticked adds nothing, and unticked adds a clause excluding rows whose interno_externo
            ' is 'E'.
            If tbcIngreso.TabPages(2).Enabled = True Then
                ' An Indeterminate check state matches neither branch, so no provider clause is
                ' added.
                If chkIncluirProveedores.CheckState = CheckState.Checked Then
                    If chkTodosProveedores.CheckState = CheckState.Unchecked Then
                        If strSQL <> "" Then
                            strSQL &= " AND "
                        Else
                            strSQL &= " WHERE "
                        End If
                        strSQL = strSQL & "view_alm_orden_ingreso.nit_ter ='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'"
                    End If
                ElseIf chkIncluirProveedores.CheckState = CheckState.Unchecked Then
                    If strSQL <> "" Then
                        strSQL &= " AND "
                    Else
                        strSQL &= " WHERE "
                    End If
                    ' Applies when the provider check box is unticked; the cost-centre tab below
                    ' does the same with 'I'.
                    strSQL = strSQL & "view_alm_orden_ingreso.interno_externo <>'E'"
                End If
            End If
            ' Cost-centre tab follows the provider pattern: one code, no clause for "all", or
            ' interno_externo other than 'I' when unticked.
            If tbcIngreso.TabPages(3).Enabled = True Then
                If chkIncluirCentroCosto.CheckState = CheckState.Checked Then
                    If chkTodosCentroUtilidad.CheckState = CheckState.Unchecked Then
                        If strSQL <> "" Then
                            strSQL &= " AND "
                        Else
                            strSQL &= " WHERE "
                        End If
                        strSQL = strSQL & "view_alm_orden_ingreso.cod_ter_centro_costo ='" & Replace(txtCodigoCentroCosto.Text, "'", "''") & "'"
                    End If
                ElseIf chkIncluirCentroCosto.CheckState = CheckState.Unchecked Then
                    If strSQL <> "" Then
                        strSQL &= " AND "
                    Else
                        strSQL &= " WHERE "
                    End If
                    strSQL = strSQL & "view_alm_orden_ingreso.interno_externo <>'I'"
                End If
            End If
            ' Ingress-type tab adds an equality on the numeric cod_tipo_ingreso, with no quotes
            ' around the value.
            If tbcIngreso.TabPages(4).Enabled = True Then
                If chkTipoMovimiento.CheckState = CheckState.Checked Then
                    If strSQL <> "" Then
                        strSQL &= " AND "
                    Else
                        strSQL &= " WHERE "
                    End If
                    ' The type code comes from pg.ItemData applied to the selected combo item.
                    strSQL = strSQL & "view_alm_orden_ingreso.cod_tipo_ingreso = " & pg.ItemData(cboTipoMovimiento)
                End If
            End If
            ' The group tab is enabled only for the group/subgroup report.
            If tbcIngreso.TabPages(5).Enabled = True Then
                If chkGrupo.CheckState = CheckState.Checked Then
                    ' The blank first item gives empty text, so picking it adds no group clause;
                    ' subgroup is tested the same way and can be combined with the group.
                    If cboGrupo.Text <> "" Then
                        If strSQL <> "" Then
                            strSQL &= " AND "
                        Else
                            strSQL &= " WHERE "
                        End If
                        ' The group code is read from the item data of the selected item, not from
                        ' the displayed "code -> name" text.
                        strSQL = strSQL & "view_alm_orden_ingreso.cod_grupo= '" & cboGrupo.Items(cboGrupo.SelectedIndex).itemdata & "'"
                    End If
                    If cboSubgrupo.Text <> "" Then
                        If strSQL <> "" Then
                            strSQL &= " AND "
                        Else
                            strSQL &= " WHERE "
                        End If
                        strSQL = strSQL & "view_alm_orden_ingreso.cod_subgrupo='" & cboSubgrupo.Items(cboSubgrupo.SelectedIndex).itemdata & "'"
                    End If
                End If
            End If
            ' Consumption and returnable radio buttons filter con_devolutivo to 'C' or 'D'; when
            ' neither is checked no clause is added.
            If rbtConsumo.Checked = True Then
                If strSQL <> "" Then
                    strSQL &= " AND "
                Else
                    strSQL &= " WHERE "
                End If
                strSQL = strSQL & "view_alm_orden_ingreso.con_devolutivo ='C'"
            ElseIf rbtDevolutivo.Checked = True Then
                If strSQL <> "" Then
                    strSQL &= " AND "
                Else
                    strSQL &= " WHERE "
                End If
                strSQL = strSQL & "view_alm_orden_ingreso.con_devolutivo ='D'"
            End If
            ' An empty string means no filter at all, so the report gets every row of the view.
            Return (strSQL)
        Else
            ' Same sequence of tabs and conditions as above, with the type-11 exclusion added to
            ' each clause.
            If tbcIngreso.TabPages(0).Enabled = True Then
                If chkNumOrden.CheckState = CheckState.Checked Then
                    ' This branch adds the type-11 exclusion to each clause, so it appears once
                    ' for every criterion that was used.
                    strSQL = "WHERE view_alm_orden_ingreso.num_ingreso >= " & Val(txtDesde.Text) & " AND view_alm_orden_ingreso.num_ingreso <=" & Val(txtHasta.Text) & "and cod_tipo_ingreso <> 11"
                End If
                If chkFechaOrden.CheckState = CheckState.Checked Then
                    If strSQL <> "" Then
                        strSQL &= " AND "
                    Else
                        strSQL &= " WHERE "
                    End If
                    strSQL = strSQL & "view_alm_orden_ingreso.fec_ingreso BETWEEN  '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "' and cod_tipo_ingreso <> 11 "
                End If
            End If
            If tbcIngreso.TabPages(1).Enabled = True Then
                If chkArticulo.CheckState = CheckState.Checked Then
                    If strSQL <> "" Then
                        strSQL &= " AND "
                    Else
                        strSQL &= " WHERE "
                    End If
                    strSQL = strSQL & "view_alm_orden_ingreso.cod_articulo = '" & Replace(txtCodigoArticulo.Text, "'", "''") & "' and cod_tipo_ingreso <> 11 "
                End If
            End If
            If tbcIngreso.TabPages(2).Enabled = True Then
                If chkIncluirProveedores.CheckState = CheckState.Checked Then
                    If chkTodosProveedores.CheckState = CheckState.Unchecked Then
                        If strSQL <> "" Then
                            strSQL &= " AND "
                        Else
                            strSQL &= " WHERE "
                        End If
                        strSQL = strSQL & "view_alm_orden_ingreso.nit_ter ='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "' and cod_tipo_ingreso <> 11 "
                    End If
                ElseIf chkIncluirProveedores.CheckState = CheckState.Unchecked Then
                    If strSQL <> "" Then
                        strSQL &= " AND "
                    Else
                        strSQL &= " WHERE "
                    End If
                    strSQL = strSQL & "view_alm_orden_ingreso.interno_externo <>'E' and cod_tipo_ingreso <> 11 "
                End If
            End If
            If tbcIngreso.TabPages(3).Enabled = True Then
                If chkIncluirCentroCosto.CheckState = CheckState.Checked Then
                    If chkTodosCentroUtilidad.CheckState = CheckState.Unchecked Then
                        If strSQL <> "" Then
                            strSQL &= " AND "
                        Else
                            strSQL &= " WHERE "
                        End If
                        strSQL = strSQL & "view_alm_orden_ingreso.cod_ter_centro_costo ='" & Replace(txtCodigoCentroCosto.Text, "'", "''") & "' and cod_tipo_ingreso <> 11 "
                    End If
                ElseIf chkIncluirCentroCosto.CheckState = CheckState.Unchecked Then
                    If strSQL <> "" Then
                        strSQL &= " AND "
                    Else
                        strSQL &= " WHERE "
                    End If
                    strSQL = strSQL & "view_alm_orden_ingreso.interno_externo <>'I' and cod_tipo_ingreso <> 11 "
                End If
            End If
            If tbcIngreso.TabPages(4).Enabled = True Then
                If chkTipoMovimiento.CheckState = CheckState.Checked Then
                    If strSQL <> "" Then
                        strSQL &= " AND "
                    Else
                        strSQL &= " WHERE "
                    End If
                    strSQL = strSQL & "view_alm_orden_ingreso.cod_tipo_ingreso = " & pg.ItemData(cboTipoMovimiento) & " and cod_tipo_ingreso <> 11 "
                End If
            End If

            If tbcIngreso.TabPages(5).Enabled = True Then
                If chkGrupo.CheckState = CheckState.Checked Then
                    If cboGrupo.Text <> "" Then
                        If strSQL <> "" Then
                            strSQL &= " AND "
                        Else
                            strSQL &= " WHERE "
                        End If
                        strSQL = strSQL & "view_alm_orden_ingreso.cod_grupo= '" & cboGrupo.Items(cboGrupo.SelectedIndex).itemdata & "' and cod_tipo_ingreso <> 11 "
                    End If
                    If cboSubgrupo.Text <> "" Then
                        If strSQL <> "" Then
                            strSQL &= " AND "
                        Else
                            strSQL &= " WHERE "
                        End If
                        strSQL = strSQL & "view_alm_orden_ingreso.cod_subgrupo='" & cboSubgrupo.Items(cboSubgrupo.SelectedIndex).itemdata & "' and cod_tipo_ingreso <> 11 "
                    End If
                End If
            End If
            If rbtConsumo.Checked = True Then
                If strSQL <> "" Then
                    strSQL &= " AND "
                Else
                    strSQL &= " WHERE "
                End If
                strSQL = strSQL & "view_alm_orden_ingreso.con_devolutivo ='C' and cod_tipo_ingreso <> 11 "
            ElseIf rbtDevolutivo.Checked = True Then
                If strSQL <> "" Then
                    strSQL &= " AND "
                Else
                    strSQL &= " WHERE "
                End If
                strSQL = strSQL & "view_alm_orden_ingreso.con_devolutivo ='D' and cod_tipo_ingreso <> 11 "
            End If

            ' With no criteria chosen, the exclusion still becomes the whole WHERE clause, so type
            ' 11 never reaches the report in this branch.
            If strSQL = "" Then
                strSQL = "WHERE cod_tipo_ingreso <> 11 "
            End If
            Return (strSQL)

        End If
    End Function

    ''' <summary>
    ''' Checks the enabled tab pages in order and stops at the first problem; the Function then
    ''' returns its default False, having shown a message, selected that tab and focused the field.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        ' Both range ends must be filled and both dates must parse; there is no check that Desde
        ' is below Hasta.
        If tbcIngreso.TabPages(0).Enabled = True Then
            If chkNumOrden.CheckState = CheckState.Checked Then
                If txtDesde.Text = "" Then
                    MsgBox("Debe ingresar el número inicial de las ordenes de ingreso.", MsgBoxStyle.Information, g_strApp)
                    tbcIngreso.SelectedIndex = 0
                    txtDesde.Focus()
                    Exit Function
                End If

                If txtHasta.Text = "" Then
                    MsgBox("Debe ingresar el número final de las ordenes de ingreso.", MsgBoxStyle.Information, g_strApp)
                    tbcIngreso.SelectedIndex = 0
                    txtHasta.Focus()
                    Exit Function
                End If
            End If
            If chkFechaOrden.CheckState = CheckState.Checked Then
                ' IsDate follows the current culture, and the message names the dd/mm/aaaa layout.
                If Not IsDate(mskFechaDesde.Text) Then
                    MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
                    tbcIngreso.SelectedIndex = 0
                    mskFechaDesde.Focus()
                    Exit Function
                End If
                If Not IsDate(mskFechaHasta.Text) Then
                    MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
                    tbcIngreso.SelectedIndex = 0
                    mskFechaHasta.Focus()
                    Exit Function
                End If
            End If
        End If

        ' An empty txtArticulo means the lookup on the typed code found no row, so it counts as an
        ' unregistered article.
        If tbcIngreso.TabPages(1).Enabled = True Then
            If chkArticulo.CheckState = CheckState.Checked Then
                If txtCodigoArticulo.Text = "" Then
                    MsgBox("Debe ingresar el código de un artículo.", MsgBoxStyle.Information, g_strApp)
                    tbcIngreso.SelectedIndex = 1
                    txtCodigoArticulo.Focus()
                    Exit Function
                End If
                ' Relies on txtCodigoArticulo_TextChanged having filled the name; any name text
                ' here means the code was found.
                If txtArticulo.Text = "" Then
                    MsgBox("Debe ingresar el código de un artículo que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                    tbcIngreso.SelectedIndex = 1
                    txtCodigoArticulo.Focus()
                    Exit Function
                End If
            End If
        End If

        ' The provider identification is required only when providers are included and "all" is
        ' unticked, and the provider name box must be filled.
        If tbcIngreso.TabPages(2).Enabled = True Then
            If chkIncluirProveedores.CheckState = CheckState.Checked Then
                If chkTodosProveedores.CheckState = CheckState.Unchecked Then
                    If txtIdentificacionTercero.Text = "" Then
                        MsgBox("Debe ingresar la identificación del proveedor.", MsgBoxStyle.Information, g_strApp)
                        tbcIngreso.SelectedIndex = 2
                        txtIdentificacionTercero.Focus()
                        Exit Function
                    End If
                    If txtTercero.Text = "" Then
                        MsgBox("Debe ingresar la identificación de un proveedor que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                        tbcIngreso.SelectedIndex = 2
                        txtIdentificacionTercero.Focus()
                        Exit Function
                    End If
                End If
            End If
            ' This cost-centre check sits inside the provider-tab block, so it runs only when tab
            ' 2 is enabled as well as tab 3.
            If tbcIngreso.TabPages(3).Enabled = True Then
                If chkIncluirCentroCosto.CheckState = CheckState.Checked Then
                    If chkTodosCentroUtilidad.CheckState = CheckState.Unchecked Then
                        If txtCodigoCentroCosto.Text = "" Then
                            MsgBox("Debe ingresar el código del centro de costo.", MsgBoxStyle.Information, g_strApp)
                            tbcIngreso.SelectedIndex = 3
                            txtCodigoCentroCosto.Focus()
                            Exit Function
                        End If
                        If txtCentroCosto.Text = "" Then
                            MsgBox("Debe ingresar el código de un centro de costo que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                            tbcIngreso.SelectedIndex = 3
                            txtCodigoCentroCosto.Focus()
                            Exit Function
                        End If
                    End If
                End If
            End If
        End If

        ' Only the type combo's text is checked, and the group tab has no check of its own here.
        If tbcIngreso.TabPages(4).Enabled = True Then
            If chkTipoMovimiento.CheckState = CheckState.Checked Then
                If cboTipoMovimiento.Text = "" Then
                    MsgBox("Debe seleccionar el tipo de movimiento.", MsgBoxStyle.Information, g_strApp)
                    tbcIngreso.SelectedIndex = 4
                    cboTipoMovimiento.Focus()
                    Exit Function
                End If
            End If
        End If
        ' Reached only when every enabled check passed.
        Return (True)
    End Function

    ''' <summary>
    ''' Detail report layout: order, provider, cost centre and type tabs on; article and group tabs
    ''' off. The layout is the same whether the event came from checking or unchecking.
    ''' </summary>
    Private Sub rbtOrdenIngreso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtOrdenIngreso.CheckedChanged
        tbpOrdenIngreso.Enabled = True
        tbpArticulo.Enabled = False
        tbpProveedor.Enabled = True
        tbpCentroCosto.Enabled = True
        tbpTipoMovimiento.Enabled = True
        tbpGrupoSubgrupo.Enabled = False
    End Sub

    Private Sub rbtResumen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtResumen.CheckedChanged
        tbpOrdenIngreso.Enabled = True
        tbpArticulo.Enabled = False
        tbpProveedor.Enabled = True
        tbpCentroCosto.Enabled = True
        tbpTipoMovimiento.Enabled = True
        tbpGrupoSubgrupo.Enabled = False
    End Sub

    Private Sub rbtResumenProveedor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtResumenProveedor.CheckedChanged
        tbpOrdenIngreso.Enabled = True
        tbpArticulo.Enabled = False
        tbpProveedor.Enabled = True
        tbpCentroCosto.Enabled = True
        tbpTipoMovimiento.Enabled = True
        tbpGrupoSubgrupo.Enabled = False
    End Sub

    ''' <summary>
    ''' The per-article report is the only one that enables the article tab, and it turns off the
    ''' provider and cost-centre tabs.
    ''' </summary>
    Private Sub rbtResumenArticulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtResumenArticulo.CheckedChanged
        tbpOrdenIngreso.Enabled = True
        tbpArticulo.Enabled = True
        tbpProveedor.Enabled = False
        tbpCentroCosto.Enabled = False
        tbpTipoMovimiento.Enabled = True
        tbpGrupoSubgrupo.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the shared article picker and tells it which caller it serves; this handler reads
    ''' nothing back after the dialog closes.
    ''' </summary>
    Private Sub btnSeleccionarArticulo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarArticulo.Click
        Dim f As frmArticuloSeleccionar = My.Forms.frmArticuloSeleccionar
        f.g_strEnviar = "Imprimir Orden Ingreso"
        f.ShowDialog()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Same as the article picker, for providers, through the picker's m_strEnviar field.
    ''' </summary>
    Private Sub btnSeleccionarTercero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarTercero.Click
        Dim f As frmTerceroSeleccionar = My.Forms.frmTerceroSeleccionar
        f.m_strEnviar = "Imprimir Orden Ingreso"
        f.ShowDialog()
        f = Nothing
    End Sub

    Private Sub rbtResumenTipoMovimiento_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtResumenTipoMovimiento.CheckedChanged
        tbpOrdenIngreso.Enabled = True
        tbpArticulo.Enabled = False
        tbpProveedor.Enabled = True
        tbpCentroCosto.Enabled = True
        tbpTipoMovimiento.Enabled = True
        tbpGrupoSubgrupo.Enabled = False
    End Sub

    ''' <summary>
    ''' Including providers enables the "all" check box, the identification box and its button
    ''' together.
    ''' </summary>
    Private Sub chkIncluirProveedores_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncluirProveedores.CheckedChanged
        chkTodosProveedores.Enabled = chkIncluirProveedores.CheckState = CheckState.Checked
        pg.ActDes(txtIdentificacionTercero, chkIncluirProveedores.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        btnSeleccionarTercero.Enabled = chkIncluirProveedores.CheckState = CheckState.Checked
    End Sub

    ''' <summary>
    ''' Same as the provider version, for the cost-centre controls.
    ''' </summary>
    Private Sub chkIncluirCentroCosto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncluirCentroCosto.CheckedChanged
        chkTodosCentroUtilidad.Enabled = chkIncluirCentroCosto.CheckState = CheckState.Checked
        pg.ActDes(txtCodigoCentroCosto, chkIncluirCentroCosto.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        btnSeleccionarCentroCosto.Enabled = chkIncluirCentroCosto.CheckState = CheckState.Checked
    End Sub

    ''' <summary>
    ''' Ticking "all cost centres" turns off the single-code box and its button.
    ''' </summary>
    Private Sub chkTodosCentroUtilidad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTodosCentroUtilidad.CheckedChanged
        pg.ActDes(txtCodigoCentroCosto, chkTodosCentroUtilidad.CheckState = CheckState.Unchecked, Nothing, "Vacio", "Vacio")
        btnSeleccionarCentroCosto.Enabled = chkTodosCentroUtilidad.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Enables or disables the type combo with the check box; -2 is passed to pg.ActDes as given.
    ''' </summary>
    Private Sub chkTipoMovimiento_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTipoMovimiento.CheckedChanged
        pg.ActDes(cboTipoMovimiento, chkTipoMovimiento.CheckState = CheckState.Checked, Nothing, -2, -2)
    End Sub

    ''' <summary>
    ''' Clears the cost-centre name and looks up the new code, so validation can treat an empty name
    ''' as unregistered.
    ''' </summary>
    Private Sub txtCodigoCentroCosto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCentroCosto.TextChanged
        txtCentroCosto.Text = ""
        If txtCodigoCentroCosto.Text <> "" Then
            BuscarCentroCosto()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the cost centre by code and shows its name; the code is quote-escaped like the
    ''' other lookups.
    ''' </summary>
    Public Sub BuscarCentroCosto()
        On Error GoTo L0

        Dim dt As DataTable
        Dim strSQL As String
        Cursor.Current = Cursors.WaitCursor
        strSQL = "SELECT * FROM centro_costo WHERE cod_centro_costo='" & Replace(txtCodigoCentroCosto.Text, "'", "''") & "'"
        dt = f_dtDataTable(strSQL, g_strConexion)
        If dt.Rows.Count <> 0 Then
            txtCentroCosto.Text = dt.Rows(0).Item("nom_centro_costo")
        Else
            txtCentroCosto.Text = ""
        End If
        ' Called only when the query succeeded; an error jumps past it to L0.
        pg.dtCerrar(dt)
L0:
        f_blnError()

    End Sub

    ''' <summary>
    ''' Hands the current code to the picker and reads the chosen code back from the same field.
    ''' </summary>
    Private Sub btnSeleccionarCentroCosto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCentroCosto.Click
        Dim f As frmCentroCostoSeleccionar = My.Forms.frmCentroCostoSeleccionar
        f.g_strEnviar = txtCodigoCentroCosto.Text
        f.ShowDialog()
        ' Writing the code raises txtCodigoCentroCosto_TextChanged when it changes, which
        ' refreshes the name.
        txtCodigoCentroCosto.Text = f.g_strEnviar
        f = Nothing
    End Sub

    ''' <summary>
    ''' Uses Click rather than CheckedChanged, and sets the group and subgroup combos together.
    ''' </summary>
    Private Sub chkGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGrupo.Click
        pg.ActDes(cboGrupo, chkGrupo.CheckState = CheckState.Checked, Nothing, -2, -2)
        pg.ActDes(cboSubgrupo, chkGrupo.CheckState = CheckState.Checked, Nothing, -2, -2)
    End Sub

    ''' <summary>
    ''' Reloads the subgroup list for the chosen group, each shown as "code -&gt; name" and sorted
    ''' by name.
    ''' </summary>
    Private Sub cboGrupo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGrupo.SelectedIndexChanged
        If cboGrupo.Text <> "" Then
            ' The group code in the filter comes from the item data of the selected group item.
            LlenarObjeto("alm_subgrupo INNER JOIN alm_grupo ON alm_subgrupo.cod_grupo = ALM_GRUPO.Cod_Grupo", "cod_subgrupo + ' -> ' + nom_subgrupo", "cod_subgrupo", "alm_grupo.cod_grupo ='" & cboGrupo.Items(cboGrupo.SelectedIndex).itemdata & "'", "nom_subgrupo", cboSubgrupo, g_strConexion, -1)
            cboSubgrupo.Items.Insert(0, New ItemData("", ""))
        Else
            ' Picking the blank group clears only the subgroup text; its list keeps the items of
            ' the previous group.
            cboSubgrupo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Group/subgroup report layout: same as the summary reports, plus the group tab.
    ''' </summary>
    Private Sub rbtResumenGrupoSubgrupo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtResumenGrupoSubgrupo.CheckedChanged
        tbpOrdenIngreso.Enabled = True
        tbpArticulo.Enabled = False
        tbpProveedor.Enabled = True
        tbpCentroCosto.Enabled = True
        tbpTipoMovimiento.Enabled = True
        tbpGrupoSubgrupo.Enabled = True
    End Sub
#End Region

End Class
