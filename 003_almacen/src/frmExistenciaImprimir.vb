''' <summary>
''' Windows form where the user picks one inventory report (kardex card, stock, items at their
''' maximum or minimum limit, items or invoices pending delivery, and two profit reports), sets
''' optional date and item-code ranges, and opens the result in frmReporteNet. Accepting checks two
''' select permissions, validates the enabled filters through f_blnDatosCorrectos, then calls the
''' report routine that matches the checked radio button. Each routine loads a report file from the
''' Reportes folder, fills its header formula fields, and binds it to a DataTable from
''' SqlS.f_dtDataTable, whose WHERE clause usually comes from f_strDonde. The radio handlers enable
''' or disable the filter tab pages and the stock checkboxes, and f_strDonde reads those Enabled and
''' CheckState values back, so the handlers decide which filters reach the SQL. A hidden chkotro
''' box, shown by double-clicking the end-date field, makes the invoice reports read the
''' alm_factura_*1 tables instead.
''' </summary>
Public Class frmExistenciaImprimir

    ''' <summary>
    ''' Pressing Enter in the end-date box moves to the next tab page and puts focus on chkArticulo,
    ''' so keyboard users can go from the date range to the item range without the mouse.
    ''' </summary>
    Private Sub mskFechaHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFechaHasta.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            tbc.SelectedIndex += 1
            Me.chkArticulo.Focus()
        End If
    End Sub

    'APROBADO
#Region "btnAceptar_Click"
    ''' <summary>
    ''' Handles Accept. The order of steps matters: permissions come first, then validation, then
    ''' one report routine. Validation stops here after showing its own message and moving focus. If
    ''' no radio button is checked, nothing is shown.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Cursor.Current = Cursors.WaitCursor
        'Permisos
        If SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion).PermisoSelect = False Then Me.Close() : Exit Sub
        ' Select permission on both ORDEN_INGRESO and ORDEN_EGRESO is required. A refusal on
        ' either one closes the whole form instead of only cancelling the click.
        If SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion).PermisoSelect = False Then Me.Close() : Exit Sub


        ' Verificacion de la integridad de los datos

        If Me.f_blnDatosCorrectos = False Then Exit Sub

        ' The radio buttons are tested in this fixed order and at most one branch runs. Each
        ' branch shows a modal report before Accept returns.
        If rbtTarjetaKardex.Checked = True Then
            TarjetaKardex()
        ElseIf rbtExistencias.Checked = True Then
            Existencia()
        ElseIf rbtArticuloTopeMaximo.Checked = True Then
            TopeMaximo()
        ElseIf rbtArticulosTopeMinimo.Checked = True Then
            TopeMinimo()
        ElseIf rbtporentregar.Checked = True Then
            porentregar()
        ElseIf rbtporentregarfactura.Checked = True Then
            porentregarfacturas()
        ElseIf rbtutilidad.Checked = True Then
            utilidad()
        ElseIf rbtutilidadarticulo.Checked = True Then
            utilidadarticulo()
        End If


    End Sub
#End Region

    ''' <summary>
    ''' Builds the kardex card from view_alm_kardex, ordered by num_movimiento. The item range and
    ''' the date range are copied into the art_desde/art_hasta and fecha labels only when their
    ''' boxes are checked. The rows themselves are filtered by f_strDonde.
    ''' </summary>
    Private Sub TarjetaKardex()


        ' Uses the default instance of frmReporteNet instead of creating a new form.
        Dim fHija As frmReporteNet : fHija = frmReporteNet
        Cursor.Current = Cursors.WaitCursor

        fHija.Text = "Tarjeta Kardex"
        ' The path is built from the application's own directory, so the Reportes folder must sit
        ' beside the executable.
        fHija.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Tarjeta_Kardex.rpt")
        ' Header values are uppercased and wrapped in single quotes, so the report formula
        ' receives them as text literals.
        fHija.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        If chkArticulo.CheckState = CheckState.Checked Then
            ' Single quotes inside the typed codes are doubled so the value stays one quoted
            ' literal. For example, A'1 becomes 'A''1'.
            fHija.g_Reporte.DataDefinition.FormulaFields("art_desde").Text = "'" & Replace(txtDesde.Text, "'", "''") & "'"
            fHija.g_Reporte.DataDefinition.FormulaFields("art_hasta").Text = "'" & Replace(txtHasta.Text, "'", "''") & "'"
        End If

        If chkFechaOrden.CheckState = CheckState.Checked Then
            fHija.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
        End If
        ' With no filter checked, f_strDonde returns an empty string and the view returns every
        ' movement.
        fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_alm_kardex " & f_strDonde() & "ORDER BY num_movimiento ", g_strConexion))

        Cursor.Current = Cursors.WaitCursor
        ' ShowDialog blocks until the report window closes. Setting fHija to Nothing afterwards
        ' only drops this local reference.
        fHija.ShowDialog()
        fHija = Nothing
    End Sub
    ''' <summary>
    ''' Lists items whose stock is at or below their minimum. The only filter comes from
    ''' f_strDonde's can_articulo &lt;= top_minimo clause: stock 3 with a minimum of 5 is listed,
    ''' stock 6 is not. can_articulo is returned a second time under the name cantidad.
    ''' </summary>
    Private Sub TopeMinimo()
        Dim fHija As frmReporteNet : fHija = frmReporteNet
        Cursor.Current = Cursors.WaitCursor

        fHija.Text = "Artículos Tope Mínimo"
        fHija.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\articulo_Tope_Minimo.rpt")
        fHija.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"

        fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT *, can_articulo as cantidad FROM view_alm_articulo " & f_strDonde(), g_strConexion))

        Cursor.Current = Cursors.WaitCursor
        fHija.ShowDialog()
        fHija = Nothing
    End Sub

    ''' <summary>
    ''' Mirrors TopeMinimo but uses f_strDonde's can_articulo &gt;= top_maximo clause, so an item
    ''' with stock 20 and a maximum of 20 is included. The item-range and stock-checkbox blocks of
    ''' f_strDonde add nothing for this option.
    ''' </summary>
    Private Sub TopeMaximo()
        Dim fHija As frmReporteNet : fHija = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        fHija.Text = "Artículos Tope Máximo"
        fHija.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\articulo_Tope_Maximo.rpt")
        fHija.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"

        fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT *, can_articulo as cantidad FROM view_alm_articulo " & f_strDonde(), g_strConexion))

        Cursor.Current = Cursors.WaitCursor
        fHija.ShowDialog()
        fHija = Nothing
    End Sub

#Region "Existencia"
    ''' <summary>
    ''' Stock report on Existencia_Consumo.rpt. With chkseries checked and enabled, it binds one row
    ''' per record of alm_articulo_serial joined to view_alm_articulo for items with maneja_serie =
    ''' 'S', exposing serie as cantidad and cant_articulo as existencias. That branch carries its
    ''' own fixed WHERE and does not call f_strDonde, so the item range reaches the report only as
    ''' the Des_Articulo/Has_Articulo labels.
    ''' </summary>
    Private Sub Existencia()
        Dim fHija As frmReporteNet : fHija = frmReporteNet
        Cursor.Current = Cursors.WaitCursor


        Dim dtDatos As DataTable
        Dim intIndex As Integer


        fHija.Text = "Existencias"
        fHija.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Existencia_Consumo.rpt")
        fHija.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        If chkArticulo.CheckState = CheckState.Checked Then
            fHija.g_Reporte.DataDefinition.FormulaFields("Des_Articulo").Text = "'" & Replace(txtDesde.Text, "'", "''") & "'"
            fHija.g_Reporte.DataDefinition.FormulaFields("Has_Articulo").Text = "'" & Replace(txtHasta.Text, "'", "''") & "'"
        End If
        If chkseries.CheckState = CheckState.Checked And chkseries.Enabled = True Then
            fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT alm_articulo_serial.cod_articulo, alm_articulo_serial.serie as cantidad, alm_articulo_serial.cant_articulo as existencias, view_alm_articulo.*  FROM view_alm_articulo INNER JOIN dbo.alm_articulo_serial ON dbo.alm_articulo_serial.cod_articulo = dbo.view_alm_articulo.cod_articulo  WHERE view_alm_articulo.maneja_serie = 'S' ", g_strConexion))
            Cursor.Current = Cursors.WaitCursor
            fHija.ShowDialog()
        Else
            ' In this path f_strDonde can add the item range, the zero-balance condition and the
            ' serial-handling condition, all specific to this option.
            fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_alm_articulo " & f_strDonde(), g_strConexion))
            Cursor.Current = Cursors.WaitCursor
            fHija.ShowDialog()
        End If

        fHija = Nothing


    End Sub
#End Region

    ''' <summary>
    ''' Pending-delivery report per invoice line. The aliases present the invoice number as
    ''' nom_grupo, the stock as cantidad, the ordered quantity as top_maximo and the delivered
    ''' quantity as top_minimo. f_strDonde then keeps only lines where the last two differ: 10
    ''' ordered and 4 delivered is listed, 10 and 10 is not. The chkseries branch runs the same
    ''' serial query as Existencia.
    ''' </summary>
    Private Sub porentregar()


        Dim fHija As frmReporteNet : fHija = frmReporteNet
        Cursor.Current = Cursors.WaitCursor


        Dim dtDatos As DataTable
        Dim intIndex As Integer


        fHija.Text = "Existencias"
        fHija.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\articulo_entregar.rpt")
        fHija.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        If chkArticulo.CheckState = CheckState.Checked Then
            fHija.g_Reporte.DataDefinition.FormulaFields("Des_Articulo").Text = "'" & Replace(txtDesde.Text, "'", "''") & "'"
            fHija.g_Reporte.DataDefinition.FormulaFields("Has_Articulo").Text = "'" & Replace(txtHasta.Text, "'", "''") & "'"
        End If
        If chkseries.CheckState = CheckState.Checked And chkseries.Enabled = True Then
            fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT alm_articulo_serial.cod_articulo, alm_articulo_serial.serie as cantidad, alm_articulo_serial.cant_articulo as existencias, view_alm_articulo.*  FROM view_alm_articulo INNER JOIN dbo.alm_articulo_serial ON dbo.alm_articulo_serial.cod_articulo = dbo.view_alm_articulo.cod_articulo  WHERE view_alm_articulo.maneja_serie = 'S' ", g_strConexion))
            Cursor.Current = Cursors.WaitCursor
            fHija.ShowDialog()
        Else
            ' chkotro picks alm_factura_detalle1 instead of alm_factura_detalle. f_strDonde reads
            ' the same box, so its clause names the same detail table as this FROM.
            If chkotro.Checked = True Then
                fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT        dbo.alm_factura_detalle1.num_factura as nom_grupo, dbo.alm_factura_detalle1.cod_articulo, dbo.alm_articulo.nom_articulo, " + _
"dbo.alm_articulo.can_articulo as cantidad, dbo.alm_factura_detalle1.can_articulo AS top_maximo, dbo.alm_factura_detalle1.cant_entregado as top_minimo " + _
"FROM            dbo.alm_articulo INNER JOIN  dbo.alm_factura_detalle1 ON dbo.alm_articulo.cod_articulo = dbo.alm_factura_detalle1.cod_articulo " & f_strDonde(), g_strConexion))
                Cursor.Current = Cursors.WaitCursor
                fHija.ShowDialog()
            Else
                fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT        dbo.alm_factura_detalle.num_factura as nom_grupo, dbo.alm_factura_detalle.cod_articulo, dbo.alm_articulo.nom_articulo, " + _
