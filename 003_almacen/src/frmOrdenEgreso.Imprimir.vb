' Backs the stock-issue order form: Enter-key navigation, lookup dialogs, printing the order and
' its accounting voucher, the running total and a low-stock warning. Every member reads or writes
' form state: the detail grid feeds the total, the first budget-type code in the accounting grid
' drives the voucher's account slots, and m_strInternoExterno and
' m_strTipoEgresoAfectaContabilidad pick the dialog and whether the voucher is shown. The voucher
' print runs in a fixed order: it clears the staging tables, refills them, commits, and only then
' opens the report. Both print routines share the pattern of an On Error jump to L0, which doubles
' as the normal exit.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data
Imports FirebirdSql.Data.FirebirdClient
Imports System.Windows.Forms

Partial Public Class frmOrdenEgreso
    Inherits System.Windows.Forms.Form

    'Variables para imprimir Comprobantes Contables

    'Variables para asignar valores a las nuevas cuentas

#Region "Captura de teclas del Usuario"

#Region "Captura de teclas del Usuario Encabezado"


    'Captura 'enter' en Observacion
    Private Sub txtObservacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacion.KeyPress
        ' Enter finishes the header, so it moves to the next tab and puts the cursor in the
        ' article code.
        If e.KeyChar = ChrW(Keys.Enter) Then
            tabEgreso.SelectedIndex = tabEgreso.SelectedIndex + 1
            txtCodigoArticulo.Focus()
        End If
    End Sub



#End Region

#Region "Captura de teclas del Usuario Detalle"

    'Captura 'enter' en Codigo de Producto
    Private Sub txtCodigoArticulo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' An empty article name means the typed code was not resolved, so Enter goes to the lookup
        ' button; otherwise it goes to the quantity.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtArticulo.Text = "" Then
                btnSeleccionarArticulo.Focus()
            Else
                txtcan_articulo.Focus()
            End If
        End If
    End Sub


    'Captura 'enter' en Codigo de Cuenta Credito
    Private Sub txtCodigoCredito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoCredito.KeyPress
        ' Same rule as the article code: an unresolved credit account sends focus to its lookup
        ' button, and a resolved one sends it to Asignar.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtCuentaCredito.Text = "" Then
                btnSeleccionarCuentaCredito.Focus()
            Else
                btnAsignar.Focus()
            End If
        End If
    End Sub


#End Region

#End Region

#Region "Ventana a listar de Articulo o cuentas Presupuestales"
    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        ' "I" opens the cost-center picker and copies its g_strEnviar back into the ID box. "E"
        ' opens the supplier picker without reading a value back here. Any other value does
        ' nothing.
        If m_strInternoExterno = "I" Then
            With frmCentroCostoSeleccionar
                .g_strEnviar = txtIdentificacionTercero.Text
                .ShowDialog()
                txtIdentificacionTercero.Text = .g_strEnviar
            End With
        ElseIf m_strInternoExterno = "E" Then
            With frmTerceroSeleccionar
                .m_strEnviar = "Orden de Egreso"
                .m_strCodigo = txtIdentificacionTercero.Text
                .ShowDialog()
            End With
        End If
    End Sub

    Private Sub btnSeleccionarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarArticulo.Click
        With frmArticuloSeleccionar
            .g_strEnviar = "Orden de Egreso"
            .m_strCodigoArticulo = txtCodigoArticulo.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSeleccionarCuentaCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuentaCredito.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        With frmPlanContableSeleccionar
            ' The value contains its own inner quotes, so placed between quotes in a filter it
            ' reads as nature C or nature D.
            .g_strNaturalezaCuenta = "C' or nat_cue ='D"
            .g_strEnviar = "Cuenta Credito Orden Egreso"
            .m_strCodigo = txtCodigoCredito.Text
            .ShowDialog()
        End With
    End Sub
