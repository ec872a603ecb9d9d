' Handles the order form's interaction and printing. Enter moves focus through the fields, buttons
' open modal pickers, and deleting a detail row re-totals the order into `txtTotal` and its amount
' in words. `CodigoDependeNivel` derives an account's level and parent from the shared fields
' `lngLargoCodigo` and `strCodigo` for the account-creation code. Voucher printing rebuilds the
' `CON_IMPRIMIR_MOVIMIENTO` tables for `lngIdeEncabezadoContabilidad` inside its own transaction
' on `cn`. It commits before showing the report.
Partial Public Class frmOrdenfabricacion
    Inherits System.Windows.Forms.Form

    Private Sub txtObservacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacion.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' No upper bound is checked on the tab index here.
            Me.tabEgreso.SelectedIndex = Me.tabEgreso.SelectedIndex + 1
            txtCodigoArticulo.Focus()
        End If
    End Sub

    Private Sub txtCodigoArticulo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Enter) Then
            ' An empty article name means the typed code was not resolved, so Enter goes to the
            ' picker instead of the quantity.
            If txtArticulo.Text = "" Then
                btnSeleccionarArticulo.Focus()
            Else
                txtcan_articulo.Focus()
            End If
        End If
    End Sub
    Private Sub txtCodigoCredito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoCredito.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Same rule for the credit account: no account name sends focus to the picker,
            ' otherwise focus goes to the assign button.
            If txtCuentaCredito.Text = "" Then
                btnSeleccionarCuentaCredito.Focus()
            Else
                btnAsignar.Focus()
            End If
        End If
    End Sub

    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        ' "I" opens the cost-center picker and copies its result back into
        ' `txtIdentificacionTercero`. "E" opens the third-party picker, and any other value does
        ' nothing.
        If m_strInternoExterno = "I" Then
            With frmCentroCostoSeleccionar
                .g_strEnviar = txtIdentificacionTercero.Text
                .ShowDialog()
                txtIdentificacionTercero.Text = .g_strEnviar
            End With
        ElseIf m_strInternoExterno = "E" Then
            With frmTerceroSeleccionar
                .m_strEnviar = "Orden de Produccion"
                .m_strCodigo = txtIdentificacionTercero.Text
                .ShowDialog()
            End With
        End If

    End Sub

    Private Sub btnSeleccionarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarArticulo.Click
        With frmArticuloSeleccionar
            .g_strEnviar = "Orden de produccion"
            .m_strCodigoArticulo = txtCodigoArticulo.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSeleccionarCuentaCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuentaCredito.Click
        ' The wait cursor is set but not restored in this handler.
        Cursor.Current = Cursors.WaitCursor
        With frmPlanContableSeleccionar
            ' The value carries its own inner quotes. Placed inside a quoted `nat_cue` comparison,
            ' it matches both 'C' and 'D'.
            .g_strNaturalezaCuenta = "C' or nat_cue ='D"
            .g_strEnviar = "Cuenta Credito Orden Produccion"
            .m_strCodigo = txtCodigoCredito.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub tsmImprimirOrdenEgreso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimirOrdenEgreso.Click, tsmOrdenEgreso.Click
        ' Without select permission the whole form closes rather than just skipping the print.
        If Not (f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion)).PermisoSelect) Then
            Me.Close()
            Exit Sub
        End If
        On Error GoTo Error_
        ' The main window stays disabled while the report is modal, and it is re-enabled at the
        ' label below on both success and error.
        mdisysalmacen.Enabled = False
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\orden_egreso.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' Formula values are wrapped in quotes so the report treats them as string literals.
            .g_Reporte.DataDefinition.FormulaFields.Item("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("informacion").Text = "'" & g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("departamento").Text = "'" & g_strNombreDepartamento & "'"
            ' `Val` yields 0 for non-numeric text, so an empty order number queries `num_egreso` =
            ' 0.
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_egreso WHERE num_egreso =" & Val(txtNumeroEgreso.Text), g_strConexion))
            .Text = "Orden de Produccion"
            .ShowDialog()
        End With
Error_:
        mdisysalmacen.Enabled = True
        f_blnError()
    End Sub

    ''' <summary>
    ''' After removing the current row, the total is recomputed so `txtTotal` and the words label
    ''' stay in step with the grid.
    ''' </summary>
    Public Sub tsmEliminarFila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminarFila.Click
        If dgvDetalle.RowCount > 0 Then
            dgvDetalle.Rows.RemoveAt(dgvDetalle.CurrentRow.Index)
            CalcularTotal()
        End If
    End Sub

    ''' <summary>
    ''' Sums the "total" cells through `f_Val`, rounds to a whole number with banker's rounding (2.5
    ''' becomes 2) and shows it with two decimals. For example, 1200.4 + 300.3 = 1500.7, which
    ''' rounds to 1501. That rounded value is then written out in words with the currency names.
    ''' </summary>
    Private Sub CalcularTotal()
        Dim Fila As Integer
        Dim dblTotal As Double = 0
        lblValorLetras.Text = ""
        With dgvDetalle
            For Fila = 0 To .RowCount - 1
                dblTotal = f_Val(dblTotal) + f_Val(.Rows(Fila).Cells("total").Value)
            Next
            dblTotal = Math.Round(dblTotal)
            txtTotal.Text = Format(dblTotal, "n2")
            lblValorLetras.Text = UCase(f_strNumeroPalabra(f_Val(txtTotal.Text), " " & monedapais, monedapais1, 0))
        End With
    End Sub

    Private Sub dgvDetalle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetalle.LostFocus
        ' Errors are ignored, so a missing toolbar item does not stop the menu item from being
        ' disabled.
        On Error Resume Next
        ts.Items.Item("tsbEliminarFila").Enabled = False
        tsmEliminarFila.Enabled = False
    End Sub

    ''' <summary>
    ''' Lengths 1, 2 and 4–16 even map to levels 1–8, with 16 mapping to 10. The parent is the code
    ''' minus two characters, or "-" for a one-character code, so "110505" gives level 4 and parent
    ''' "1105". Any other length leaves `lngNivel` and `strCodigoDepende` as the previous call left
    ''' them.
    ''' </summary>
    Private Sub CodigoDependeNivel()
        'Encontrar el NIVEL del código'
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

        'Encontrar el CODIGO DEPENDE'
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

    ''' <summary>
    ''' Clears and refills the voucher print tables in one transaction. It takes the first grid row
    ''' whose budget code starts with "2" and looks up up to four budget levels by trimming 0, 2, 4
    ''' and 6 characters. For example, "21010101" gives "21010101", "210101", "2101" and "21", each
    ''' written to the column set numbered by the loop. It then copies the header and detail rows
    ''' from the view and stores the total in words.
    ''' </summary>
    Private Sub tsmImprimirComprobanteContabilidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimirComprobanteContabilidad.Click, tsmMovimientoContable.Click
        Dim strCuentas As String = "", strCuentasAfectan As String = ""
        On Error GoTo hayerror
        g_Transaccion = cn.BeginTransaction
        Dim l As Integer
        SqlS.f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO;", cn, g_Transaccion)
        SqlS.f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO_CUENTAS SET Cod_Cuenta1 ='', Cod_Equivalente1 ='', Nom_Cuenta1 ='', Cod_Cuenta2 ='', Cod_Equivalente2 ='', Nom_Cuenta2 ='', Cod_Cuenta3 ='', Cod_Equivalente3 ='', Nom_Cuenta3 ='', Cod_Cuenta4 ='', Cod_Equivalente4 ='', Nom_Cuenta4 =''", cn, g_Transaccion)
        Dim i As Byte = 0
        For l = 0 To dgvContabilidad.RowCount - 1
            If dgvContabilidad.Rows(l).Cells("con_codigo_presupuesto").Value <> "" And Mid(dgvContabilidad.Rows(l).Cells("con_codigo_presupuesto").Value, 1, 1) = "2" Then strCuentasAfectan = dgvContabilidad.Rows(l).Cells("con_codigo_presupuesto").Value : Exit For
        Next
        If strCuentasAfectan <> "" Then
            For l = 1 To 4
                ' When the code is too short for the next trim, `strCuentas` keeps the previous
                ' level's value.
                If i <= Len(strCuentasAfectan) Then
                    strCuentas = Mid(strCuentasAfectan, 1, Len(strCuentasAfectan) - i)
                End If
                Dim ds As DataSet = SqlS.f_dsDataSet("SELECT Cod_Cue, Cod_Equivalente, Nom_Cue FROM PRESUPUESTO WHERE Anno_Pre = '" & g_intAñoProcesar & "' AND Cod_Cue = '" & strCuentas & "'", "presupuesto", cn, g_Transaccion)
                If ds.Tables(0).Rows.Count > 0 Then
                    ' The update has no WHERE clause, so it sets every row of the accounts table.
                    SqlS.f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO_CUENTAS SET Id_Encabezado =" & lngIdeEncabezadoContabilidad & ",Cod_Cuenta" & l & "='" & ds.Tables(0).Rows(0).Item("Cod_Cue") & "'," & "Cod_Equivalente" & l & "='" & ds.Tables(0).Rows(0).Item("Cod_Equivalente") & "'," & "Nom_Cuenta" & l & "='" & ds.Tables(0).Rows(0).Item("Nom_Cue") & "';", cn, g_Transaccion)
                End If
                i = i + 2
            Next
        Else
            For l = 1 To 3
                SqlS.f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO_CUENTAS SET Id_Encabezado =" & lngIdeEncabezadoContabilidad & ",Cod_Cuenta" & l & "='" & "',Cod_Equivalente" & l & "='" & "',Nom_Cuenta" & l & "='" & "';", cn, g_Transaccion)
            Next
        End If
        SqlS.f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO " & _
  "(ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, FEC_DOC, VLR_DOC, " & _
  "DEBITO, CREDITO, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, " & _
  "CRE_DET, BAS_GRA, COD_AFE, NUM_AFE, COD_PRE, Cod_Equivalente, DEB_PRE, CRE_PRE, NUM_REG, " & _
   "REG_DET, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) " & _
  "SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, " & _
  "NUM_DOC, FEC_DOC, VLR_DOC, DEBITO, CREDITO, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, " & _
  "COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_AFE, NUM_AFE, COD_PRE, Cod_Equivalente, DEB_PRE, CRE_PRE, NUM_REG, REG_DET, COD_TER, NIT_TER, " & _
  "NOM_TER, COD_TMC, NOM_TMC FROM VIEW_CON_ENCABEZADO_DETALLE WHERE id_enc =" & lngIdeEncabezadoContabilidad & ";", cn, g_Transaccion)

        lblValorLetras.Text = UCase(f_strNumeroPalabra(Str(txtTotal.Text), " " & monedapais, monedapais1, 0))

        SqlS.f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET tot_let ='" & lblValorLetras.Text & "'", cn, g_Transaccion)
        ' The commit comes before the dialog opens, so the report is shown outside the
        ' transaction.
        g_Transaccion.Commit()
        If Me.m_strTipoEgresoAfectaContabilidad = "S" Then
            With frmReporteNet
                .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Movimiento.rpt")
                .g_Reporte.DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .g_Reporte.DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .g_Reporte.DataDefinition.FormulaFields.Item("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
                .g_Reporte.DataDefinition.FormulaFields.Item("Mensaje").Text = "'" & UCase(g_strMensaje) & "'"
                .Text = "Movimiento Contable de Orden de egreso"
                .ShowDialog()
            End With
        End If
' This label is also reached on success. A rollback happens only when `f_blnError` returns True.
hayerror:
        If f_blnError() Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub dgvDetalle_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellContentClick

    End Sub
    Private Sub avisoexistencias()
        Dim str As String = "SELECT * FROM view_alm_articulo_orden_egreso_tipo_contabilidad WHERE cod_articulo ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "'"
        Dim dt As DataTable = SqlS.f_dtDataTable(str, g_strConexion)
        ' Only the first row for the article is compared, and an article missing from the view
        ' makes `Rows(0)` throw.
        If dt.Rows(0).Item("can_articulo") < dt.Rows(0).Item("top_minimo") Then
            MsgBox("El articulo a alcanzado el tope minimo Debe realizar un nuevo pedido")
        End If
    End Sub

    Private Sub txtCodigoArticulo_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoArticulo.TextChanged

    End Sub

    Private Sub txtCodigoDebito_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigoDebito.TextChanged

    End Sub

    Private Sub btnSeleccionarCuentaDebito_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSeleccionarCuentaDebito.Click

    End Sub
End Class