"dbo.alm_articulo.can_articulo as cantidad, dbo.alm_factura_detalle.can_articulo AS top_maximo, dbo.alm_factura_detalle.cant_entregado as top_minimo " + _
"FROM            dbo.alm_articulo INNER JOIN  dbo.alm_factura_detalle ON dbo.alm_articulo.cod_articulo = dbo.alm_factura_detalle.cod_articulo " & f_strDonde(), g_strConexion))
                Cursor.Current = Cursors.WaitCursor
                fHija.ShowDialog()
            End If
        End If

        fHija = Nothing


    End Sub

    ''' <summary>
    ''' Works like porentregar but also joins the invoice header, adding the invoice date as
    ''' nom_subgrupo and valor_letras. f_strDonde adds a filter only when chkFechaOrden is checked;
    ''' it then combines the pending-quantity test with the fec_factura range. With the date box
    ''' unchecked, no WHERE is added and every invoice line is returned, delivered or not.
    ''' </summary>
    Private Sub porentregarfacturas()

        Dim fHija As frmReporteNet : fHija = frmReporteNet
        Cursor.Current = Cursors.WaitCursor


        Dim dtDatos As DataTable
        Dim intIndex As Integer


        fHija.Text = "Existencias"
        fHija.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\articulo_entregar_factura.rpt")
        fHija.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        If chkArticulo.CheckState = CheckState.Checked Then
            fHija.g_Reporte.DataDefinition.FormulaFields("Des_Articulo").Text = "'" & Replace(txtDesde.Text, "'", "''") & "'"
            fHija.g_Reporte.DataDefinition.FormulaFields("Has_Articulo").Text = "'" & Replace(txtHasta.Text, "'", "''") & "'"
        End If
        If chkseries.CheckState = CheckState.Checked And chkseries.Enabled = True Then
            fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT alm_articulo_serial.cod_articulo, alm_articulo_serial.serie as cantidad, alm_articulo_serial.cant_articulo as existencias, view_alm_articulo.*  FROM view_alm_articulo INNER JOIN dbo.alm_articulo_serial ON dbo.alm_articulo_serial.cod_articulo = dbo.view_alm_articulo.cod_articulo  WHERE view_alm_articulo.maneja_serie = 'S' ", g_strConexion))
            Cursor.Current = Cursors.WaitCursor
            fHija.ShowDialog()
        Else
            If chkotro.Checked = True Then
                fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT dbo.alm_factura_detalle1.num_factura as nom_grupo, dbo.alm_factura_detalle1.cod_articulo, dbo.alm_articulo.nom_articulo, dbo.alm_articulo.can_articulo as cantidad, dbo.alm_factura_detalle1.can_articulo AS top_maximo, dbo.alm_factura_detalle1.cant_entregado as top_minimo, dbo.alm_factura_encabezado1.fec_factura as nom_subgrupo, dbo.alm_factura_encabezado1.valor_letras " +
