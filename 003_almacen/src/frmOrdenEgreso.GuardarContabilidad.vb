' Writes the accounting side of a stock issue from dgvContabilidad. Each row with an account code
' gets one CON_DETALLE_MOVIMIENTO line. For an account kept per third party, a sub-account for the
' order's third party is created in contabilidad when the year has none. A separate walk moves
' from an account code up through its parent codes so each parent's amount can be posted. These
' methods share form fields instead of parameters: lngRow is the current grid row,
' strNumeroComprobanteContabilidad and mov_niif come from the voucher header, and
' CodigoDependeNivel turns strCodigo and lngLargoCodigo into strCodigoDepende and lngNivel.
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports FirebirdSql.Data.FirebirdClient
Imports System.Math
Imports CrystalDecisions.Windows.Forms
Imports sysadmon.gAdmonSC

Partial Public Class frmOrdenEgreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must run after the voucher header is saved, since each line's id_enc is
    ''' strNumeroComprobanteContabilidad, which by then holds the header's id. ide_det is the
    ''' table's maximum plus one, read inside the transaction, so each insert sees the previous
    ''' line's id.
    ''' </summary>
    Private Sub GuardarDetallesContabilidad()
        With dgvContabilidad
            ' The counter is the shared lngRow field, so after this loop it equals the row count,
            ' which is not a valid row.
            For lngRow = 0 To .RowCount - 1
                ' A row whose code cell is empty or Nothing is skipped and writes no detail.
                If .Rows(lngRow).Cells("con_codigo").Value <> "" Then
                    'Detalle_Contabilidad
                    SqlS.f_intSQL("INSERT INTO CON_DETALLE_MOVIMIENTO(ide_det, id_enc, cod_tmc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, cod_centro_costo, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, niif, reg_det) " + "VALUES('" + SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Transaccion) + "','" + SqlTexto(strNumeroComprobanteContabilidad) +
                                    "','" + "CDC" + _
                                   "' ,'" + SqlTexto(m_strCodigoTerceroContabilidad) + _
                                   "','" & SqlTexto(.Rows(lngRow).Cells("con_item").Value) & _
                                   "','" & SqlTexto(.Rows(lngRow).Cells("con_codigo").Value) & _
                                   "','" & SqlTexto(.Rows(lngRow).Cells("con_nombre_cuenta").Value) & _
                                   "','" & SqlTexto(.Rows(lngRow).Cells("con_codigo_niif").Value) & _
                                   "','" & SqlTexto(.Rows(lngRow).Cells("con_nombre_cuenta_niif").Value) & _
                                   "','" & Replace(txtObservacion.Text, "'", "''") & _
                                   "','" & SqlTexto(m_strCodigoTercero) & _
                                   "','" & Str(.Rows(lngRow).Cells("con_debito").Value) & _
                                   "','" & Str(.Rows(lngRow).Cells("con_credito").Value) & _
                                   "','" & "0" & _
                                   "','" & SqlTexto(.Rows(lngRow).Cells("con_ejecucion_credito").Value) & _
                                   "','" & SqlTexto(.Rows(lngRow).Cells("con_ejecucion_credito").Value) & _
                                   "','" & SqlTexto(.Rows(lngRow).Cells("con_ejecucion_credito").Value) & _
                                   "','" & "0" & _
                                   "','" & "0" & _
                                   "','" & "" & _
                                   "','" & mov_niif & _
                                   "','" & "N" & _
                                   "')", cn, g_Transaccion)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal. Nothing becomes an
    ''' empty string.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

    ''' <summary>
    ''' For each grid row with an account code, makes sure an account marked aux_ter "S" has a
    ''' sub-account for m_strCodigoTerceroContabilidad in the processing year. The NIIF block looks
    ''' only at tradicional accounts, and the sub-account it inserts is flagged niif and tradicional
    ''' "S". The general block after it applies to every row with a code.
    ''' </summary>
    Private Sub GuardarContabilidad()

        Dim dtsAuxiliar As DataSet

        With dgvContabilidad
            ' Sub-accounts are only created when the issue type affects accounting.
            If m_strTipoEgresoAfectaContabilidad = "S" Then
                ' Uses the shared lngRow field as its counter, as GuardarDetallesContabilidad
                ' does.
                For lngRow = 0 To .RowCount - 1
                    If .Rows(lngRow).Cells("con_codigo").Value <> "" Then
                        'Contabilidad
                        If .Rows(lngRow).Cells("con_codigo").Value <> .Rows(lngRow).Cells("con_codigo_niif").Value Then
                            If g_strNormaniif = "S" Then
                                dtsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & SqlTexto(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " + "tradicional = 'S' and " + _
                                                "anno_con = '" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)
                                ' When there is no tradicional account for the code and year, this
                                ' block creates nothing.
                                If dtsAuxiliar.Tables(0).Rows.Count > 0 Then
                                    ' aux_ter = "S" on the account means it is kept per third
                                    ' party. The sub-account is created only when none exists yet
                                    ' for this third party and year.
                                    If dtsAuxiliar.Tables(0).Rows(0).Item("aux_ter") = "S" Then
                                        ' Same lookup narrowed to this third party; an existing
                                        ' sub-account means no insert.
                                        dtsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & SqlTexto(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " + _
                                        "anno_con ='" & g_intAñoProcesar & "' AND " + _
                                        "tradicional = 'S' and " + _
                                                    "cod_ter ='" & SqlTexto(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                        If dtsAuxiliar.Tables(0).Rows.Count = 0 Then
                                            ' lngLargoCodigo and strCodigo are set before
                                            ' CodigoDependeNivel. The insert then uses
                                            ' strCodigoDepende and lngNivel as they stand after
                                            ' that call.
                                            lngLargoCodigo = Len(.Rows(lngRow).Cells("con_codigo").Value)
                                            strCodigo = .Rows(lngRow).Cells("con_codigo").Value
                                            CodigoDependeNivel()
                                            ' The sub-account keeps the row's account and NIIF
                                            ' codes, takes the third party's name for both names,
                                            ' and starts with a zero opening balance, debit and
                                            ' credit.
                                            SqlS.f_intSQL("INSERT INTO contabilidad(anno_con, cod_cue, cod_cue_niif, cod_depende, nom_cue, nom_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, tip_cuenta, niv_cuenta, niif, tradicional, sal_0,  deb_0, cre_0) " + "VALUES('" & g_intAñoProcesar & "','" & SqlTexto(.Rows(lngRow).Cells("con_codigo").Value) & "','" & SqlTexto(.Rows(lngRow).Cells("con_codigo_niif").Value) & "','" & SqlTexto(strCodigoDepende) & "','" & Replace(txtTercero.Text, "'", "''") & "','" & Replace(txtTercero.Text, "'", "''") & "','" & "S" & "','" & "N" & "','" & "N" & "','" & "C" & "','" & SqlTexto(m_strCodigoTerceroContabilidad) & "','" & "A" & "','" & lngNivel & "','" & "S" & "','" & "S" & "','" & "0" & "','" & "0" & "','" & "0" & "')", cn, g_Transaccion)
                                        End If

                                        ' Re-read after the possible insert; blnEncontradoTercero
                                        ' is set whether the sub-account already existed or was
                                        ' just created.
                                        dtsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue='" & SqlTexto(.Rows(lngRow).Cells("con_codigo").Value) & "' AND anno_con='" & g_intAñoProcesar & "' AND " + _
                     "cod_ter = '" & SqlTexto(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                        blnEncontradoTercero = True
                                    End If
                                End If
                            End If
                        End If
                        ' This lookup does not filter on tradicional. A sub-account created by the
                        ' block above already matches, so no second one is inserted for this row.
                        dtsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & SqlTexto(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " + _
                                                        "anno_con = '" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)
                        ' An account code missing for the year gets no sub-account and raises no
                        ' error.
                        If dtsAuxiliar.Tables(0).Rows.Count > 0 Then
                            If dtsAuxiliar.Tables(0).Rows(0).Item("aux_ter") = "S" Then
                                dtsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue ='" & SqlTexto(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " + _
                                        "anno_con ='" & g_intAñoProcesar & "' AND " + _
                                                            "cod_ter ='" & SqlTexto(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                ' This insert leaves out the niif and tradicional columns that the
                                ' NIIF block fills, so their values are left to the database.
                                If dtsAuxiliar.Tables(0).Rows.Count = 0 Then
                                    lngLargoCodigo = Len(.Rows(lngRow).Cells("con_codigo").Value)
                                    strCodigo = .Rows(lngRow).Cells("con_codigo").Value
                                    CodigoDependeNivel()
                                    ' The new sub-account is named after the third party and gets
                                    ' aux_ter "N", so it does not itself call for further
                                    ' sub-accounts. Its opening balance, debit and credit start at
                                    ' zero.
                                    SqlS.f_intSQL("INSERT INTO contabilidad(anno_con, cod_cue,cod_cue_niif, cod_depende, nom_cue, nom_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, tip_cuenta, niv_cuenta, sal_0,  deb_0, cre_0) " + "VALUES('" & g_intAñoProcesar & "','" & SqlTexto(.Rows(lngRow).Cells("con_codigo").Value) & "','" & SqlTexto(.Rows(lngRow).Cells("con_codigo_niif").Value) & "','" & SqlTexto(strCodigoDepende) & "','" & Replace(txtTercero.Text, "'", "''") & "','" & Replace(txtTercero.Text, "'", "''") & "','" & "S" & "','" & "N" & "','" & "N" & "','" & "C" & "','" & SqlTexto(m_strCodigoTerceroContabilidad) & "','" & "A" & "','" & lngNivel & "','" & "0" & "','" & "0" & "','" & "0" & "')", cn, g_Transaccion)
                                End If

                                dtsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue='" & SqlTexto(.Rows(lngRow).Cells("con_codigo").Value) & "' AND anno_con='" & g_intAñoProcesar & "' AND " + _
                                "cod_ter = '" & SqlTexto(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                                ' Set whenever the account is kept per third party, whether its
                                ' sub-account existed or was just inserted.
                                blnEncontradoTercero = True
                            End If
                        End If
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Starts from the code in row lngRow and passes each parent in turn to
    ''' AfectarCuentasMadreContabilidad, which takes strAuxiliarCodigoCuenta as the account to
    ''' update.
    ''' </summary>
    Private Sub SeleccionarCuentaMadreContable()
        With dgvContabilidad
            ' Reads the row at lngRow, so the caller must set that field first.
            strAuxiliarCodigoCuenta = .Rows(lngRow).Cells("con_codigo").Value
            ' Each pass cuts the code to its parent's length, e.g. 110505010203 goes to
            ' 1105050102, 11050501, 110505, 1105, 11 and 1. Each parent is handled by
            ' AfectarCuentasMadreContabilidad, but the starting code itself is never passed.
            While Len(strAuxiliarCodigoCuenta) >= 1
                ' Only codes of 12, 10, 8, 6, 4 or 2 characters have a parent to cut to.
                Select Case Len(strAuxiliarCodigoCuenta)
                    Case 12
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 10)
                        ' The code is cut before each call because AfectarCuentasMadreContabilidad
                        ' reads the shortened strAuxiliarCodigoCuenta; if that call raises, the
                        ' walk stops and the error reaches the caller.
                        AfectarCuentasMadreContabilidad()
                    Case 10
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 8)
                        AfectarCuentasMadreContabilidad()
                    Case 8
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 6)
                        AfectarCuentasMadreContabilidad()
                    Case 6
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 4)
                        AfectarCuentasMadreContabilidad()
                    Case 4
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 2)
                        AfectarCuentasMadreContabilidad()
                    ' A two-digit code still hands its one-digit class to
                    ' AfectarCuentasMadreContabilidad before the loop is ended.
                    Case 2
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 1)
                        AfectarCuentasMadreContabilidad()
                        strAuxiliarCodigoCuenta = ""
                    ' A one-character class has no parent, so the walk ends with nothing posted.
                    Case 1
                        strAuxiliarCodigoCuenta = ""
                    ' Odd lengths such as 7 or 9, and lengths over 12, end the walk at once; a
                    ' 14-character code, for example, posts no parent.
                    Case Else
                        strAuxiliarCodigoCuenta = ""
                End Select
            End While
        End With
    End Sub
End Class
