' Writes the accounting side of a quotation movement from the rows of the dgvContabilidad grid.
' GuardarContabilidad runs only when the selected egress type has afecta_contabilidad = "S", a
' value that cboTipoEgreso_SelectedIndexChanged fetches. For each account row whose account keeps
' a third-party auxiliary, it makes sure a contabilidad row exists for that account, the
' processing year and the customer, taking level and parent code from CodigoDependeNivel.
' GuardarDetallesContabilidad inserts one CON_DETALLE_MOVIMIENTO line per filled grid row under
' the header id in lngIdeEncabezadoContabilidad. All SQL runs on cn inside g_Tran, so the caller's
' commit or rollback decides whether any of it persists.
Imports SySObjects.SqlS


Partial Public Class frmMovimientosCotizacionp
    Inherits System.Windows.Forms.Form

    '-----para contabilizar

    Private Sub GuardarDetallesContabilidad()
        ' Writes one detail line per grid row. The header id in lngIdeEncabezadoContabilidad must
        ' already be set.
        Dim dgv_Informacion As DataGridView = Me.dgvContabilidad
        With Me
            For lngRow = 0 To dgv_Informacion.RowCount - 1
                ' Rows with an empty account code are blank grid lines and produce no detail.
                If dgv_Informacion.Rows(lngRow).Cells("con_codigo").Value <> "" Then
                    ' The detail id comes from f_strMaximoMas1, evaluated per row inside the same
                    ' transaction. cod_afe, num_afe and cod_pre all receive con_ejecucion_credito,
                    ' and num_factura carries the quotation number. Str writes debit and credit
                    ' with a period decimal separator whatever the regional settings, e.g. 1500.5
                    ' becomes " 1500.5".
                    f_intSQL("INSERT INTO CON_DETALLE_MOVIMIENTO(ide_det, id_enc, cod_ter, niif, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det, num_factura,cod_centro_costo, cod_tmc) " &
                             "VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & lngIdeEncabezadoContabilidad & "','" &
                                TextoSql(txtCliente.Tag) & "','" & mov_niif & "','" &
                                TextoSql(dgv_Informacion.Rows(lngRow).Cells("con_item").Value) & "','" &
                                TextoSql(dgv_Informacion.Rows(lngRow).Cells("con_codigo").Value) & "','" &
                                TextoSql(dgv_Informacion.Rows(lngRow).Cells("con_nombre_cuenta").Value) & "','" &
                                TextoSql(dgv_Informacion.Rows(lngRow).Cells("con_codigo_niif").Value) & "','" &
                                TextoSql(dgv_Informacion.Rows(lngRow).Cells("con_nombre_cuenta_niif").Value) & "','" &
                                Replace(txtObservacion.Text, "'", "''") & "','" &
                                Str(dgv_Informacion.Rows(lngRow).Cells("con_debito").Value) & "','" &
                                Str(dgv_Informacion.Rows(lngRow).Cells("con_credito").Value) & "','" &
                                "0" & "','" &
                                TextoSql(dgv_Informacion.Rows(lngRow).Cells("con_ejecucion_credito").Value) & "','" &
                                TextoSql(dgv_Informacion.Rows(lngRow).Cells("con_ejecucion_credito").Value) & "','" &
                                TextoSql(dgv_Informacion.Rows(lngRow).Cells("con_ejecucion_credito").Value) & "','" &
                                "0" & "','" &
                                "0" & "','" &
                                "" & "','" &
                                "N" & "','" &
                                Replace(txtNumeroCotizacion.Text, "'", "''") & "','" &
                                "0" & "','" &
                                "FVE" & "')", cn, g_Tran)

                End If
            Next
        End With
        dgv_Informacion = Nothing
    End Sub
    ''' <summary>
    ''' Creates missing per-customer account rows in contabilidad before any detail references them.
    ''' Nothing happens unless m_strTipoEgresoAfectaContabilidad is "S".
    ''' </summary>
    Private Sub GuardarContabilidad()
        Dim dts_Data As DataSet
        Dim dgv_Cuentas As DataGridView = Me.dgvContabilidad
        ' This flag is only refreshed when cboTipoEgreso changes. If no type was ever selected,
        ' the block is skipped.
        If m_strTipoEgresoAfectaContabilidad = "S" Then
            With Me
                For lngRow = 0 To dgv_Cuentas.RowCount - 1
                    If dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value <> "" Then
                        ' The NIIF pass only applies when the local and NIIF codes differ and the
                        ' global NIIF norm flag is "S". Otherwise only the general pass below
                        ' runs.
                        If dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value <> dgv_Cuentas.Rows(lngRow).Cells("con_codigo_niif").Value Then
                            If g_strnormaniif = "S" Then
                                ' Finds the account's row for the processing year without regard
                                ' to third party. It is used only to read aux_ter.
                                dts_Data = f_dsDataSet("SELECT * FROM contabilidad " &
                                                    "WHERE cod_cue ='" & TextoSql(dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value) & "' AND " &
                                                    "anno_con = '" & g_intAñoProcesar & "'", "contabilidad", cn, g_Tran)
                                If dts_Data.Tables(0).Rows.Count > 0 Then
                                    ' Only accounts flagged with a third-party auxiliary get a
                                    ' per-customer row. Other accounts are left untouched.
                                    If dts_Data.Tables(0).Rows(0).Item("aux_ter") = "S" Then ' la cuenta maneja auxliar de terceros si(lleva el nombre del tercero en la contabilidad )
                                        dts_Data = f_dsDataSet("SELECT * FROM contabilidad " &
                                                            "WHERE cod_cue ='" & TextoSql(dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value) & "' AND " &
                                                            "anno_con ='" & g_intAñoProcesar & "' AND " &
                                                            "cod_ter ='" & TextoSql(txtCliente.Tag) & "'", "contabilidad", cn, g_Tran)
                                        ' No row yet for this account, year and customer, so one
                                        ' is created.
                                        If dts_Data.Tables(0).Rows.Count = 0 Then
                                            ' CodigoDependeNivel reads lngLargoCodigo and
                                            ' strCodigo from fields, so both must be set before
                                            ' the call.
                                            lngLargoCodigo = Len(dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value)
                                            strCodigo = dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value
                                            CodigoDependeNivel()
                                            ' Unlike the general pass, this insert also sets niif
                                            ' and tradicional to "S". The account name fields take
                                            ' the customer's display name, and the opening
                                            ' balance, debit and credit start at zero.
                                            f_intSQL("INSERT INTO contabilidad(anno_con, cod_cue, cod_cue_niif, cod_depende, nom_cue, nom_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, tip_cuenta, niv_cuenta, niif, tradicional, sal_0,  deb_0, cre_0) " &
                                                    "VALUES('" & g_intAñoProcesar & "','" &
                                                    TextoSql(dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value) & "','" &
                                                    TextoSql(dgv_Cuentas.Rows(lngRow).Cells("con_codigo_niif").Value) & "','" &
                                                    TextoSql(strCodigoDepende) & "','" &
                                                    Replace(txtCliente.Text, "'", "''") & "','" &
                                                    Replace(txtCliente.Text, "'", "''") & "','" &
                                                    "S" & "','" &
                                                    "N" & "','" &
                                                    "N" & "','" &
                                                    "C" & "','" &
                                                    TextoSql(txtCliente.Tag) & "','" &
                                                    "A" & "','" &
                                                    lngNivel & "','" &
                                                    "S" & "','" &
                                                    "S" & "','" &
                                                    "0" & "','" &
                                                    "0" & "','" &
                                                    "0" & "')", cn, g_Tran)
                                        End If
                                        ' Leaves dts_Data holding the customer's row for this
                                        ' account.
                                        dts_Data = f_dsDataSet("SELECT * FROM Contabilidad " &
                                                             "WHERE cod_cue='" & TextoSql(dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value) & "' AND " &
                                                             "anno_con='" & g_intAñoProcesar & "' AND " &
                                                             "cod_ter = '" & TextoSql(txtCliente.Tag) & "'", "contabilidad", cn, g_Tran)
                                        ' Set whenever the account uses a third-party auxiliary,
                                        ' whether the row was found or just inserted.
                                        blnEncontradoTercero = True
                                    End If
                                End If
                            End If
                        End If
                        ' Runs for every filled row, including rows already handled by the NIIF
                        ' pass. If that pass inserted the customer row, the lookup at the next
                        ' step finds it and no second insert is made.
                        dts_Data = f_dsDataSet("SELECT * FROM contabilidad " &
                "WHERE cod_cue ='" & TextoSql(dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value) & "' AND " &
                "anno_con = '" & g_intAñoProcesar & "'", "contabilidad", cn, g_Tran)
                        If dts_Data.Tables(0).Rows.Count > 0 Then
                            If dts_Data.Tables(0).Rows(0).Item("aux_ter") = "S" Then ' la cuenta maneja auxliar de terceros si(lleva el nombre del tercero en la contabilidad )
                                dts_Data = f_dsDataSet("SELECT * FROM contabilidad " &
                                                                "WHERE cod_cue ='" & TextoSql(dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value) & "' AND " &
                                                                "anno_con ='" & g_intAñoProcesar & "' AND " &
                                                                "cod_ter ='" & TextoSql(txtCliente.Tag) & "'", "contabilidad", cn, g_Tran)
                                ' Reached only when the NIIF pass did not run or did not insert,
                                ' e.g. codes 110505 and 110505 are equal, so only this pass can
                                ' create the row.
                                If dts_Data.Tables(0).Rows.Count = 0 Then
                                    lngLargoCodigo = Len(dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value)
                                    strCodigo = dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value
                                    CodigoDependeNivel()
                                    ' Same row as the NIIF insert but without the niif and
                                    ' tradicional columns, so those take whatever the table gives
                                    ' them.
                                    f_intSQL("INSERT INTO contabilidad(anno_con, cod_cue, cod_cue_niif, cod_depende, nom_cue, nom_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, tip_cuenta, niv_cuenta, sal_0,  deb_0, cre_0) " &
                                                    "VALUES('" & g_intAñoProcesar & "','" &
                                                    TextoSql(dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value) & "','" &
                                                    TextoSql(dgv_Cuentas.Rows(lngRow).Cells("con_codigo_niif").Value) & "','" &
                                                    TextoSql(strCodigoDepende) & "','" &
                                                    Replace(txtCliente.Text, "'", "''") & "','" &
                                                    Replace(txtCliente.Text, "'", "''") & "','" &
                                                    "S" & "','" &
                                                    "N" & "','" &
                                                    "N" & "','" &
                                                    "C" & "','" &
                                                    TextoSql(txtCliente.Tag) & "','" &
                                                    "A" & "','" &
                                                    lngNivel & "','" &
                                                    "0" & "','" &
                                                    "0" & "','" &
                                                    "0" & "')", cn, g_Tran)
                                End If
                                dts_Data = f_dsDataSet("SELECT * FROM Contabilidad " &
                                                    "WHERE cod_cue='" & TextoSql(dgv_Cuentas.Rows(lngRow).Cells("con_codigo").Value) & "' AND " &
                                                    "anno_con='" & g_intAñoProcesar & "' AND " &
                                                    "cod_ter = '" & TextoSql(txtCliente.Tag) & "'", "contabilidad", cn, g_Tran)
                                ' Same flag as in the NIIF pass, so it is set from either branch.
                                blnEncontradoTercero = True
                            End If
                        End If
                    End If
                Next
            End With
        End If
        ' Rows with an empty code are skipped, as in the detail writer.
        dgv_Cuentas = Nothing
    End Sub
    ''' <summary>
    ''' Turns any value into an SQL string literal body.
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        ' Concatenating with "" makes Nothing an empty string before quotes are doubled, e.g.
        ' O'Neil becomes O''Neil.
        Return CStr(valor & "").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Derives the hierarchy level and parent account from the code length. Code groups are one
    ''' digit at the top, then two digits per level.
    ''' </summary>
    Private Sub CodigoDependeNivel()
        ' Lengths 1, 2, 4, 6, 8, 10, 12 and 14 map to levels 1 through 8, e.g. 110505 has length 6
        ' and gets level 4.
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
            ' Length 16 maps to 10, not 9.
            lngNivel = 10
        End If
        ' The parent is the code minus its last group, e.g. 110505 gives 1105, 11 gives 1, and a
        ' one-digit code gives "-". A length not listed, such as 3 or 5, leaves both lngNivel and
        ' strCodigoDepende at the values from the previous call.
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

    Private Sub dgvDatos_CellEnter1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Shows the 1-based position of the current row and the total row count, formatted without
        ' decimals.
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    Private Sub cboTipoEgreso_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTipoEgreso.SelectedIndexChanged
        If cboTipoEgreso.Text <> "" Then
            ' Reads afecta_contabilidad for the selected type code through g_strConexion rather
            ' than the save transaction. The result gates GuardarContabilidad.
            m_strTipoEgresoAfectaContabilidad = f_strCampo("alm_orden_egreso_tipo", "afecta_contabilidad", "cod_tipo_egreso='" & TextoSql(pg.ItemData(cboTipoEgreso)) & "'", g_strConexion)
            ' Only these two exact type captions switch the payment form to cash. Every other
            ' non-empty selection switches it to credit.
            If cboTipoEgreso.Text = "FACTURACION ARTICULOS CONTADO" Or cboTipoEgreso.Text = "FACTURACION BIENES" Then
                rbtFormaPagoContado.Checked = True
            Else
                rbtFormaPagoCredito.Checked = True
            End If
        End If
    End Sub
End Class