"FROM dbo.alm_articulo INNER JOIN  dbo.alm_factura_detalle1 ON dbo.alm_articulo.cod_articulo = dbo.alm_factura_detalle1.cod_articulo INNER JOIN  dbo.alm_factura_encabezado1 ON dbo.alm_factura_detalle1.num_factura = dbo.alm_factura_encabezado1.num_factura " & f_strDonde(), g_strConexion))
                Cursor.Current = Cursors.WaitCursor
                fHija.ShowDialog()
            Else

                fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT        dbo.alm_factura_detalle.num_factura as nom_grupo, dbo.alm_factura_detalle.cod_articulo, dbo.alm_articulo.nom_articulo, " + _
"dbo.alm_articulo.can_articulo as cantidad, dbo.alm_factura_detalle.can_articulo AS top_maximo, dbo.alm_factura_detalle.cant_entregado as top_minimo, dbo.alm_factura_encabezado.fec_factura as nom_subgrupo, dbo.alm_factura_encabezado.valor_letras " +
"FROM   dbo.alm_articulo INNER JOIN  dbo.alm_factura_detalle ON dbo.alm_articulo.cod_articulo = dbo.alm_factura_detalle.cod_articulo INNER JOIN  dbo.alm_factura_encabezado ON dbo.alm_factura_detalle.num_factura = dbo.alm_factura_encabezado.num_factura " & f_strDonde(), g_strConexion))
                Cursor.Current = Cursors.WaitCursor
                fHija.ShowDialog()
            End If
        End If

        fHija = Nothing
    End Sub


    ''' <summary>
    ''' Profit report over invoice lines. The item's val_articulo is exposed as top_maximo, the
    ''' invoiced value as top_minimo and the invoiced quantity as cantidad, with the header date as
    ''' nom_subgrupo and est_factura included. When chkFechaOrden is checked, f_strDonde limits rows
    ''' to that fec_factura range and est_factura = 'A'. When it is unchecked, no WHERE is added and
    ''' invoices in every state are included.
    ''' </summary>
    Private Sub utilidad()


        Dim fHija As frmReporteNet : fHija = frmReporteNet
        Cursor.Current = Cursors.WaitCursor


        Dim dtDatos As DataTable
        Dim intIndex As Integer


        fHija.Text = "Existencias"
        fHija.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\utilidad_bienes.rpt")
        fHija.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        If chkArticulo.CheckState = CheckState.Checked Then
            fHija.g_Reporte.DataDefinition.FormulaFields("Des_Articulo").Text = "'" & Replace(txtDesde.Text, "'", "''") & "'"
            fHija.g_Reporte.DataDefinition.FormulaFields("Has_Articulo").Text = "'" & Replace(txtHasta.Text, "'", "''") & "'"
        End If
        If chkseries.CheckState = CheckState.Checked And chkseries.Enabled = True Then
            fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT alm_articulo_serial.cod_articulo, alm_articulo_serial.serie as cantidad, alm_articulo_serial.cant_articulo as existencias, view_alm_articulo.*  FROM view_alm_articulo INNER JOIN dbo.alm_articulo_serial ON dbo.alm_articulo_serial.cod_articulo = dbo.view_alm_articulo.cod_articulo  WHERE view_alm_articulo.maneja_serie = 'S' ", g_strConexion))
            Cursor.Current = Cursors.WaitCursor
            fHija.ShowDialog()
        Else
            If chkotro.Checked = True Then
                fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT dbo.alm_factura_detalle1.num_factura as nom_grupo, dbo.alm_factura_detalle1.cod_articulo, dbo.alm_articulo.nom_articulo, dbo.alm_articulo.val_articulo as top_maximo, dbo.alm_factura_detalle1.can_articulo AS cantidad, dbo.alm_factura_detalle1.val_articulo as top_minimo, dbo.alm_factura_encabezado1.fec_factura as nom_subgrupo, dbo.alm_factura_encabezado1.valor_letras, dbo.alm_factura_encabezado1.est_factura " +
"FROM dbo.alm_articulo INNER JOIN  dbo.alm_factura_detalle1 ON dbo.alm_articulo.cod_articulo = dbo.alm_factura_detalle1.cod_articulo INNER JOIN  dbo.alm_factura_encabezado1 ON dbo.alm_factura_detalle1.num_factura = dbo.alm_factura_encabezado1.num_factura " & f_strDonde(), g_strConexion))
                Cursor.Current = Cursors.WaitCursor
                fHija.ShowDialog()
            Else

                fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT        dbo.alm_factura_detalle.num_factura as nom_grupo, dbo.alm_factura_detalle.cod_articulo, dbo.alm_articulo.nom_articulo, dbo.alm_articulo.val_articulo as top_maximo, dbo.alm_factura_detalle.can_articulo AS cantidad, dbo.alm_factura_detalle.val_articulo as top_minimo, dbo.alm_factura_encabezado.fec_factura as nom_subgrupo, dbo.alm_factura_encabezado.valor_letras, dbo.alm_factura_encabezado.est_factura " +
"FROM   dbo.alm_articulo INNER JOIN  dbo.alm_factura_detalle ON dbo.alm_articulo.cod_articulo = dbo.alm_factura_detalle.cod_articulo INNER JOIN  dbo.alm_factura_encabezado ON dbo.alm_factura_detalle.num_factura = dbo.alm_factura_encabezado.num_factura " & f_strDonde(), g_strConexion))
                Cursor.Current = Cursors.WaitCursor
                fHija.ShowDialog()
            End If
        End If
        fHija = Nothing

    End Sub

    ''' <summary>
    ''' Uses the same query shape and filter as utilidad, bound to utilidad_articulo.rpt.
    ''' </summary>
    Private Sub utilidadarticulo()


        Dim fHija As frmReporteNet : fHija = frmReporteNet
        Cursor.Current = Cursors.WaitCursor


        Dim dtDatos As DataTable
        Dim intIndex As Integer


        fHija.Text = "Existencias"
        fHija.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\utilidad_articulo.rpt")
        fHija.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        ' The fecha label is always filled from the two date boxes, whether or not chkFechaOrden
        ' is checked. The rows are date-filtered only when it is checked.
        fHija.g_Reporte.DataDefinition.FormulaFields("fecha").Text = "'Desde: " & mskFechaDesde.Text & "   -   Hasta: " & mskFechaHasta.Text & "'"

        If chkArticulo.CheckState = CheckState.Checked Then
            fHija.g_Reporte.DataDefinition.FormulaFields("Des_Articulo").Text = "'" & Replace(txtDesde.Text, "'", "''") & "'"
            fHija.g_Reporte.DataDefinition.FormulaFields("Has_Articulo").Text = "'" & Replace(txtHasta.Text, "'", "''") & "'"
        End If
        If chkseries.CheckState = CheckState.Checked And chkseries.Enabled = True Then
            fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT alm_articulo_serial.cod_articulo, alm_articulo_serial.serie as cantidad, alm_articulo_serial.cant_articulo as existencias, view_alm_articulo.*  FROM view_alm_articulo INNER JOIN dbo.alm_articulo_serial ON dbo.alm_articulo_serial.cod_articulo = dbo.view_alm_articulo.cod_articulo  WHERE view_alm_articulo.maneja_serie = 'S' ", g_strConexion))
            Cursor.Current = Cursors.WaitCursor
            fHija.ShowDialog()
        Else
            If chkotro.Checked = True Then
                fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT dbo.alm_factura_detalle1.num_factura as nom_grupo, dbo.alm_factura_detalle1.cod_articulo, dbo.alm_articulo.nom_articulo, dbo.alm_articulo.val_articulo as top_maximo, dbo.alm_factura_detalle1.can_articulo AS cantidad, dbo.alm_factura_detalle1.val_articulo as top_minimo, dbo.alm_factura_encabezado1.fec_factura as nom_subgrupo, dbo.alm_factura_encabezado1.valor_letras, dbo.alm_factura_encabezado1.est_factura " +
