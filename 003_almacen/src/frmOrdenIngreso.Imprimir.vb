' Handles the detail entry, keyboard navigation and printing for the stock receipt order form.
' Articles typed into the entry fields are appended to dgvDetalle with their tax amounts, and
' CalcularTotal refreshes the totals after each insert or removal. When txtSerial is enabled,
' Enter in the serial box adds the row; otherwise Enter in txtIca or txtUtilidad does. The
' printing handlers load Crystal Reports files from the Reportes folder beside the executable. The
' accounting voucher first rebuilds the CON_IMPRIMIR_MOVIMIENTO scratch tables inside
' g_Transaccion and commits before the report reads them through a separate connection.
Imports almacen.pg
Imports almacen.SqlS
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one detail row from the entry fields and the account codes already loaded into the
    ''' form's str* fields, then derives the row's amounts. Nothing is added when
    ''' f_blnDatosCorrectosArticulo rejects the input.
    ''' </summary>
    Private Sub ArticuloLlenarGrilla()
        If f_blnDatosCorrectosArticulo() = False Then Exit Sub
        With dgvDetalle
            .Rows.Add()
            .Rows(.RowCount - 1).Cells("cod_articulo").Value = txtCodigoArticulo.Text
            .Rows(.RowCount - 1).Cells("nom_articulo").Value = txtArticulo.Text
            .Rows(.RowCount - 1).Cells("can_articulo").Value = f_Val(txtcan_articulo.Text)
            .Rows(.RowCount - 1).Cells("val_articulo").Value = f_Val(txtValor.Text)
            .Rows(.RowCount - 1).Cells("iva_articulo").Value = f_Val(txtIva.Text)
            .Rows(.RowCount - 1).Cells("ica_articulo").Value = f_Val(txtIca.Text)
            ' Every new row starts with no discount, so grantotal below only subtracts a discount
            ' if one is set later.
            .Rows(.RowCount - 1).Cells("descuento").Value = 0
            .Rows(.RowCount - 1).Cells("serial").Value = txtSerial.Text
            .Rows(.RowCount - 1).Cells("codigo_inventario").Value = Trim(strCodigoInventario)
            .Rows(.RowCount - 1).Cells("cuenta_inventario").Value = Trim(strCuentaInventario)
            .Rows(.RowCount - 1).Cells("codigo_causacion").Value = Trim(strCodigoCausacion)
            .Rows(.RowCount - 1).Cells("cuenta_causacion").Value = Trim(strCuentaCausacion)
            .Rows(.RowCount - 1).Cells("codigo_cuenta_iva").Value = Trim(strCodigoCuentaIVA)
            .Rows(.RowCount - 1).Cells("nombre_cuenta_iva").Value = Trim(strNombreCuentaIVA)
            .Rows(.RowCount - 1).Cells("codigo_cuenta_ica").Value = Trim(strCodigoCuentaICA)
            .Rows(.RowCount - 1).Cells("nombre_cuenta_ica").Value = Trim(strNombreCuentaICA)
            .Rows(.RowCount - 1).Cells("codigo_inventario_niif").Value = Trim(strCodigoInventarioniif)
            .Rows(.RowCount - 1).Cells("cuenta_inventario_niif").Value = Trim(strCuentaInventarioniif)
            .Rows(.RowCount - 1).Cells("codigo_causacion_niif").Value = Trim(strCodigoCausacionniif)
            .Rows(.RowCount - 1).Cells("cuenta_causacion_niif").Value = Trim(strCuentaCausacionniif)
            .Rows(.RowCount - 1).Cells("codigo_iva_niif").Value = Trim(strCodigoCuentaIVAniif)
            .Rows(.RowCount - 1).Cells("cuenta_iva_niif").Value = Trim(strNombreCuentaIVAniif)
            .Rows(.RowCount - 1).Cells("fec_vencimiento").Value = mskfechavence.Text
        End With
        With dgvDetalle
            ' IVA is a percentage but ICA is per thousand. For example, quantity 2, value 1000,
            ' IVA 19 and ICA 7 give iva_valor 380, ica_valor 14, total 2000 and grantotal 2000 +
            ' 380 - 14 - 0 = 2366.
            .Rows(.RowCount - 1).Cells("iva_valor").Value = f_Val(.Rows(.RowCount - 1).Cells("can_articulo").Value) * f_Val(.Rows(.RowCount - 1).Cells("val_articulo").Value) * f_Val(.Rows(.RowCount - 1).Cells("iva_articulo").Value) / 100
            .Rows(.RowCount - 1).Cells("ica_valor").Value = f_Val(.Rows(.RowCount - 1).Cells("can_articulo").Value) * f_Val(.Rows(.RowCount - 1).Cells("val_articulo").Value) * f_Val(.Rows(.RowCount - 1).Cells("ica_articulo").Value) / 1000
            .Rows(.RowCount - 1).Cells("total").Value = f_Val(.Rows(.RowCount - 1).Cells("can_articulo").Value) * f_Val(.Rows(.RowCount - 1).Cells("val_articulo").Value)
            .Rows(.RowCount - 1).Cells("grantotal").Value = f_Val(.Rows(.RowCount - 1).Cells("total").Value) + f_Val(.Rows(.RowCount - 1).Cells("iva_valor").Value) - f_Val(.Rows(.RowCount - 1).Cells("ica_valor").Value) - f_Val(.Rows(.RowCount - 1).Cells("descuento").Value)
            ' Grid totals are recomputed only after the amounts of the new row are set, so
            ' CalcularTotal sees the complete row.
            CalcularTotal()
        End With
        ' With serials enabled, only the serial box is cleared, so the same article can be entered
        ' again with the next serial. Otherwise all article fields are reset for a new article.
        If txtSerial.Enabled = True Then
            txtSerial.Text = ""
            txtSerial.Focus()
        Else
            txtCodigoArticulo.Text = ""
            txtArticulo.Text = ""
            txtcan_articulo.Text = 0
            txtValor.Text = 0
            txtSerial.Text = ""
            txtIva.Text = 0
            txtIca.Text = 0
            txtCodigoArticulo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Looks up the third party of a purchase order only for the "Por Orden de Compra" receipt
    ''' type, when a number was typed and the form is not editing an existing order.
    ''' </summary>
    Private Sub txtNumeroOrdenCompra_LostFocus(sender As Object, e As EventArgs) Handles txtNumeroOrdenCompra.LostFocus
        If cboTipoIngreso.Text = "Por Orden de Compra" And txtNumeroOrdenCompra.Text <> "" Then
            If m_blnEditando = False Then
                BuscarTerceroOrdenCompra()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the picker that matches m_strInternoExterno: cost centres for "I" and third parties
    ''' for "E". Any other value does nothing.
    ''' </summary>
    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        If m_strInternoExterno = "I" Then
            ' My.Forms returns the default instance, so the picker keeps its state between
            ' openings. The chosen code is read back from g_strEnviar after the modal dialog
            ' closes.
            Dim g As frmCentroCostoSeleccionar = My.Forms.frmCentroCostoSeleccionar
            g.g_strEnviar = txtIdentificacionTercero.Text
            g.ShowDialog()
            txtIdentificacionTercero.Text = g.g_strEnviar
        ElseIf m_strInternoExterno = "E" Then
            Dim g As frmTerceroSeleccionar = My.Forms.frmTerceroSeleccionar
            g.m_strCodigo = txtIdentificacionTercero.Text
            ' The third-party picker is tagged with the caller name and is not read back here. Any
            ' value it returns has to reach this form by another route.
            g.m_strEnviar = "Orden de Ingreso"
            g.ShowDialog()
        End If
    End Sub
    Private Sub btnSeleccionarArticulo_Click(sender As Object, e As EventArgs) Handles btnSeleccionarArticulo.Click
        Dim g As frmArticuloSeleccionar = My.Forms.frmArticuloSeleccionar
        g.g_strEnviar = "Orden de Ingreso"
        g.ShowDialog()
    End Sub
    ''' <summary>
    ''' Enter either sends the user to the picker when no third party has been resolved, or moves on
    ''' to the next tab and the observation box.
    ''' </summary>
    Private Sub txtIdentificacionTercero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdentificacionTercero.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtTercero.Text = "" Then
                btnSeleccionar.Focus()
                Exit Sub
            Else
                tabIngreso.SelectedIndex = tabIngreso.SelectedIndex + 1
                txtObservacion.Focus()
            End If
        End If
    End Sub
    Private Sub txtObservacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtObservacion.KeyPress
        If e.KeyChar = Chr(13) Then
            tabIngreso.SelectedIndex = tabIngreso.SelectedIndex + 1
            txtCodigoArticulo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the quantity box only once txtArticulo shows a resolved article. Otherwise
    ''' focus goes to the article picker.
    ''' </summary>
    Private Sub txtCodigoArticulo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoArticulo.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtArticulo.Text = "" Then
                btnSeleccionarArticulo.Focus()
                Exit Sub
            Else
                txtcan_articulo.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The delete-row commands are enabled only while the grid has focus. On Error Resume Next
    ''' keeps a missing toolbar item from raising an error.
    ''' </summary>
    Private Sub dgvDetalle_GotFocus(sender As Object, e As EventArgs) Handles dgvDetalle.GotFocus
        On Error Resume Next
        ts.Items.Item("tsbEliminarFila").Enabled = True
        tsmEliminarFila.Enabled = True
    End Sub
    Private Sub dgvDetalle_LostFocus(sender As Object, e As EventArgs) Handles dgvDetalle.LostFocus
        On Error Resume Next
        ts.Items.Item("tsbEliminarFila").Enabled = False
        tsmEliminarFila.Enabled = False
    End Sub
    ''' <summary>
    ''' When the last row is removed, the totals and the serial are reset directly instead of being
    ''' recomputed.
    ''' </summary>
    Private Sub dgvDetalle_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvDetalle.RowsRemoved
        If dgvDetalle.RowCount = 0 Then
            txtSubTotal.Text = 0
            txtSerial.Text = ""
            txtTotal.Text = 0
        End If
    End Sub
    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click

    End Sub
    Private Sub tsmContratoSuministro_Click(sender As Object, e As EventArgs) Handles tsmContratoSuministro.Click
        Dim lngNumeroIngreso As Long
        ' A number that is not numeric ends the handler silently, and the value is formatted back
        ' with CStr before it goes into the Crystal selection formula.
        If Not Long.TryParse(txtNumeroIngreso.Text, lngNumeroIngreso) Then Exit Sub
        Dim f As frmReporteNet = My.Forms.frmReporteNet
        f.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\contrato_orden_suministro.rpt")
        f.g_Reporte.RecordSelectionFormula = "{alm_contrato_orden_suministro.numero} = " & CStr(lngNumeroIngreso)
        f.Text = "Contrato de Suministro"
        f.ShowDialog()
    End Sub
    ''' <summary>
    ''' Fills the scratch print tables for the accounting voucher, commits them, and opens the
    ''' report only when the receipt type affects accounting. Any error jumps to L0.
    ''' </summary>
    Private Sub tsmImprimirMovimientoContable_Click(sender As Object, e As EventArgs) Handles tsmImprimirComprobanteContabilidad.Click, tsmMovimientoContable.Click
        Dim i, j As Integer
        Dim dstMovimiento As DataSet
        Dim strCodigo As String = ""
        Dim strCodigoP As String = ""
        Dim bytLargoEquivalencia As Byte = 0
        On Error GoTo L0
        g_Transaccion = cn.BeginTransaction
        ' The scratch tables are shared. All movement rows are deleted and the four account slots
        ' are blanked before this voucher's data is written.
        f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO;", cn, g_Transaccion)
        f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO_CUENTAS SET Cod_Cuenta1 ='', Cod_Equivalente1 ='', Nom_Cuenta1 ='', Cod_Cuenta2 ='', Cod_Equivalente2 ='', Nom_Cuenta2 ='', Cod_Cuenta3 ='', Cod_Equivalente3 ='', Nom_Cuenta3 ='', Cod_Cuenta4 ='', Cod_Equivalente4 ='', Nom_Cuenta4 =''", cn, g_Transaccion)
        ' Takes the first budget code in the accounting grid that starts with "2". Only that code
        ' feeds the account hierarchy below.
        For j = 0 To dgvContabilidad.RowCount - 1
            If dgvContabilidad.Rows(j).Cells("con_codigo_presupuesto").Value <> "" And Mid(dgvContabilidad.Rows(j).Cells("con_codigo_presupuesto").Value, 1, 1) = "2" Then
                strCodigoP = dgvContabilidad.Rows(j).Cells("con_codigo_presupuesto").Value
                Exit For
            End If
        Next j
        If strCodigoP <> "" Then
            ' Walks up the budget hierarchy by dropping two trailing characters on each pass. For
            ' example, "21020304" fills slots 1 to 4 with "21020304", "210203", "2102" and "21". A
            ' slot stays blank when PRESUPUESTO has no row for that code in g_intAñoProcesar.
            For i = 1 To 4
                ' When the trim would go past the code's length, strCodigo keeps the previous
                ' value and that code is looked up again.
                If bytLargoEquivalencia <= Len(strCodigoP) Then
                    strCodigo = Mid(strCodigoP, 1, Len(strCodigoP) - (bytLargoEquivalencia))
                End If
                dstMovimiento = f_dsDataSet("SELECT Cod_Cue, Cod_Equivalente, Nom_Cue FROM PRESUPUESTO WHERE Anno_Pre = '" & g_intAñoProcesar & "' AND Cod_Cue ='" & Replace(strCodigo, "'", "''") & "'", "presupuesto", cn, g_Transaccion)
                If dstMovimiento.Tables(0).Rows.Count > 0 Then
                    f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO_CUENTAS SET Id_Encabezado =" & lngIdeEncabezadoContabilidad & ",Cod_Cuenta" & i & "='" & Replace(dstMovimiento.Tables(0).Rows(0).Item("Cod_Cue") & "", "'", "''") & "'," & "Cod_Equivalente" & i & "='" & Replace(dstMovimiento.Tables(0).Rows(0).Item("Cod_Equivalente") & "", "'", "''") & "'," & "Nom_Cuenta" & i & "='" & Replace(dstMovimiento.Tables(0).Rows(0).Item("Nom_Cue") & "", "'", "''") & "';", cn, g_Transaccion)
                End If
                bytLargoEquivalencia += 2
            Next
        Else
            ' Without a budget code, each pass stamps the header id and writes empty values into
            ' account slots 1 to 3.
            For i = 1 To 4 - 1
                f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO_CUENTAS SET Id_Encabezado =" & lngIdeEncabezadoContabilidad & ",Cod_Cuenta" & i & "='" & "'," & "Cod_Equivalente" & i & "='" & "'," & "Nom_Cuenta" & i & "='" & "'", cn, g_Transaccion)
            Next
        End If

        ' Copies this voucher's header and detail rows from the view into the print table,
        ' filtered by lngIdeEncabezadoContabilidad.
        f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO (ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, FEC_DOC, VLR_DOC, DEBITO, CREDITO, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_AFE, NUM_AFE, COD_PRE, Cod_Equivalente, DEB_PRE, CRE_PRE, NUM_REG, REG_DET, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) " & "SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, FEC_DOC, VLR_DOC, DEBITO, CREDITO, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_AFE, NUM_AFE, COD_PRE, Cod_Equivalente, DEB_PRE, CRE_PRE, NUM_REG, REG_DET, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC " & "FROM VIEW_CON_ENCABEZADO_DETALLE WHERE ID_ENC=" & lngIdeEncabezadoContabilidad & ";", cn, g_Transaccion)
        ' The total in words is computed from txtTotal and written to tot_let on every row of the
        ' print table.
        lblValorLetras.Text = UCase(f_strNumeroPalabra(Str(txtTotal.Text), " " & monedapais, monedapais1 & "", 0))
        f_intSQL("UPDATE con_imprimir_movimiento SET tot_let='" & Replace(lblValorLetras.Text, "'", "''") & "';", cn, g_Transaccion)
        ' The commit has to come before the report, because its data source is read through
        ' g_strConexion, which cannot see uncommitted rows of cn's transaction.
        g_Transaccion.Commit()

        If m_strTipoIngresoAfectaContabilidad = "S" Then
            Dim f As New frmReporteNet
            f.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\con_comprobante_movimiento.rpt")
            ' Crystal formula fields take expressions, so each value is wrapped in single quotes
            ' to become a string literal.
            f.g_Reporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
            f.g_Reporte.DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
            f.g_Reporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
            f.g_Reporte.DataDefinition.FormulaFields("Mensaje").Text = "'" & UCase(g_strMensaje) & "'"
            f.g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM con_imprimir_movimiento WHERE id_enc =" & lngIdeEncabezadoContabilidad, g_strConexion))
            f.Text = "Movimiento contable"
            f.ShowDialog()
        End If
' Both normal completion and errors reach this label. f_blnError decides whether to roll back and
' leave, or to show the success message.
L0:
        strCodigo = ""
        If f_blnError(strCodigo) = True Then DeshacerTransaccion(g_Transaccion) : Exit Sub
        MsgBox("La orden de ingreso se registro con éxito.", MsgBoxStyle.Information, "Importante")
    End Sub
    ''' <summary>
    ''' Deletes the grid's current row and recomputes the totals. An empty grid is left untouched.
    ''' </summary>
    Public Sub tsmEliminarFila_Click(sender As Object, e As EventArgs) Handles tsmEliminarFila.Click
        If dgvDetalle.RowCount > 0 Then
            dgvDetalle.Rows.RemoveAt(dgvDetalle.CurrentRow.Index)
            CalcularTotal()
        End If
    End Sub
    Private Sub tsmOrdenIngreso_Click(sender As Object, e As EventArgs) Handles tsmImprimirOrdenIngreso.Click, tsmOrdenIngreso.Click
        ' The form is closed when the user lacks select permission on ORDEN_INGRESO.
        If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion)).PermisoSelect = False Then Me.Close() : Exit Sub
        On Error GoTo L0
        ' The main MDI window is disabled while the report builds. Execution always falls through
        ' L0, which enables it again on success or error.
        mdisysalmacen.Enabled = False
        Dim f As New frmReporteNet
        f.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\orden_ingreso.rpt", OpenReportMethod.OpenReportByDefault)
        f.g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
        f.g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
        f.g_Reporte.DataDefinition.FormulaFields("departamento").Text = "'" & g_strNombreDepartamento & "'"
        ' Long.Parse throws on non-numeric text. The error handler then jumps to L0 and no report
        ' is shown.
        Dim lngNumeroIngreso As Long = Long.Parse(Trim(txtNumeroIngreso.Text))
        f.g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_ingreso WHERE num_ingreso =" & CStr(lngNumeroIngreso), g_strConexion))
        f.Text = "Orden de ingreso"
        f.ShowDialog()