#End Region

    Private Sub tsmImprimirOrdenEgreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimirOrdenEgreso.Click, tsmOrdenEgreso.Click
        ' Without select permission the form closes instead of printing.
        If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion)).PermisoSelect = False Then
            Close()
            Exit Sub
        End If
        On Error GoTo L0
        ' The main window stays disabled while the report dialog is open. L0 re-enables it on both
        ' the normal and the error path.
        mdisysalmacen.Enabled = False
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath + "\Reportes\orden_egreso.rpt")

            ' Formula fields take formula text, so string values are wrapped in single quotes to
            ' become literals.
            .g_Reporte.DataDefinition.FormulaFields.Item("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("informacion").Text = "'" & g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("departamento").Text = "'" & g_strNombreDepartamento & "'"

            ' f_Val turns the order-number text into a number for the unquoted filter on
            ' num_egreso.
            .g_Reporte.SetDataSource(f_dtDataTable("SELECT * FROM view_alm_orden_egreso WHERE num_egreso =" & f_Val(txtNumeroEgreso.Text), g_strConexion))
            .Text = "Orden de egreso"

            .ShowDialog()
        End With
' Reached on success as well; f_blnError runs either way.
L0:
        mdisysalmacen.Enabled = True
        Dim strError As String
        f_blnError(strError)
    End Sub

    Public Sub tsmEliminarFila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminarFila.Click
        If dgvDetalle.RowCount > 0 Then
            ' Removes the selected row, then recomputes the total so the figure and the words stay
            ' in step with the grid.
            dgvDetalle.Rows.RemoveAt(dgvDetalle.CurrentRow.Index)
            CalcularTotal()
        End If
    End Sub

    ''' <summary>
    ''' Sums the "total" cell of every row, rounds to whole units, shows the result with two
    ''' decimals and writes it in words. For example, 10.4 + 5.3 = 15.7, which becomes 16 and is
    ''' shown as "16.00". An empty grid gives 0.
    ''' </summary>
    Private Sub CalcularTotal()
        lblValorLetras.Text = ""
        Dim intI As Integer
        Dim dblTotal As Double
        With dgvDetalle
            For intI = 0 To .RowCount - 1
                dblTotal = f_Val(dblTotal) + f_Val(.Rows(intI).Cells("total").Value)
            Next
            ' Math.Round uses banker's rounding by default, so 2.5 becomes 2 and 3.5 becomes 4.
            dblTotal = Math.Round(dblTotal)
            txtTotal.Text = Format(dblTotal, "n2")
            ' The words come from the formatted text parsed back by f_Val, not from dblTotal
            ' directly.
            lblValorLetras.Text = UCase(f_strNumeroPalabra(f_Val(txtTotal.Text), " " & monedapais, monedapais1))
        End With
    End Sub

    Private Sub dgvDetalle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetalle.LostFocus
        On Error Resume Next
        ' If the toolbar button is not present, the error is skipped and the menu item is still
        ' disabled.
        ts.Items("tsbEliminarFila").Enabled = False
        tsmEliminarFila.Enabled = False
    End Sub
    ''' <summary>
    ''' Level comes from lngLargoCodigo: 1→1, 2→2, even lengths 4 to 14 → length/2+1, and 16→10. The
    ''' parent code comes from the length of strCodigo: one character gives "-", two characters give
    ''' the first one, and longer even lengths drop the last two, so "110505" gives "1105". Any
    ''' other length leaves the previous values unchanged.
    ''' </summary>
    Private Sub CodigoDependeNivel()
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

#Region "Relacion con Sistema Financiero"

    Private Sub tsmImprimirComprobanteContabilidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimirComprobanteContabilidad.Click, tsmMovimientoContable.Click
        Dim dtsPresupuesto As DataSet

        Dim strCuentas As String = ""
        Dim strCuentasAfectan As String = ""

        On Error GoTo L0
        ' Every staging write below runs in this transaction, so a failure leaves the staging
        ' tables as they were.
        g_Transaccion = cn.BeginTransaction

        'Borrar tabla de Impresiones
        f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO;", cn, g_Transaccion)
        ' Blanks the four account slots in every row before they are refilled.
        f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO_CUENTAS SET Cod_Cuenta1 ='', Cod_Equivalente1 ='', Nom_Cuenta1 ='', Cod_Cuenta2 ='', Cod_Equivalente2 ='', Nom_Cuenta2 ='', Cod_Cuenta3 ='', Cod_Equivalente3 ='', Nom_Cuenta3 ='', Cod_Cuenta4 ='', Cod_Equivalente4 ='', Nom_Cuenta4 =''", cn, g_Transaccion)
        'Consulta BD de contabilidad
        Dim lngI, intConsulta As Byte
        intConsulta = 0
        For Each dgvrFila As DataGridViewRow In dgvContabilidad.Rows
            ' Takes the first accounting row whose budget code starts with "2". Only that code is
            ' used.
            If dgvrFila.Cells("con_codigo_presupuesto").Value <> "" And Mid(dgvrFila.Cells("con_codigo_presupuesto").Value, 1, 1) = "2" Then strCuentasAfectan = dgvrFila.Cells("con_codigo_presupuesto").Value : Exit For
        Next
        If strCuentasAfectan <> "" Then
            ' Walks the code up its hierarchy by cutting two characters per pass. "21010203" is
            ' looked up as "21010203", "210102", "2101" and "21", filling slots 1 to 4. A slot is
            ' written only when that code exists for the year being processed.
            For lngI = 1 To 4
                If intConsulta <= Len(strCuentasAfectan) Then
                    strCuentas = Mid(strCuentasAfectan, 1, Len(strCuentasAfectan) - intConsulta)
                End If
                dtsPresupuesto = f_dsDataSet("SELECT Cod_Cue, Cod_Equivalente, Nom_Cue FROM PRESUPUESTO WHERE Anno_Pre = '" & g_intAñoProcesar & "' AND Cod_Cue = '" & strCuentas & "'", "presupuesto", cn, g_Transaccion)
                If dtsPresupuesto.Tables(0).Rows.Count > 0 Then
                    f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO_CUENTAS SET Id_Encabezado =" & lngIdeEncabezadoContabilidad & ",Cod_Cuenta" & lngI & "='" & _
                             dtsPresupuesto.Tables(0).Rows(0).Item("Cod_Cue") & "'," & _
                             "Cod_Equivalente" & lngI & "='" & _
                             dtsPresupuesto.Tables(0).Rows(0).Item("Cod_Equivalente") & "'," & _
                             "Nom_Cuenta" & lngI & "='" & _
                             dtsPresupuesto.Tables(0).Rows(0).Item("Nom_Cue") & "';", cn, g_Transaccion)
                End If
                intConsulta = intConsulta + 2
            Next

        Else
            ' With no budget-type code, slots 1 to 3 are blanked and the header id is set. Slot 4
            ' was already blanked above.
            For lngI = 1 To 3
                f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO_CUENTAS SET Id_Encabezado =" & lngIdeEncabezadoContabilidad & ",Cod_Cuenta" & lngI & "='" & _
                "',Cod_Equivalente" & lngI & "='" & _
                "',Nom_Cuenta" & lngI & "='" & _
                "';", cn, g_Transaccion)
            Next
        End If

        ' Copies this voucher's header and detail rows from the view into the staging table the
        ' report reads.
        f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO (ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, " & _
                "NUM_DOC, FEC_DOC, VLR_DOC, DEBITO, CREDITO, COD_RET, RET_ENC, IVA_ENC, " & _
                "OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, " & _
                "COD_AFE, NUM_AFE, COD_PRE, Cod_Equivalente, DEB_PRE, CRE_PRE, NUM_REG, REG_DET, " & _
                "COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) SELECT " & _
                "ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, " & _
                "DEB_ENC, CRE_ENC, NUM_DOC, FEC_DOC, VLR_DOC, DEBITO, " & _
                "CREDITO, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, " & _
                "COD_AFE, NUM_AFE, COD_PRE, Cod_Equivalente, DEB_PRE, CRE_PRE, NUM_REG, REG_DET, " & _
                "COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC FROM VIEW_CON_ENCABEZADO_DETALLE WHERE id_enc =" & lngIdeEncabezadoContabilidad & ";", cn, g_Transaccion)
        ' Str converts the total text to a number before it is spelled out.
        lblValorLetras.Text = UCase(f_strNumeroPalabra(Str(txtTotal.Text), " " & monedapais, monedapais1))

        ' No WHERE clause, so every staged row gets the same amount in words.
        f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET tot_let ='" & lblValorLetras.Text & "'", cn, g_Transaccion)
        ' The commit happens before the report opens, so the report sees the staged rows.
        g_Transaccion.Commit()

        ' The staging tables are filled either way, but the voucher is shown only for issue types
        ' that affect accounting.
        If m_strTipoEgresoAfectaContabilidad = "S" Then
            With frmReporteNet
                .g_Reporte.Load(My.Application.Info.DirectoryPath + "\Reportes\Con_Comprobante_Movimiento.rpt")

                'pasar parametros al reporte
                .g_Reporte.DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .g_Reporte.DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .g_Reporte.DataDefinition.FormulaFields.Item("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
                .g_Reporte.DataDefinition.FormulaFields.Item("Mensaje").Text = "'" & UCase(g_strMensaje) & "'"
                .Text = "Movimiento Contable de Orden de egreso"

                .ShowDialog()
            End With
        End If
' Reached on success too; the rollback runs only when f_blnError reports an error.
L0:
        Dim strError As String
        If f_blnError(strError) Then
            DeshacerTransaccion(g_Transaccion)
        End If

    End Sub


#End Region

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub dgvDetalle_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellContentClick

    End Sub

    Private Sub avisoexistencias()
        Dim strSql As String
        Dim dtbRegistros As DataTable
        ' Single quotes in the code are doubled so the value stays one SQL string literal.
        strSql = "SELECT * FROM view_alm_articulo_orden_egreso_tipo_contabilidad WHERE cod_articulo ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "'"
        dtbRegistros = f_dtDataTable(strSql, g_strConexion)
        ' An unknown article shows no warning.
        If dtbRegistros.Rows.Count = 0 Then Exit Sub
        ' Only the first matching row is checked, and the warning fires only when stock is
        ' strictly below the minimum.
        If (dtbRegistros.Rows(0)("can_articulo") < dtbRegistros.Rows(0)("top_minimo")) Then
            MsgBox("El articulo a alcanzado el tope minimo Debe realizar un nuevo pedido")
        End If
    End Sub

    Private Sub txtCodigoArticulo_TextChanged_1(sender As Object, e As EventArgs) Handles txtCodigoArticulo.TextChanged


    End Sub

    Private Sub txtCodigoDebito_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebito.TextChanged

    End Sub

    Private Sub btnSeleccionarCuentaDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuentaDebito.Click

    End Sub
End Class