"FROM dbo.alm_articulo INNER JOIN  dbo.alm_factura_detalle1 ON dbo.alm_articulo.cod_articulo = dbo.alm_factura_detalle1.cod_articulo INNER JOIN  dbo.alm_factura_encabezado1 ON dbo.alm_factura_detalle1.num_factura = dbo.alm_factura_encabezado1.num_factura " & f_strDonde(), g_strConexion))
                Cursor.Current = Cursors.WaitCursor
                fHija.ShowDialog()
            Else

                fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT dbo.alm_factura_detalle.num_factura as nom_grupo, dbo.alm_factura_detalle.cod_articulo, dbo.alm_articulo.nom_articulo, dbo.alm_articulo.val_articulo as top_maximo, dbo.alm_factura_detalle.can_articulo AS cantidad, dbo.alm_factura_detalle.val_articulo as top_minimo, dbo.alm_factura_encabezado.fec_factura as nom_subgrupo, dbo.alm_factura_encabezado.valor_letras, dbo.alm_factura_encabezado.est_factura " +
"FROM   dbo.alm_articulo INNER JOIN  dbo.alm_factura_detalle ON dbo.alm_articulo.cod_articulo = dbo.alm_factura_detalle.cod_articulo INNER JOIN  dbo.alm_factura_encabezado ON dbo.alm_factura_detalle.num_factura = dbo.alm_factura_encabezado.num_factura " & f_strDonde(), g_strConexion))
                Cursor.Current = Cursors.WaitCursor
                fHija.ShowDialog()
            End If
        End If

        fHija = Nothing

    End Sub
    ''' <summary>
    ''' Matches Existencia's non-serial path: it loads Existencia_Consumo.rpt with the header and
    ''' item-range labels and binds view_alm_articulo filtered by f_strDonde.
    ''' </summary>
    Private Sub Existencia_serial()
        Dim fHija As frmReporteNet : fHija = frmReporteNet
        Cursor.Current = Cursors.WaitCursor


        fHija.Text = "Existencias"
        fHija.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Existencia_Consumo.rpt")
        fHija.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
        fHija.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
        If chkArticulo.CheckState = CheckState.Checked Then
            fHija.g_Reporte.DataDefinition.FormulaFields("Des_Articulo").Text = "'" & Replace(txtDesde.Text, "'", "''") & "'"
            fHija.g_Reporte.DataDefinition.FormulaFields("Has_Articulo").Text = "'" & Replace(txtHasta.Text, "'", "''") & "'"
        End If
        fHija.g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_alm_articulo " & f_strDonde(), g_strConexion))
        Cursor.Current = Cursors.WaitCursor
        fHija.ShowDialog()

        fHija = Nothing
    End Sub
