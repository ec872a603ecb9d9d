' Posts a goods receipt to the accounting tables within the shared transaction g_Transaccion over
' cn. GuardarEncabezadoContabilidad takes the next voucher number for movement type FCO and writes
' the header with IVA and ICA taxed and exempt totals. It then advances that type's counter and
' leaves the new header id in lngIdeEncabezadoContabilidad and the NIIF flag in mov_niif.
' GuardarDetallesContabilidad relies on both fields, so it must run after the header.
' GuardarContabilidad makes sure each account that keeps third-party auxiliaries has a row for the
' receipt's third party.
Imports FirebirdSql.Data.FirebirdClient
Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    Private Sub GuardarEncabezadoContabilidad()
        Dim dtsTipoMovimiento As DataSet
        Dim i As Integer

        ' ejecuta ends as "0" when the number is already taken and nothing is written, and as "1"
        ' when the header is inserted. It stays " " only if a step before that choice throws.
        ejecuta = " "

        '03-04-2024
        dtsTipoMovimiento = f_dsDataSet("SELECT * FROM con_tipo_movimiento WHERE cod_tmc = 'FCO' and anno= " & g_intAñoTrabajo & " ", "con_tipo_movimiento", cn, g_Transaccion)
        ' Rows(0) needs an FCO row for g_intAñoTrabajo; with none, the indexer throws. The new
        ' number is the stored counter plus one, passed to f_strCompletarCeros with length 8, so a
        ' counter of 41 sends 42.
        mov_niif = dtsTipoMovimiento.Tables(0).Rows(0).Item("mov_niif")
        strNumeroComprobanteContabilidad = f_strCompletarCeros(dtsTipoMovimiento.Tables(0).Rows(0).Item("con_tmc") + 1, 8)
        ' The duplicate check is given g_strConexion rather than cn and g_Transaccion. On a hit,
        ' neither the header nor the counter is written, so a retry meets the same number again.
        If f_blnEncontrado("con_encabezado_movimiento", "num_enc = '" & strNumeroComprobanteContabilidad & "' and cod_tmc='FCO'", "num_enc", g_strConexion) = True Then
            MsgBox("El número de comprobante contable ya se encuentra asignado.", MsgBoxStyle.Information, g_strApp)
            ejecuta = "0"
        Else
            ejecuta = "1"
            Dim strFechaFactura As String
            If IsDate(mskFechaFactura.Text) = False Then
                strFechaFactura = ""
            Else
                strFechaFactura = Format(CDate(mskFechaFactura.Text), "yyyyMMdd")
            End If
            Dim ivaTotalGravado As Double = 0
            Dim ivaTotalExcento As Double = 0
            Dim icaTotalGravado As Double = 0
            Dim icaTotalExcento As Double = 0

            With dgvDetalle
                For i = 0 To .RowCount - 1
                    ' A row counts as taxed only when its rate is above 1, so rates 0 and 1 go to
                    ' the exempt sum. For example, rows with total 3000 at IVA 19 and 500 at IVA 0
                    ' give gravado 3000 and exento 500. ICA follows the same rule.
                    If f_Val(.Rows(i).Cells.Item("iva_articulo").Value) > 1 Then
                        ivaTotalGravado += f_Val(.Rows(i).Cells.Item("total").Value)
                    Else
                        ivaTotalExcento += f_Val(.Rows(i).Cells.Item("total").Value)
                    End If
                Next
                For i = 0 To .RowCount - 1
                    If f_Val(.Rows(i).Cells.Item("ica_articulo").Value) > 1 Then
                        icaTotalGravado += f_Val(.Rows(i).Cells.Item("total").Value)
                    Else
                        icaTotalExcento += f_Val(.Rows(i).Cells.Item("total").Value)
                    End If
                Next
            End With
            ' Values are positional: DEB_ENC, CRE_ENC and VLR_DOC all take txtTotal. IVA gravado
            ' and exento land in ret_enc and otr_des, and txtTotalICA, ICA gravado and ICA exento
            ' land in firma_elabora, firma_revisa and firma_aprueba.
            f_intSQL("INSERT INTO con_encabezado_movimiento(id_enc, num_enc, cod_tmc, id_tmc, FEC_ENC, DEB_ENC, CRE_ENC, DES_ENC,NUM_DOC, VLR_DOC, COD_RET, num_orden_ingreso, iva_enc, ret_enc, otr_des, firma_elabora, firma_revisa, firma_aprueba, OBS_ENC) VALUES('" & f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Transaccion) & "','" & strNumeroComprobanteContabilidad & "','" & "FCO" & "' ,'" & dtsTipoMovimiento.Tables(0).Rows(0).Item("id_tmc") & "','" & Format(CDate(mskFechaIngreso.Text), "yyyyMMdd") & "','" & Str(txtTotal.Text) & "','" & Str(txtTotal.Text) & "','" & Replace(txtObservacion.Text, "'", "''") & "','" & Replace(txtNumeroFactura.Text, "'", "''") & "','" & Str(txtTotal.Text) & "','" & "0" & "','" & Replace(txtNumeroIngreso.Text, "'", "''") & "','" & Str(txtTotalIVA.Text) & "','" & Str(ivaTotalGravado) & "','" & Str(ivaTotalExcento) & "','" & Str(txtTotalICA.Text) & "','" & Str(icaTotalGravado) & "','" & Str(icaTotalExcento) & "','" & Replace(txtObservacion.Text, "'", "''") & "')", cn, g_Transaccion)
            ' The counter moves in the same transaction as the insert, so a rollback undoes both
            ' together.
            f_intSQL("UPDATE con_tipo_movimiento SET con_tmc='" & strNumeroComprobanteContabilidad & "'" & " WHERE cod_tmc='FCO' and anno= " & g_intAñoTrabajo & " ;", cn, g_Transaccion)
            g_blnGuardarEncabezado = True
            Dim dtsEncabezadoContabilidad As DataSet
            ' The new id is read back by type and number. If no row returns,
            ' lngIdeEncabezadoContabilidad keeps its previous value.
            dtsEncabezadoContabilidad = f_dsDataSet("SELECT * FROM con_encabezado_movimiento WHERE cod_tmc ='" & "FCO" & "' " & " AND num_enc ='" & strNumeroComprobanteContabilidad & "'", "con_encabezado_movimiento", cn, g_Transaccion)
            If dtsEncabezadoContabilidad.Tables(0).Rows.Count > 0 Then
                lngIdeEncabezadoContabilidad = dtsEncabezadoContabilidad.Tables(0).Rows(0).Item("id_enc")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each dgvContabilidad row with a non-empty con_codigo becomes one detail line. It is linked
    ''' by lngIdeEncabezadoContabilidad and tagged with mov_niif, and gets a fresh id from
    ''' f_strMaximoMas1. Each line uses txtObservacion as its description, with bas_gra "0" and
    ''' reg_det "N".
    ''' </summary>
    Private Sub GuardarDetallesContabilidad()

        With dgvContabilidad
            For lngRow = 0 To .RowCount - 1
                If .Rows(lngRow).Cells.Item("con_codigo").Value <> "" Then
                    f_intSQL("INSERT INTO con_detalle_movimiento(ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, niif, des_det, deb_det, cre_det, cod_tmc, bas_gra, reg_det) VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Transaccion) & "','" & CStr(lngIdeEncabezadoContabilidad) & "','" & TextoSql(m_strCodigoTerceroContabilidad) & "','" & TextoSql(.Rows(lngRow).Cells.Item("con_item").Value) & "','" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo").Value) & "','" & TextoSql(.Rows(lngRow).Cells.Item("con_nombre_cuenta").Value) & "','" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo_niif").Value) & "','" & TextoSql(.Rows(lngRow).Cells.Item("con_nombre_cuenta_niif").Value) & "','" & mov_niif & "','" & Replace(txtObservacion.Text, "'", "''") & "','" & Str(.Rows(lngRow).Cells.Item("con_debito").Value) & "','" & Str(.Rows(lngRow).Cells.Item("con_credito").Value) & "','" & ("FCO") & "' ,'" & "0" & "','" & "N" & "')", cn, g_Transaccion)
                End If
            Next lngRow
        End With
    End Sub

    ''' <summary>
    ''' Nothing happens unless m_strTipoIngresoAfectaContabilidad is "S". Otherwise, every account
    ''' in Grilla with aux_ter "S" gets a contabilidad row for m_strCodigoTerceroContabilidad in
    ''' g_intAñoProcesar, with zero balances, when one is missing.
    ''' </summary>
    Private Sub GuardarContabilidad(ByVal Grilla As System.Windows.Forms.DataGridView)
        Dim dtsContabilidad As DataSet

        With Grilla
            If m_strTipoIngresoAfectaContabilidad = "S" Then
                For lngRow = 0 To .RowCount - 1
                    If .Rows(lngRow).Cells.Item("con_codigo").Value <> "" Then
                        ' This NIIF pass needs differing traditional and NIIF codes and
                        ' g_strNormaniif "S". It checks aux_ter on the NIIF account but inserts
                        ' under the traditional code, marked niif and tradicional "S".
                        If .Rows(lngRow).Cells.Item("con_codigo").Value <> .Rows(lngRow).Cells.Item("con_codigo_niif").Value Then
                            If g_strNormaniif = "S" Then
                                dtsContabilidad = f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo_niif").Value) & "' AND " & "niif = 'S' and " & "anno_con = '" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)
                                If dtsContabilidad.Tables(0).Rows.Count > 0 Then
                                    If dtsContabilidad.Tables(0).Rows(0).Item("aux_ter") = "S" Then
                                        dtsContabilidad = f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo").Value) & "' AND " & "anno_con ='" & g_intAñoProcesar & "' AND " & "cod_ter ='" & TextoSql(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                        If dtsContabilidad.Tables(0).Rows.Count = 0 Then
                                            ' CodigoDependeNivel reads the shared lngLargoCodigo
                                            ' and strCodigo and sets lngNivel and
                                            ' strCodigoDepende, so both are set first. For
                                            ' example, "21030501" gives level 5 and parent
                                            ' "210305".
                                            lngLargoCodigo = Len(.Rows(lngRow).Cells.Item("con_codigo").Value)
                                            strCodigo = .Rows(lngRow).Cells.Item("con_codigo").Value
                                            CodigoDependeNivel()
                                            f_intSQL("INSERT INTO contabilidad(anno_con, cod_cue, cod_cue_niif, cod_depende, nom_cue, nom_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, tip_cuenta, niv_cuenta, niif, tradicional, sal_0,  deb_0, cre_0) VALUES('" & g_intAñoProcesar & "','" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo").Value) & "','" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo_niif").Value) & "','" & TextoSql(strCodigoDepende) & "','" & Replace(txtTercero.Text, "'", "''") & "','" & Replace(txtTercero.Text, "'", "''") & "','" & "S" & "','" & "N" & "','" & "N" & "','" & "C" & "','" & TextoSql(m_strCodigoTerceroContabilidad) & "','" & "A" & "','" & lngNivel & "','" & "S" & "','" & "S" & "','" & "0" & "','" & "0" & "','" & "0" & "')", cn, g_Transaccion)
                                        End If
                                        dtsContabilidad = f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue='" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo").Value) & "' AND anno_con='" & g_intAñoProcesar & "' AND " & "cod_ter = '" & TextoSql(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                        ' The flag is set whenever the account needs third-party
                                        ' auxiliaries, whether or not a row was inserted.
                                        blnEncontradoTercero = True
                                    End If
                                End If
                            End If
                        End If
                        ' This pass runs for every row with a code. If the NIIF pass already
                        ' inserted the third-party row, the lookup below finds it, so it is not
                        ' inserted twice.
                        dtsContabilidad = f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)
                        If dtsContabilidad.Tables(0).Rows.Count > 0 Then
                            If dtsContabilidad.Tables(0).Rows(0).Item("aux_ter") = "S" Then
                                dtsContabilidad = f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo").Value) & "' AND " & "anno_con ='" & g_intAñoProcesar & "' AND " & "cod_ter ='" & TextoSql(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                If dtsContabilidad.Tables(0).Rows.Count = 0 Then
                                    lngLargoCodigo = Len(.Rows(lngRow).Cells.Item("con_codigo").Value)
                                    strCodigo = .Rows(lngRow).Cells.Item("con_codigo").Value
                                    CodigoDependeNivel()
                                    ' Unlike the NIIF insert, cod_cue_niif takes the traditional
                                    ' code itself, and niif and tradicional are left out. Both
                                    ' account names take the third party's name from txtTercero.
                                    f_intSQL("INSERT INTO contabilidad(anno_con, cod_cue, cod_depende, nom_cue, nom_cue_niif, cod_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, tip_cuenta, niv_cuenta, sal_0,  deb_0, cre_0) VALUES('" & g_intAñoProcesar & "','" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo").Value) & "','" & TextoSql(strCodigoDepende) & "','" & Replace(txtTercero.Text, "'", "''") & "','" & Replace(txtTercero.Text, "'", "''") & "','" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo").Value) & "','" & "S" & "','" & "N" & "','" & "N" & "','" & "C" & "','" & TextoSql(m_strCodigoTerceroContabilidad) & "','" & "A" & "','" & lngNivel & "','" & "0" & "','" & "0" & "','" & "0" & "')", cn, g_Transaccion)
                                End If
                                dtsContabilidad = f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue='" & TextoSql(.Rows(lngRow).Cells.Item("con_codigo").Value) & "' AND anno_con='" & g_intAñoProcesar & "' AND " & "cod_ter = '" & TextoSql(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                blnEncontradoTercero = True
                            End If
                        End If
                    End If
                Next lngRow
            End If
        End With
    End Sub

End Class
