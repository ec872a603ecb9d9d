' Books the accounting side of a production order inside the open transaction `g_Transaccion` on
' `cn`. The voucher header is built from the 'CDC' movement-type row for `g_intAñoTrabajo`. One
' detail row is written per coded line of `dgvContabilidad`. Accounts flagged `aux_ter` also get a
' per-third-party row in `contabilidad` when none exists. The routines share state through form
' fields: the header routine leaves the header id in `strNumeroComprobanteContabilidad` and the
' flag in `mov_niif`, and the detail routine reads both, so the header must be saved before the
' details.
#Region "Imports"

Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Security.AccessControl

#End Region

Partial Public Class frmOrdenfabricacion
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region
#Region "Funciones y Procedimientos Privados"

    ''' <summary>
    ''' Sets `ejecuta` to "0" only when the computed voucher number already exists, otherwise leaves
    ''' it " ". The next number is `con_tmc` + 1 given to `f_strCompletarCeros` with width 8, so a
    ''' stored 41 yields 42 before padding. On success it inserts the header, advances the counter
    ''' and replaces the voucher number with the header's `id_enc`.
    ''' </summary>
    Private Sub GuardarEncabezadoContabilidad()
        Dim rs As DataSet
        ejecuta = " "

        ' If no 'CDC' row exists for the working year, `Rows(0)` throws, so that row is a
        ' precondition.
        rs = SqlS.f_dsDataSet("SELECT * FROM con_tipo_movimiento WHERE cod_tmc = 'CDC' and anno= " & g_intAñoTrabajo & " ", "con_tipo_movimiento", cn, g_Transaccion)
        mov_niif = rs.Tables(0).Rows(0).Item("mov_niif")
        Me.strNumeroComprobanteContabilidad = f_strCompletarCeros(rs.Tables(0).Rows(0).Item("con_tmc") + 1, 8)
        ' The duplicate lookup goes through `g_strConexion`, not through `cn` and `g_Transaccion`
        ' like the other statements here.
        If SqlS.f_blnEncontrado("con_encabezado_movimiento", "num_enc = '" & strNumeroComprobanteContabilidad & "' and cod_tmc='CDC'", "num_enc", g_strConexion) Then
            MsgBox("El número de comprobante contable ya se encuentra asignado.", MsgBoxStyle.Information, g_strApp)
            ejecuta = "0"
        Else
            ejecuta = " "

            ' Debit, credit and document value all take `txtTotal`, and both dates come from
            ' `mskFechaEgreso` as yyyyMMdd. `txtNumeroEgreso` fills both `NUM_DOC` and
            ' `num_orden_egreso`, and `txtObservacion` fills both the description and the remarks,
            ' with quotes doubled.
            SqlS.f_intSQL("INSERT INTO con_encabezado_movimiento(id_enc, num_enc, cod_tmc, id_tmc, fec_enc, COD_TER, DEB_ENC, CRE_ENC, DES_ENC,NUM_DOC, FEC_DOC, VLR_DOC, COD_RET, num_orden_egreso, OBS_ENC) VALUES('" & SqlS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Transaccion) & "','" & strNumeroComprobanteContabilidad & "','CDC' ,'" & rs.Tables(0).Rows(0).Item("id_tmc") & "','" & Format(CDate(mskFechaEgreso.Text), "yyyyMMdd") & "','" & g_strCodigoEntidad & "','" & Str(txtTotal.Text) & "','" & Str(txtTotal.Text) & "','" & Replace(txtObservacion.Text, "'", "''") & "','" & Replace(txtNumeroEgreso.Text, "'", "''") & "','" & Format(CDate(mskFechaEgreso.Text), "yyyyMMdd") & "','" & Str(txtTotal.Text) & "','" & "" & "','" & Replace(txtNumeroEgreso.Text, "'", "''") & "','" & Replace(txtObservacion.Text, "'", "''") & "')", cn, g_Transaccion)
            ' The counter is written only after the header insert, so the next call reads this
            ' number as its base.
            SqlS.f_intSQL("UPDATE con_tipo_movimiento SET con_tmc='" & strNumeroComprobanteContabilidad & "' WHERE cod_tmc='CDC' and anno= " & g_intAñoTrabajo & " ;", cn, g_Transaccion)
            g_blnGuardarEncabezado = True
            ' After this block `strNumeroComprobanteContabilidad` holds the header's `id_enc`, not
            ' the voucher number. If the re-read finds nothing, it keeps the voucher number.
            rs = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc ='CDC'  AND Num_Enc =" & strNumeroComprobanteContabilidad, "con_encabezado_movimiento", cn, g_Transaccion)
            If rs.Tables(0).Rows.Count > 0 Then
                strNumeroComprobanteContabilidad = rs.Tables(0).Rows(0).Item("id_enc")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts one `CON_DETALLE_MOVIMIENTO` row per grid row with a non-blank `con_codigo`, linked
    ''' to the header through `strNumeroComprobanteContabilidad`. Each row gets its own
    ''' `f_strMaximoMas1` id inside the same transaction. `con_ejecucion_credito` is copied into
    ''' `cod_afe`, `num_afe` and `cod_pre`. `m_strCodigoTercero` goes to `cod_centro_costo`, while
    ''' `niif` takes `mov_niif` from the header step.
    ''' </summary>
    Private Sub GuardarDetallesContabilidad()
        With dgvContabilidad
            For lngRow = 0 To .RowCount - 1
                If .Rows(lngRow).Cells("con_codigo").Value <> "" Then
                    SqlS.f_intSQL("INSERT INTO CON_DETALLE_MOVIMIENTO(ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, cod_centro_costo, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, niif, reg_det) VALUES('" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Transaccion) & "','" & strNumeroComprobanteContabilidad & "','" & f_strCadenaSql(m_strCodigoTerceroContabilidad) & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_item").Value) & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo").Value) & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_nombre_cuenta").Value) & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo_niif").Value) & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_nombre_cuenta_niif").Value) & "','" & Replace(txtObservacion.Text, "'", "''") & "','" & f_strCadenaSql(m_strCodigoTercero) & "','" & Str(.Rows(lngRow).Cells("con_debito").Value) & "','" & Str(.Rows(lngRow).Cells("con_credito").Value) & "','" & "0" & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_ejecucion_credito").Value) & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_ejecucion_credito").Value) & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_ejecucion_credito").Value) & "','" & "0" & "','" & "0" & "','" & "" & "','" & mov_niif & "','" & "N" & "')", cn, g_Transaccion)
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Runs only when `m_strTipoEgresoAfectaContabilidad` is "S". For each coded row whose account
    ''' has `aux_ter` = 'S', it makes sure `contabilidad` holds a row for that account, the year
    ''' `g_intAñoProcesar` and third party `m_strCodigoTerceroContabilidad`. If that row is missing,
    ''' it creates one.
    ''' </summary>
    Private Sub GuardarContabilidad()
        Dim rs As DataSet
        With dgvContabilidad
            If m_strTipoEgresoAfectaContabilidad = "S" Then
                For lngRow = 0 To .RowCount - 1
                    If .Rows(lngRow).Cells("con_codigo").Value <> "" Then
                        ' The block limited to `tradicional` = 'S' runs only when the row's code
                        ' and its NIIF code differ and `g_strNormaniif` is "S".
                        If .Rows(lngRow).Cells("con_codigo").Value <> .Rows(lngRow).Cells("con_codigo_niif").Value Then
                            If g_strNormaniif = "S" Then


#Region "Separacion Norma Tributaria"
                                rs = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " & "tradicional = 'S' and " & "anno_con = '" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)
                                If rs.Tables(0).Rows.Count > 0 Then
                                    ' Only the first matching account row decides whether the
                                    ' account needs a third-party row.
                                    If rs.Tables(0).Rows(0).Item("aux_ter") = "S" Then
                                        rs = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " & "anno_con ='" & g_intAñoProcesar & "' AND " & "tradicional = 'S' and " & "cod_ter ='" & f_strCadenaSql(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                        If rs.Tables(0).Rows.Count = 0 Then
                                            ' `CodigoDependeNivel` reads `lngLargoCodigo` and
                                            ' `strCodigo` and writes `lngNivel` and
                                            ' `strCodigoDepende`, so both fields must be set
                                            ' first. For example, "11050501" (length 8) gives
                                            ' level 5 and parent "110505".
                                            lngLargoCodigo = Len(.Rows(lngRow).Cells("con_codigo").Value)
                                            strCodigo = .Rows(lngRow).Cells("con_codigo").Value
                                            Call CodigoDependeNivel()
                                            ' The new row is named after `txtTercero` and created
                                            ' with movement 'S', `aux_ter` 'N', nature 'C', type
                                            ' 'A' and zero opening balances. This insert also
                                            ' marks it `niif` and `tradicional` 'S'.
                                            SqlS.f_intSQL("INSERT INTO contabilidad(anno_con, cod_cue, cod_cue_niif, cod_depende, nom_cue, nom_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, tip_cuenta, niv_cuenta, niif, tradicional, sal_0,  deb_0, cre_0) VALUES('" & g_intAñoProcesar & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo").Value) & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo_niif").Value) & "','" & f_strCadenaSql(strCodigoDepende) & "','" & Replace(txtTercero.Text, "'", "''") & "','" & Replace(txtTercero.Text, "'", "''") & "','" & "S" & "','" & "N" & "','" & "N" & "','" & "C" & "','" & f_strCadenaSql(m_strCodigoTerceroContabilidad) & "','" & "A" & "','" & lngNivel & "','" & "S" & "','" & "S" & "','" & "0" & "','" & "0" & "','" & "0" & "')", cn, g_Transaccion)
                                        End If
                                        rs = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue='" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND anno_con='" & g_intAñoProcesar & "' AND " & "cod_ter = '" & f_strCadenaSql(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                        blnEncontradoTercero = True
                                    End If
                                End If
#End Region
                            End If
                        End If
                        ' This general check runs for every coded row, even after the NIIF block
                        ' above, and matches the account by code and year only.
                        rs = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)
                        If rs.Tables(0).Rows.Count > 0 Then
                            If rs.Tables(0).Rows(0).Item("aux_ter") = "S" Then
                                rs = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " & "anno_con ='" & g_intAñoProcesar & "' AND " & "cod_ter ='" & f_strCadenaSql(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                If rs.Tables(0).Rows.Count = 0 Then
                                    lngLargoCodigo = Len(.Rows(lngRow).Cells("con_codigo").Value)
                                    strCodigo = .Rows(lngRow).Cells("con_codigo").Value
                                    Call CodigoDependeNivel()
                                    ' Same row as the NIIF branch but without the `niif` and
                                    ' `tradicional` columns.
                                    SqlS.f_intSQL("INSERT INTO contabilidad(anno_con, cod_cue,cod_cue_niif, cod_depende, nom_cue, nom_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, tip_cuenta, niv_cuenta, sal_0,  deb_0, cre_0) VALUES('" & g_intAñoProcesar & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo").Value) & "','" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo_niif").Value) & "','" & f_strCadenaSql(strCodigoDepende) & "','" & Replace(txtTercero.Text, "'", "''") & "','" & Replace(txtTercero.Text, "'", "''") & "','" & "S" & "','" & "N" & "','" & "N" & "','" & "C" & "','" & f_strCadenaSql(m_strCodigoTerceroContabilidad) & "','" & "A" & "','" & lngNivel & "','" & "0" & "','" & "0" & "','" & "0" & "')", cn, g_Transaccion)
                                End If
                                rs = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue='" & f_strCadenaSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND anno_con='" & g_intAñoProcesar & "' AND " & "cod_ter = '" & f_strCadenaSql(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                blnEncontradoTercero = True
                            End If
                        End If
                    End If
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Turns Nothing or DBNull into "" and doubles single quotes so text can sit inside a quoted
    ''' SQL literal. For example, D'A becomes D''A.
    ''' </summary>
    Private Function f_strCadenaSql(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return Replace(CStr(valor), "'", "''")
    End Function
    ''' <summary>
    ''' Uses the form field `lngRow`, the same field the grid loops above advance, to pick the row.
    ''' It then calls `AfectarCuentasMadreContabilidad` once per parent level, trimming two
    ''' characters each step. A 12-character code gives six calls: lengths 10, 8, 6, 4, 2, then 1. A
    ''' length outside 2–12 even, such as 14 or 1, exits without any call.
    ''' </summary>
    Private Sub SeleccionarCuentaMadreContable()
        With dgvContabilidad
            strAuxiliarCodigoCuenta = .Rows(lngRow).Cells("con_codigo").Value
            Do While Not Len(strAuxiliarCodigoCuenta) < 1
                Select Case Len(strAuxiliarCodigoCuenta)
                    Case 12
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 10)
                        Call AfectarCuentasMadreContabilidad()
                    Case 10
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 8)
                        Call AfectarCuentasMadreContabilidad()
                    Case 8
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 6)
                        Call AfectarCuentasMadreContabilidad()
                    Case 6
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 4)
                        Call AfectarCuentasMadreContabilidad()
                    Case 4
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 2)
                        Call AfectarCuentasMadreContabilidad()
                    Case 2
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 1)
                        Call AfectarCuentasMadreContabilidad()
                        ' Clearing the code after the one-character top level is what ends the
                        ' loop.
                        strAuxiliarCodigoCuenta = ""
                    Case Else
                        Exit Do
                End Select
            Loop
        End With
    End Sub

#End Region
End Class