L0:
        mdisysalmacen.Enabled = True
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    ''' <summary>
    ''' Works on the form's strCodigo and lngLargoCodigo fields. It maps the code length to a
    ''' hierarchy level and derives the parent code by dropping the last segment.
    ''' </summary>
    Private Sub CodigoDependeNivel()
        ' Lengths not listed here leave lngNivel unchanged. A length of 16 maps to level 10.
        If lngLargoCodigo = 1 Then
            lngNivel = 1
        ElseIf lngLargoCodigo = 2 Then
            lngNivel = 2
        ElseIf lngLargoCodigo = 4 Then
            lngNivel = 3
        ElseIf lngLargoCodigo = 6 Then
            lngNivel = 4
        ElseIf lngLargoCodigo = 8 Then
            lngNivel = 5
        ElseIf lngLargoCodigo = 10 Then
            lngNivel = 6
        ElseIf lngLargoCodigo = 12 Then
            lngNivel = 7
        ElseIf lngLargoCodigo = 14 Then
            lngNivel = 8
        ElseIf lngLargoCodigo = 16 Then
            lngNivel = 10
        End If
        ' The parent is the code without its last segment. The first segment is one character and
        ' the later ones are two, so "110205" gives "1102" and "11" gives "1". A single-character
        ' code has the parent "-".
        If Len(strCodigo) = 1 Then
            strCodigoDepende = "-"
        ElseIf Len(strCodigo) = 2 Then
            strCodigoDepende = Mid(strCodigo, 1, 1)
        ElseIf Len(strCodigo) = 4 Then
            strCodigoDepende = Mid(strCodigo, 1, 2)
        ElseIf Len(strCodigo) = 6 Then
            strCodigoDepende = Mid(strCodigo, 1, 4)
        ElseIf Len(strCodigo) = 8 Then
            strCodigoDepende = Mid(strCodigo, 1, 6)
        ElseIf Len(strCodigo) = 10 Then
            strCodigoDepende = Mid(strCodigo, 1, 8)
        ElseIf Len(strCodigo) = 12 Then
            strCodigoDepende = Mid(strCodigo, 1, 10)
        ElseIf Len(strCodigo) = 14 Then
            strCodigoDepende = Mid(strCodigo, 1, 12)
        ElseIf Len(strCodigo) = 16 Then
            strCodigoDepende = Mid(strCodigo, 1, 14)
        End If
    End Sub
    Private Sub GenerarContratoSuministro()

    End Sub
    Private Function f_srtSQLContrato() As String
        Dim strQuery As String = "INSERT INTO alm_contrato_orden_suministro (numero, prefijo, fecha, contratante, contratista, ide_contratista, objeto_contrato, valor_contrato, valor_contrato_letras, forma_pago, fecha_termino_contrato, codigo_capitulo_presupuestal, cuenta_capitulo_presupuestal, codigo_programa_presupuestal, cuenta_programa_presupuestal, codigo_subprograma_presupuestal, cuenta_subprograma_presupuestal, codigo_articulo, cuenta_articulo, normatividad, requisitos, legalizacion, vegencia_fiscal, municipio, ley_contrato_minima_cuantia, dir_tercero, ciudad_tercero,ide_usuario) " & _
              "VALUES('"
        Return strQuery
    End Function
    ''' <summary>
    ''' Records the month of the receipt date in byMesAfecta, or 0 when the date is invalid. It
    ''' warns when the year differs from g_intAñoProcesar, but focus is still allowed to leave.
    ''' </summary>
    Private Sub mskFechaIngreso_Leave(sender As Object, e As EventArgs) Handles mskFechaIngreso.Leave
        If IsDate(mskFechaIngreso.Text) Then
            byMesAfecta = Month(CDate(Format(CDate(mskFechaIngreso.Text), "dd/MM/yyyy")))
        Else
            byMesAfecta = 0
        End If
        If IsDate(mskFechaIngreso.Text) Then
            If g_intAñoProcesar <> Year(CDate(Format(CDate(mskFechaIngreso.Text), "dd/MM/yyyy"))) Then
                MsgBox("La fecha de la orden de ingreso no corresponde al año en proceso", vbInformation, g_strApp)
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' A non-empty serial must fill txtSerial.MaxLength before Enter adds the row. Shorter serials
    ''' are rejected with a message.
    ''' </summary>
    Private Sub txtSerial_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSerial.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtSerial.Text <> "" Then
                If Len(txtSerial.Text) < txtSerial.MaxLength Then
                    MsgBox("Debe rectificar el número de serial.", vbInformation, g_strApp)
                    Exit Sub
                End If
                ArticuloLlenarGrilla()
            End If
        End If
    End Sub
    Private Sub txtIva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIva.KeyPress
    End Sub
    Private Sub dgvDetalle_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalle.CellContentClick

    End Sub
    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click
    End Sub
    Private Sub txtTercero_TextChanged(sender As Object, e As EventArgs) Handles txtTercero.TextChanged
    End Sub
    Private Sub txtSerial_TextChanged(sender As Object, e As EventArgs) Handles txtSerial.TextChanged
    End Sub
    Private Sub grpTercero_Enter(sender As Object, e As EventArgs) Handles grpTercero.Enter
    End Sub
    ''' <summary>
    ''' Enter adds the row here only when serials are off. With serials on, rows are added from
    ''' txtSerial_KeyPress instead.
    ''' </summary>
    Private Sub txtUtilidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUtilidad.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtSerial.Enabled = False Then
                ArticuloLlenarGrilla()
            End If
        End If
    End Sub
    Private Sub txtUtilidad_TextChanged(sender As Object, e As EventArgs) Handles txtUtilidad.TextChanged
    End Sub
    ''' <summary>
    ''' Same rule as txtUtilidad: Enter in the ICA box adds the row only while txtSerial is
    ''' disabled.
    ''' </summary>
    Private Sub txtIca_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIca.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtSerial.Enabled = False Then
                ArticuloLlenarGrilla()
            End If
        End If
    End Sub
End Class
