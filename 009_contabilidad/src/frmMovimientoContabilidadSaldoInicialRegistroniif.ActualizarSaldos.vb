' Posts one row of the opening-balance voucher grid into the account balance tables, and records
' the voucher header. ActualizarSaldosContabilidad reads the row's account code, debit, credit and
' third-party code from dgv. It adds them to deb_0_niif, cre_0_niif and sal_0_niif in both
' contabilidad and contabilidad_niif. Every query runs on the shared connection cn inside g_Tran,
' so the caller must have begun that transaction first. GuardarEncabezado inserts the header,
' stores the voucher number as the consecutive for the voucher type, and sets dIdEncabezado for
' the steps that follow.
Partial Public Class frmMovimientoContabilidadSaldoInicialRegistroniif
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' intIndice is a dgv row index. The account nature decides the sign. An amount on the same
    ''' side as the nature raises sal_0_niif, and an amount on the other side lowers it. Example: a
    ''' "D" account with debit 0 and credit 250.00 adds 250.00 to cre_0_niif and -250.00 to
    ''' sal_0_niif.
    ''' </summary>
    Private Sub ActualizarSaldosContabilidad(ByVal intIndice As Integer)
        Dim lTercero As String

        Dim ds As DataSet
        Dim ds_1 As DataSet

        ' lTercero stays "N" unless some row for this account in the current year has Aux_ter "S".
        ' That choice sends the update down the per-third-party path.
        lTercero = "N"

        ds = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue_niif='" & TextoSql(dgv.Rows(intIndice).Cells("codigo").Value) & "' AND anno_con=" & g_intAñoActual & ";", "t", cn, g_Tran)

        If ds.Tables(0).Rows.Count > 0 Then

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                ' The loop stops at the first match, since one such row is enough to route the
                ' update by third party.
                If ds.Tables(0).Rows(i)("Aux_ter") = "S" Then
                    lTercero = ds.Tables(0).Rows(i)("Aux_ter")
                    Exit For
                End If

            Next

        End If

        If lTercero = "S" Then

            ' Narrows the read to the row for the grid row's third-party code. When no such row
            ' exists, nothing is updated.
            ds_1 = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue_niif='" & TextoSql(dgv.Rows(intIndice).Cells("codigo").Value) & "' AND anno_con=" & g_intAñoActual & " AND cod_ter='" & TextoSql(dgv.Rows(intIndice).Cells("codigo_tercero").Value) & "';", "t", cn, g_Tran)

            If ds_1.Tables(0).Rows.Count <> 0 Then

                ' Only the first returned row's nature decides the sign.
                If ds_1.Tables(0).Rows(0)("nat_cue") = "D" Then

                    ' A nonzero debit is posted as a debit. Otherwise the credit cell is posted,
                    ' even when it is also zero.
                    If dgv.Rows(intIndice).Cells("debito").Value <> 0 Then

                        ' The contabilidad update matches account, third party and year, so only
                        ' that party's row changes. The contabilidad_niif update below matches
                        ' only cod_cue and year. Str always writes a period as the decimal
                        ' separator, whatever the culture.
                        SqlS.f_intSQL(("UPDATE contabilidad SET deb_0_niif = deb_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & " WHERE cod_cue_niif ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "cod_ter = '" & ds_1.Tables(0).Rows(0)("cod_ter") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)
                        SqlS.f_intSQL(("UPDATE contabilidad_niif SET deb_0_niif = deb_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & " WHERE cod_cue ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)

                    Else

                        ' For a debit-nature account a credit is added to cre_0_niif and negated
                        ' for the balance, so 250.00 lowers sal_0_niif by 250.00.
                        SqlS.f_intSQL(("UPDATE contabilidad SET cre_0_niif = cre_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value * -1) & " WHERE cod_cue_niif ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "cod_ter = '" & ds_1.Tables(0).Rows(0)("cod_ter") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)
                        SqlS.f_intSQL(("UPDATE contabilidad_niif SET cre_0_niif = cre_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value * -1) & " WHERE cod_cue ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)

                    End If

                Else

                    ' A credit-nature account mirrors the debit case: a credit raises the balance
                    ' and a debit lowers it.
                    If dgv.Rows(intIndice).Cells("credito").Value <> 0 Then

                        SqlS.f_intSQL(("UPDATE contabilidad SET cre_0_niif = cre_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & " WHERE cod_cue_niif ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "cod_ter = '" & ds_1.Tables(0).Rows(0)("cod_ter") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)
                        SqlS.f_intSQL(("UPDATE contabilidad_niif SET cre_0_niif = cre_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & " WHERE cod_cue ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)

                    Else

                        SqlS.f_intSQL(("UPDATE contabilidad SET deb_0_niif = deb_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value * -1) & " WHERE cod_cue_niif ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "cod_ter = '" & ds_1.Tables(0).Rows(0)("cod_ter") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)
                        SqlS.f_intSQL(("UPDATE contabilidad_niif SET deb_0_niif = deb_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value * -1) & " WHERE cod_cue ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)

                    End If

                End If


            End If


        Else

            ' Without third-party tracking, the account is read by code alone, and its first row
            ' supplies the nature and the code used in the updates.
            ds_1 = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue_niif ='" & TextoSql(dgv.Rows(intIndice).Cells("codigo").Value) & "'", "t", cn, g_Tran)

            If ds_1.Tables(0).Rows(0)("nat_cue") = "D" Then

                If dgv.Rows(intIndice).Cells("debito").Value <> 0 Then

                    ' These sums match the third-party branch, but the WHERE clause has no
                    ' cod_ter, so every contabilidad row for the account in the year receives the
                    ' amount.
                    SqlS.f_intSQL(("UPDATE contabilidad SET deb_0_niif = deb_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & " WHERE cod_cue_niif ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)
                    SqlS.f_intSQL(("UPDATE contabilidad_niif SET deb_0_niif = deb_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & " WHERE cod_cue ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)

                Else

                    SqlS.f_intSQL(("UPDATE contabilidad SET cre_0_niif = cre_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value * -1) & " WHERE cod_cue_niif ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)
                    SqlS.f_intSQL(("UPDATE contabilidad_niif SET cre_0_niif = cre_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value * -1) & " WHERE cod_cue ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)

                End If

            Else

                If dgv.Rows(intIndice).Cells("credito").Value <> 0 Then

                    SqlS.f_intSQL(("UPDATE contabilidad SET cre_0_niif = cre_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & " WHERE cod_cue_niif ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)
                    SqlS.f_intSQL(("UPDATE contabilidad_niif SET cre_0_niif = cre_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("credito").Value) & " WHERE cod_cue ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)

                Else

                    SqlS.f_intSQL(("UPDATE contabilidad SET deb_0_niif = deb_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value * -1) & " WHERE cod_cue_niif ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)
                    SqlS.f_intSQL(("UPDATE contabilidad_niif SET deb_0_niif = deb_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value) & ", sal_0_niif = sal_0_niif + " & Str(dgv.Rows(intIndice).Cells("debito").Value * -1) & " WHERE cod_cue ='" & ds_1.Tables(0).Rows(0)("cod_cue_niif") & "' AND " & "anno_con ='" & g_intAñoActual & "'"), cn, g_Tran)

                End If

            End If

        End If

    End Sub


    Private Sub GuardarEncabezado()
        Dim Sql As Object

        'ID_ENC , NUM_ENC , FEC_ENC , OBS_ENC
        Sql = "INSERT INTO con_encabezado_movimiento_sal_ini" & _
                "(ID_ENC, NUM_ENC, " & _
                " COD_TMC, FEC_ENC, DES_ENC,COD_RET," & _
                " OBS_ENC) " & _
                "VALUES(" & _
                "'" & SqlS.f_strMaximoMas1("con_encabezado_movimiento_sal_ini", "id_enc", cn, g_Tran) & "','" & Replace(txtNro.Text, "'", "''") & "','" & Me.Tag & "','" & pg.f_strFormatoFecha(txtFecha.Text, "yyyyMMdd") & "','" & Replace(txtDes.Text, "'", "''") & "','" & g_strCodRetencion & "','" & Replace(txtObs.Text, "'", "''") & "');"

        ' Inserts the header row. Its id comes from SqlS.f_strMaximoMas1 on id_enc, the voucher
        ' type comes from Me.Tag, and the date is written as yyyyMMdd. The three text boxes have
        ' their quotes doubled.
        SqlS.f_intSQL(Sql, cn, g_Tran)

        'Update consecutivo
        SqlS.f_intSQL("UPDATE CON_TIPO_MOVIMIENTO SET con_tmc='" & Replace(txtNro.Text, "'", "''") & "' WHERE cod_tmc='" & Me.Tag & "' and anno= " & g_intAñoTrabajo & " ;", cn, g_Tran)

        ' Marks the header as saved for this session.
        g_blnGuardarEncabezado = True

        Dim ds As DataSet

        ' Reads the header back by voucher type and number, so dIdEncabezado holds the id the
        ' table actually stored.
        ds = SqlS.f_dsDataSet("SELECT * FROM con_encabezado_movimiento_sal_ini WHERE Cod_Tmc ='" & Me.Tag & "' AND Num_Enc ='" & Replace(txtNro.Text, "'", "''") & "'", "t", cn, g_Tran)

        ' If no header matches, dIdEncabezado keeps whatever value it had before.
        If ds.Tables(0).Rows.Count > 0 Then
            dIdEncabezado = ds.Tables(0).Rows(0)("Id_Enc")
        End If


    End Sub

    Private Function TextoSql(ByVal valor As Object) As String
        ' Convert.ToString turns Nothing into an empty string. Each single quote is doubled so the
        ' value stays inside a SQL literal, for example a'b becomes a''b.
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function



End Class