#Region "f_strDonde"
    ''' <summary>
    ''' Builds the WHERE text appended to the report queries from the current form state. Each block
    ''' checks a tab page's or a checkbox's Enabled flag together with the selected report, so a
    ''' control the radio handlers disabled adds nothing even if it stays checked. Later general
    ''' blocks join with AND when text is already present. The report-specific blocks near the end
    ''' start their own WHERE and rely on the earlier blocks having added nothing for those reports.
    ''' </summary>
    Private Function f_strDonde() As String
        Dim strDonde = ""

        ' A disabled tab control turns off every filter, including the report-specific clauses
        ' below.
        If tbc.Enabled = False Then Return ""

        If tbc.TabPages.Item(0).Enabled Then
            ' The invoice-based reports are kept out of this kardex date clause; some of them
            ' filter on fec_factura further down.
            If chkFechaOrden.CheckState = CheckState.Checked And rbtporentregar.Checked = False And rbtporentregarfactura.Checked = False And rbtutilidad.Checked = False And rbtutilidadarticulo.Checked = False Then
                If strDonde <> "" Then strDonde = strDonde & " AND "
                ' strDonde is still empty here, so this clause carries WHERE itself. These are the
                ' same conditions under which f_blnDatosCorrectos ran IsDate on both boxes. CDate
                ' parses the typed text and Format turns it into an eight-digit year-month-day
                ' string, so the fifth of March ends in 0305 whatever the day/month order.
                strDonde = strDonde & "WHERE view_alm_kardex.fec_movimiento BETWEEN  '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "'"
            End If
        End If

        If tbc.TabPages.Item(1).Enabled Then
            ' The item range applies only to the kardex and stock reports, each using the view its
            ' query reads. For example, Desde A1 and Hasta A9 on the kardex gives
            ' view_alm_kardex.cod_articulo >= 'A1' AND view_alm_kardex.cod_articulo <= 'A9', with
            ' both ends included.
            If chkArticulo.CheckState = CheckState.Checked And (rbtTarjetaKardex.Checked Or rbtExistencias.Checked) Then
                If strDonde <> "" Then
                    strDonde = strDonde & " AND "
                Else
                    strDonde = strDonde & " WHERE "
                End If
                If rbtTarjetaKardex.Checked = True Then
                    strDonde = strDonde & "view_alm_kardex.cod_articulo >= '" & Replace(txtDesde.Text, "'", "''") & "' AND view_alm_kardex.cod_articulo <= '" & Replace(txtHasta.Text, "'", "''") & "'"
                ElseIf rbtExistencias.Checked = True Then
                    strDonde = strDonde & "view_alm_articulo.cod_articulo >= '" & Replace(txtDesde.Text, "'", "''") & "' AND view_alm_articulo.cod_articulo <= '" & Replace(txtHasta.Text, "'", "''") & "'"
                End If
            End If
        End If

        ' Applies only to Existencias while the box is enabled. Checked keeps only zero balances, unchecked
        ' removes them, and Indeterminate adds nothing.
        If chkSaldoCero.CheckState = CheckState.Checked And chkSaldoCero.Enabled = True And rbtExistencias.Checked Then
            If strDonde <> "" Then
                strDonde = strDonde & " AND "
            Else
                strDonde = strDonde & " WHERE "
            End If
            strDonde = strDonde & "view_alm_articulo.existencias  = '0'"
        ElseIf chkSaldoCero.CheckState = CheckState.Unchecked And chkSaldoCero.Enabled = True And rbtExistencias.Checked Then
            If strDonde <> "" Then
                strDonde = strDonde & " AND "
            Else
                strDonde = strDonde & " WHERE "
            End If
            strDonde = strDonde & "view_alm_articulo.existencias  <> '0'"
        End If

        ' The serial-handling box follows the same three-state rule, again only for Existencias
        ' while enabled: Checked adds maneja_serie = 'S', Unchecked adds maneja_serie <> 'T', and
        ' Indeterminate adds nothing.
        If chkseries.CheckState = CheckState.Checked And chkseries.Enabled = True And rbtExistencias.Checked Then
            If strDonde <> "" Then
                strDonde = strDonde & " AND "
            Else
                strDonde = strDonde & " WHERE "
            End If
            strDonde = strDonde & "view_alm_articulo.maneja_serie  = 'S'"
        ElseIf chkseries.CheckState = CheckState.Unchecked And chkseries.Enabled = True And rbtExistencias.Checked Then
            If strDonde <> "" Then
                strDonde = strDonde & " AND "
            Else
                strDonde = strDonde & " WHERE "
            End If
            strDonde = strDonde & "view_alm_articulo.maneja_serie  <> 'T'"
        End If


        ' Unqualified column names resolve against view_alm_articulo, the only source in the
        ' TopeMinimo and TopeMaximo queries.
        If rbtArticulosTopeMinimo.Checked Then
            strDonde = strDonde & " WHERE can_articulo <= top_minimo"
        End If

        If rbtArticuloTopeMaximo.Checked Then
            strDonde = strDonde & " WHERE can_articulo >= top_maximo"

        End If
        ' The pending-delivery condition for porentregar is always added, whatever the date box
        ' says. The table name follows chkotro to match the query's FROM.
        If rbtporentregar.Checked Then
            If chkotro.Checked = True Then
                strDonde = strDonde & " WHERE dbo.alm_factura_detalle1.can_articulo <> dbo.alm_factura_detalle1.cant_entregado "

            Else
                strDonde = strDonde & " WHERE dbo.alm_factura_detalle.can_articulo <> dbo.alm_factura_detalle.cant_entregado "
            End If
        End If


        ' For the invoice-level pending report, both conditions come only with a checked date box.
        ' fec_factura is compared with the same yyyyMMdd text used for kardex dates.
        If rbtporentregarfactura.Checked = True And chkFechaOrden.Checked Then
            If chkotro.Checked = True Then
                strDonde = strDonde & "WHERE dbo.alm_factura_detalle1.can_articulo <> dbo.alm_factura_detalle1.cant_entregado and alm_factura_encabezado1.fec_factura BETWEEN  '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "'"
            Else
                strDonde = strDonde & "WHERE dbo.alm_factura_detalle.can_articulo <> dbo.alm_factura_detalle.cant_entregado and alm_factura_encabezado.fec_factura BETWEEN  '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "'"
            End If
        End If

        ' Profit reports keep only headers with est_factura = 'A' inside the date range. As in the
        ' block above, nothing is added when the date box is unchecked.
        If rbtutilidad.Checked = True And chkFechaOrden.Checked = True Then
            If chkotro.Checked = True Then
                strDonde = strDonde & "WHERE dbo.alm_factura_encabezado1.fec_factura BETWEEN  '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "' AND dbo.alm_factura_encabezado1.est_factura = 'A' "
            Else
                strDonde = strDonde & "WHERE dbo.alm_factura_encabezado.fec_factura BETWEEN  '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "' AND dbo.alm_factura_encabezado.est_factura = 'A' "

            End If
        End If

        ' Same clause for utilidadarticulo, whose query names the same header tables as utilidad.
        If rbtutilidadarticulo.Checked = True And chkFechaOrden.Checked = True Then
            If chkotro.Checked = True Then
                strDonde = strDonde & "WHERE dbo.alm_factura_encabezado1.fec_factura BETWEEN  '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "' AND dbo.alm_factura_encabezado1.est_factura = 'A' "
            Else
                strDonde = strDonde & "WHERE dbo.alm_factura_encabezado.fec_factura BETWEEN  '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "' AND dbo.alm_factura_encabezado.est_factura = 'A' "

            End If
        End If

        ' The text either already includes its WHERE keyword or is empty when no block applied.
        Return strDonde
    End Function
#End Region
    'APROBADO
#Region "f_blnDatosCorrectos"
    ''' <summary>
    ''' Validates only the filters f_strDonde will read: the dates when the first tab page is
    ''' enabled and the date box is checked, and the item codes when the second page is enabled and
    ''' the item box is checked. On the first failure it shows a message, switches to the tab
    ''' holding the bad field and focuses it. Exit Function then returns the Boolean default False,
    ''' which makes btnAceptar_Click stop without building a report.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If tbc.TabPages.Item(0).Enabled Then
            If chkFechaOrden.CheckState = CheckState.Checked Then
                ' Each bound is tested on its own so focus lands on the field that failed.
                If Not IsDate(mskFechaDesde.Text) Then
                    MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 0
                    Me.mskFechaDesde.Focus()
                    Exit Function
                End If
                If Not IsDate(mskFechaHasta.Text) Then
                    MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 0
                    Me.mskFechaHasta.Focus()
                    Exit Function
                End If
            End If
        End If

        If tbc.TabPages.Item(1).Enabled Then
            If chkArticulo.CheckState = CheckState.Checked Then

                ' Only emptiness is checked here. The codes are not looked up, and a Desde greater
                ' than Hasta passes and simply gives an empty range in the query.
                If txtDesde.Text = "" Then
                    MsgBox("Debe ingresar el código de un artículo inicial.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 1
                    Me.txtDesde.Focus()
                    Exit Function
                End If
                If txtHasta.Text = "" Then
                    MsgBox("Debe ingresar el código de un artículo final.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 1
                    Me.txtHasta.Focus()
                    Exit Function
                End If

            End If
        End If
        ' Reached only when every enabled and checked filter passed.
        Return True

    End Function
#End Region

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Kardex enables both filter pages and disables the two stock checkboxes, whose clauses in
    ''' f_strDonde apply only to Existencias.
    ''' </summary>
    Private Sub rbtTarjetaKardex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtTarjetaKardex.CheckedChanged
        Me.tbpArticulo.Enabled = True
        Me.tbpFecha.Enabled = True

        chkSaldoCero.Enabled = False
        chkseries.Enabled = False
    End Sub

    ''' <summary>
    ''' Existencias takes an item range but no date range. It is the only handler here that enables
    ''' chkSaldoCero and chkseries.
    ''' </summary>
    Private Sub rbtExistencias_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtExistencias.CheckedChanged
        Me.tbpArticulo.Enabled = True
        Me.tbpFecha.Enabled = False

        chkSaldoCero.Enabled = True
        chkseries.Enabled = True

    End Sub

    ''' <summary>
    ''' The limit reports take neither range nor stock checkbox. Their filter is fixed in
    ''' f_strDonde.
    ''' </summary>
    Private Sub rbtArticuloTopeMaximo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtArticuloTopeMaximo.CheckedChanged
        Me.tbpArticulo.Enabled = False
        Me.tbpFecha.Enabled = False

        chkSaldoCero.Enabled = False
        chkseries.Enabled = False
    End Sub

    ''' <summary>
    ''' Applies the same settings as the maximum-limit option.
    ''' </summary>
    Private Sub rbtArticulosTopeMinimo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtArticulosTopeMinimo.CheckedChanged
        Me.tbpArticulo.Enabled = False
        Me.tbpFecha.Enabled = False

        chkSaldoCero.Enabled = False
        chkseries.Enabled = False
    End Sub

    ''' <summary>
    ''' ActDes receives the box's checked state for each date field, so both date inputs follow
    ''' chkFechaOrden together.
    ''' </summary>
    Private Sub chkFechaOrden_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFechaOrden.CheckedChanged
        ActDes(mskFechaDesde, chkFechaOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        ActDes(mskFechaHasta, chkFechaOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' The item-code fields follow chkArticulo in the same way.
    ''' </summary>
    Private Sub chkArticulo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkArticulo.CheckedChanged
        ActDes(txtDesde, chkArticulo.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtHasta, chkArticulo.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' Disposes the form as soon as it closes.
    ''' </summary>
    Private Sub frmExistenciaImprimir_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Button images come from frmImg. On Error Resume Next lets the form load without them if the
    ''' lookup fails, and On Error GoTo 0 restores normal error handling before the defaults are
    ''' set. If checking rbtTarjetaKardex changes its state, its handler runs and sets up the filter
    ''' pages for the kardex report.
    ''' </summary>
    Private Sub frmExistenciaImprimir_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.btnAceptar.Image = frmImg.img.Images.Item("ok")
        Me.btnCancelar.Image = frmImg.img.Images.Item("prohibido")
        On Error GoTo 0


        rbtTarjetaKardex.Checked = True
        tbc.SelectedIndex = 0

    End Sub

    Private Sub chkSaldoCero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaldoCero.CheckedChanged

    End Sub

    ''' <summary>
    ''' Only enables the date page. The item page and the stock checkboxes keep whatever the
    ''' previously selected option left.
    ''' </summary>
    Private Sub rbtutilidad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtutilidad.CheckedChanged
        Me.tbpFecha.Enabled = True

    End Sub

    Private Sub mskFechaHasta_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskFechaHasta.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Double-clicking the end-date box reveals chkotro, which switches the invoice reports and
    ''' their filters to the alm_factura_*1 tables.
    ''' </summary>
    Private Sub mskFechaHasta_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mskFechaHasta.MouseDoubleClick
        chkotro.Visible = True
    End Sub

End Class
