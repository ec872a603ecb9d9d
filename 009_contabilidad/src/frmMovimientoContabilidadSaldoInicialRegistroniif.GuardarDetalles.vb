' Saves the detail of an opening-balance movement: for each grid row a caller can make sure a
' per-third-party row exists in Contabilidad, then insert the movement line, and it writes
' receivable or payable installment headers and details and applies payments to them. Every
' statement runs on cn inside g_Tran, so the caller must open the transaction before these calls
' and commit or roll back after them. The methods share form fields: lngLargoCodigo and strCodigo
' must be set before CodigoDependeNivel, which fills lngNivel and strCodigoDepende for the account
' insert. AfectarContabilidad also sets sNatCuenta and bEncontradoTercero for its caller.
Partial Public Class frmMovimientoContabilidadSaldoInicialRegistroniif
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the grid row's account code for the current year and, when the account takes third
    ''' parties, creates a row for that code and third party if none exists yet.
    ''' </summary>
    Private Sub AfectarContabilidad(ByVal lngRow As Integer)
        Dim ds As DataSet
        Dim sTercero, sNat As String

        'INSERTAR 
        ds = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue_niif ='" & TextoSql(dgv.Rows(lngRow).Cells("codigo").Value) & "' AND anno_con=" & g_intAñoActual & ";", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' Only the first row marked "S" in Aux_ter is used, and both sNat and sNatCuenta
                ' take its nature. If no row is marked, sTercero stays unset and neither branch
                ' below runs.
                If ds.Tables(0).Rows(i).Item("Aux_ter") = "S" Then
                    sTercero = ds.Tables(0).Rows(i).Item("Aux_ter")
                    sNat = ds.Tables(0).Rows(i).Item("nat_cue")
                    sNatCuenta = ds.Tables(0).Rows(i).Item("Nat_Cue")
                    Exit For
                End If
            Next
        End If
        If sTercero = "N" Then bEncontradoTercero = False
        If sTercero = "S" Then
            ' A row with this code, year and third-party code means nothing needs inserting.
            ds = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue_niif='" & TextoSql(dgv.Rows(lngRow).Cells("codigo").Value) & "' AND anno_con=" & g_intAñoActual & " AND cod_ter='" & TextoSql(dgv.Rows(lngRow).Cells("codigo_tercero").Value) & "';", "t", cn, g_Tran)
            If ds.Tables(0).Rows.Count = 0 Then

                ' These two fields must be set first, because CodigoDependeNivel reads them to
                ' compute the level and parent code used in the insert.
                lngLargoCodigo = Len(dgv.Rows(lngRow).Cells("codigo").Value)
                strCodigo = dgv.Rows(lngRow).Cells("codigo").Value
                CodigoDependeNivel()

                ' The new row repeats the grid code as both traditional and international code,
                ' and the third-party name as both account names. It copies the nature found
                ' above, flags movement "S" and third-party aux "N", and starts every balance at
                ' Str(0), which is " 0".
                SqlS.f_intSQL("INSERT INTO Contabilidad(anno_con, cod_cue, cod_cue_niif, Cod_Depende, cod_depende_niif, nom_cue, nom_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, Tip_Cuenta, Niv_Cuenta, sal_0_niif, deb_0_niif, sal_corriente, pid_costo, niif, tradicional, cre_0) VALUES('" & g_intAñoActual & "','" & TextoSql(dgv.Rows(lngRow).Cells("codigo").Value) & "','" & TextoSql(dgv.Rows(lngRow).Cells("codigo").Value) & "','" & TextoSql(strCodigoDepende) & "','" & TextoSql(strCodigoDepende) & "','" & TextoSql(dgv.Rows(lngRow).Cells("tercero").Value) & "','" & TextoSql(dgv.Rows(lngRow).Cells("tercero").Value) & "','S" & "','N" & "','N" & "','" & TextoSql(sNat) & "','" & TextoSql(dgv.Rows(lngRow).Cells("codigo_tercero").Value) & "','A" & "','" & lngNivel & "','" & Str(pg.f_Val("0")) & "','" & Str(pg.f_Val("0")) & "','S" & "','N" & "','S" & "','" & "S" & "','" & Str(pg.f_Val("0")) & "')", cn, g_Tran)
            End If
            ds = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue_niif='" & TextoSql(dgv.Rows(lngRow).Cells("codigo").Value) & "' AND anno_con=" & g_intAñoActual & " AND cod_ter='" & TextoSql(dgv.Rows(lngRow).Cells("codigo_tercero").Value) & "';", "t", cn, g_Tran)
            ' This is set whenever the account takes third parties, whether the row already
            ' existed or was just inserted.
            bEncontradoTercero = True
        End If
    End Sub
    ''' <summary>
    ''' Maps code length to level and parent code. For example, "110505" has length 6, giving level
    ''' 4 and parent "1105". Length 16 gives level 10, and a one-character code gets the parent "-".
    ''' Any other length leaves both lngNivel and strCodigoDepende holding their previous values.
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
    ''' <summary>
    ''' Inserts one movement line linked to dIdEncabezado, taking ide_det from SqlS.f_strMaximoMas1
    ''' inside the same transaction. Every line gets the same txtDes description, and pg.f_Val plus
    ''' Str write debit and credit with a period as the decimal separator.
    ''' </summary>
    Private Sub GuardarDetalles(lngRow As Integer)
        With dgv
            SqlS.f_intSQL("INSERT INTO con_detalle_movimiento_sal_ini(ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det) VALUES('" & SqlS.f_strMaximoMas1("con_detalle_movimiento_sal_ini", "ide_det", cn, g_Tran) & "','" & dIdEncabezado & "','" & TextoSql(.Rows(lngRow).Cells("codigo_tercero").Value) & "','" & TextoSql(.Rows(lngRow).Cells("item").Value) & "','" & TextoSql(.Rows(lngRow).Cells("codigo").Value) & "','" & TextoSql(.Rows(lngRow).Cells("cuenta").Value) & "','" & Replace(txtDes.Text, "'", "''") & "','" & Str(pg.f_Val(.Rows(lngRow).Cells("Debito").Value)) & "','" & Str(pg.f_Val(.Rows(lngRow).Cells("credito").Value)) & "');", cn, g_Tran)
        End With
    End Sub
    ''' <summary>
    ''' Writes the receivable header and its installments from dgvCuotas1, then applies the payment
    ''' amounts from dgvPago to existing installment rows.
    ''' </summary>
    Private Sub GuardarCuentaPorCobrar()
        Dim ds As DataSet
        Dim iIdEncabezado As Integer
        Dim dVlrPagar As Double
        Dim i As Integer

        '12/04/2011
        With dgvCuotas1
            If .RowCount > 0 Then
                For i = 0 To .RowCount - 1
                    ' The header total is the sum of column 3. For example, installments of 100
                    ' and 250.5 give 350.5.
                    dVlrPagar = dVlrPagar + pg.f_Val(.Rows(i).Cells(3).Value)
                Next

                SqlS.f_intSQL("INSERT INTO con_cartera_encabezado (num_encabezado,des_encabezado, fec_encabezado, for_pago, num_cuotas, vlr_por_pagar, ide_vendedor, cod_tipo_movimiento)VALUES('" & Replace(txtNro.Text, "'", "''") & "','" & Replace(txtDes.Text, "'", "''") & "','" & Format(CDate(txtFecha.Text), "yyyy-MM-dd") & "','" & IIf(rbtOpcion0.Checked, "2", "1") & "','" & Val(txtCuota.Text) & "','" & Str(dVlrPagar) & "','" & Replace(txtIdentificacion.Text, "'", "''") & "','" & Me.Tag & "')", cn, g_Tran)
                ' The new header's id is read back by movement type and number. If the query finds
                ' nothing, iIdEncabezado stays 0 and the details are written with 0.
                ds = SqlS.f_dsDataSet("SELECT * FROM con_cartera_encabezado WHERE cod_tipo_movimiento ='" & Me.Tag & "' AND num_encabezado ='" & Replace(txtNro.Text, "'", "''") & "'", "t", cn, g_Tran)

                If ds.Tables(0).Rows.Count > 0 Then
                    iIdEncabezado = ds.Tables(0).Rows(0).Item("Ide_Encabezado")
                End If

                'Detalle
                For a As Integer = 0 To .RowCount - 1
                    ' Cells 0, 2 and 3 hold the installment number, date and value, and cells 5
                    ' and 6 hold the account code and name.
                    SqlS.f_intSQL("INSERT INTO con_cartera_detalle (ide_encabezado,cod_tercero, num_cuota, fec_cuota, vlr_cuota, cod_cuenta, nom_cuenta)VALUES('" & iIdEncabezado & "','" & TextoSql(.Rows(a).Cells("tercero1").Value) & "','" & TextoSql(.Rows(a).Cells(0).Value) & "','" & Format(CDate(.Rows(a).Cells(2).Value), "yyyy-MM-dd") & "','" & Str(pg.f_Val(.Rows(a).Cells(3).Value)) & "','" & TextoSql(.Rows(a).Cells(5).Value) & "','" & TextoSql(.Rows(a).Cells(6).Value) & "')", cn, g_Tran)

                Next
            End If
        End With

        With dgvPago
            If .RowCount > 0 Then
                For i = 0 To .RowCount - 1
                    ' Only positive amounts in column 4 are applied; each one adds to vlr_abono on
                    ' the detail row matched by its id in column 6 and third party in column 7.
                    If pg.f_Val(.Rows(i).Cells(4).Value) > 0 Then
                        SqlS.f_intSQL("UPDATE con_cartera_detalle " & _
                                   "SET fec_abono ='" & Format(CDate(txtFecha.Text), "yyyy-MM-dd") & "', " & _
                                   "vlr_abono = vlr_abono + '" & Str(pg.f_Val(.Rows(i).Cells(4).Value)) & "', " & _
                                   "tip_movimiento ='" & Me.Tag & "', " & _
                                   "num_movimiento ='" & Replace(txtNro.Text, "'", "''") & "', " & _
                                   "des_detalle ='" & Replace(txtDes.Text, "'", "''") & _
                                   "' WHERE ide_detalle ='" & TextoSql(.Rows(i).Cells(6).Value) & "' AND " & _
                                   "cod_tercero ='" & TextoSql(.Rows(i).Cells(7).Value) & "'", cn, g_Tran)
                    End If
                Next
            End If
        End With

    End Sub
    ''' <summary>
    ''' Follows the same steps as the receivable version, but the header total comes from lblTotal
    ''' instead of summing the installments, and no seller is stored.
    ''' </summary>
    Private Sub GuardarCuentaPorPagar()
        Dim ds As DataSet
        Dim iIdEncabezado As Integer
        Dim i As Integer

        '12/04/2011
        With dgvCuotas1
            If .RowCount > 0 Then
                SqlS.f_intSQL("INSERT INTO con_acreedor_encabezado (num_encabezado,des_encabezado, fec_encabezado, for_pago, num_cuotas, vlr_por_pagar, cod_tipo_movimiento)VALUES('" & Replace(txtNro.Text, "'", "''") & "','" & Replace(txtDes.Text, "'", "''") & "','" & Format(CDate(txtFecha.Text), "yyyy-MM-dd") & "','" & IIf(rbtOpcion0.Checked, "2", "1") & "','" & pg.f_Val(txtCuota.Text) & "','" & Str(pg.f_Val(Me.lblTotal.Text)) & "','" & Me.Tag & "')", cn, g_Tran)
                ds = SqlS.f_dsDataSet("SELECT * FROM con_acreedor_encabezado WHERE cod_tipo_movimiento ='" & Me.Tag & "' AND num_encabezado ='" & Replace(txtNro.Text, "'", "''") & "'", "t", cn, g_Tran)

                If ds.Tables(0).Rows.Count > 0 Then
                    iIdEncabezado = ds.Tables(0).Rows(0).Item("Ide_Encabezado")
                End If

                'Detalle
                For i = 0 To .RowCount - 1
                    SqlS.f_intSQL("INSERT INTO con_acreedor_detalle (ide_encabezado,cod_tercero, num_cuota, fec_cuota, vlr_cuota, cod_cuenta, nom_cuenta)VALUES('" & iIdEncabezado & "','" & TextoSql(.Rows(i).Cells("tercero1").Value) & "','" & TextoSql(.Rows(i).Cells(0).Value) & "','" & Format(CDate(.Rows(i).Cells(2).Value), "yyyy-MM-dd") & "','" & Str(pg.f_Val(.Rows(i).Cells(3).Value)) & "','" & TextoSql(.Rows(i).Cells(5).Value) & "','" & TextoSql(.Rows(i).Cells(6).Value) & "')", cn, g_Tran)
                Next
            End If
        End With

        With dgvPago1
            ' This needs at least two rows, so a dgvPago1 that holds a single row applies no
            ' payments.
            If .RowCount > 1 Then
                For r As Integer = 0 To .RowCount - 1
                    If pg.f_Val(.Rows(r).Cells(4).Value) > 0 Then
                        ' The payable detail is matched by header id in column 6 and installment
                        ' number in column 2, and the amount in column 4 is added to vlr_abono.
                        SqlS.f_intSQL("UPDATE con_acreedor_detalle " & _
                                   "SET fec_abono ='" & Format(CDate(txtFecha.Text), "yyyy-MM-dd") & "', " & _
                                   "vlr_abono = vlr_abono + '" & Str(pg.f_Val(.Rows(r).Cells(4).Value)) & "', " & _
                                   "tip_movimiento ='" & Me.Tag & "', " & _
                                   "num_movimiento ='" & Replace(txtNro.Text, "'", "''") & "', " & _
                                   "des_detalle ='" & Replace(txtDes.Text, "'", "''") & _
                                   "' WHERE ide_encabezado ='" & TextoSql(.Rows(r).Cells(6).Value) & "' AND " & _
                                   "num_cuota ='" & TextoSql(.Rows(r).Cells(2).Value) & "'", cn, g_Tran)
                    End If
                Next
            End If
        End With

    End Sub

End Class
