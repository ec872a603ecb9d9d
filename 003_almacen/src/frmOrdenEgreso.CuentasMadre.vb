' Posts a movement to a parent account in the contabilidad table, running every query on cn inside
' g_Transaccion. The method loads the account's row into form-level fields and takes the amount
' from grid row lngRow. It then calls SeleccionarMesMadre before using strCampo, strCampo1 and
' dblSaldo. The update is written only when the column summed over the dependent rows equals the
' amount; otherwise an error is raised.
Partial Public Class frmOrdenEgreso
    Inherits System.Windows.Forms.Form

    Private Sub AfectarCuentasMadreContabilidad()

        With Me.dgvContabilidad
            Dim dsTExto As DataSet
            ' Single quotes in the account code are doubled so the literal stays closed. Only the
            ' first row is read, so an account missing for the year makes Rows(0) throw.
            dsTExto = SqlS.f_dsDataSet("SELECT * FROM Contabilidad " & "WHERE cod_cue='" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND " & "anno_con='" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)

            ' These form-level fields keep their values after the method returns.
            strNaturalezaCuenta = dsTExto.Tables(0).Rows(0).Item("Nat_Cue")
            dDeb1 = dsTExto.Tables(0).Rows(0).Item("Deb_1")
            dDeb2 = dsTExto.Tables(0).Rows(0).Item("Deb_2")
            dDeb3 = dsTExto.Tables(0).Rows(0).Item("Deb_3")
            dDeb4 = dsTExto.Tables(0).Rows(0).Item("Deb_4")
            dDeb5 = dsTExto.Tables(0).Rows(0).Item("Deb_5")
            dDeb6 = dsTExto.Tables(0).Rows(0).Item("Deb_6")
            dDeb7 = dsTExto.Tables(0).Rows(0).Item("Deb_7")
            dDeb8 = dsTExto.Tables(0).Rows(0).Item("Deb_8")
            dDeb9 = dsTExto.Tables(0).Rows(0).Item("Deb_9")
            dDeb10 = dsTExto.Tables(0).Rows(0).Item("Deb_10")
            dDeb11 = dsTExto.Tables(0).Rows(0).Item("Deb_11")
            dDeb12 = dsTExto.Tables(0).Rows(0).Item("Deb_12")
            dCre1 = dsTExto.Tables(0).Rows(0).Item("Cre_1")
            dCre2 = dsTExto.Tables(0).Rows(0).Item("Cre_2")
            dCre3 = dsTExto.Tables(0).Rows(0).Item("Cre_3")
            dCre4 = dsTExto.Tables(0).Rows(0).Item("Cre_4")
            dCre5 = dsTExto.Tables(0).Rows(0).Item("Cre_5")
            dCre6 = dsTExto.Tables(0).Rows(0).Item("Cre_6")
            dCre7 = dsTExto.Tables(0).Rows(0).Item("Cre_7")
            dCre8 = dsTExto.Tables(0).Rows(0).Item("Cre_8")
            dCre9 = dsTExto.Tables(0).Rows(0).Item("Cre_9")
            dCre10 = dsTExto.Tables(0).Rows(0).Item("Cre_10")
            dCre11 = dsTExto.Tables(0).Rows(0).Item("Cre_11")
            dCre12 = dsTExto.Tables(0).Rows(0).Item("Cre_12")
            dSal1 = dsTExto.Tables(0).Rows(0).Item("Sal_1")
            dSal2 = dsTExto.Tables(0).Rows(0).Item("Sal_2")
            dSal3 = dsTExto.Tables(0).Rows(0).Item("Sal_3")
            dSal4 = dsTExto.Tables(0).Rows(0).Item("Sal_4")
            dSal5 = dsTExto.Tables(0).Rows(0).Item("Sal_5")
            dSal6 = dsTExto.Tables(0).Rows(0).Item("Sal_6")
            dSal7 = dsTExto.Tables(0).Rows(0).Item("Sal_7")
            dSal8 = dsTExto.Tables(0).Rows(0).Item("Sal_8")
            dSal9 = dsTExto.Tables(0).Rows(0).Item("Sal_9")
            dSal10 = dsTExto.Tables(0).Rows(0).Item("Sal_10")
            dSal11 = dsTExto.Tables(0).Rows(0).Item("Sal_11")
            dSal12 = dsTExto.Tables(0).Rows(0).Item("Sal_12")

            ' Takes the debit when positive, else the credit; for example, debit 0 and credit 150
            ' gives 150.
            If Val(Str(.Rows(lngRow).Cells("con_Debito").Value)) > 0 Then
                dblcan_articuloMadre = Val(Str(.Rows(lngRow).Cells("con_debito").Value))
            Else
                dblcan_articuloMadre = Val(Str(.Rows(lngRow).Cells("con_credito").Value))
            End If
            SeleccionarMesMadre()
            ' Sums the chosen column over rows whose cod_depende is this account and whose cod_ter
            ' is empty. SUM gives NULL when no row matches, hence the IsDBNull check.
            dsVerificarSaldo = SqlS.f_dsDataSet("SELECT SUM(" & strCampo & ") AS TotalAuxiliares FROM contabilidad WHERE cod_depende ='" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND cod_ter ='' AND anno_con ='" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)
            ' With an amount of 150, a sum of 150 writes the update, while a sum of 140 or NULL
            ' raises the error.
            If Not IsDBNull(dsVerificarSaldo.Tables(0).Rows(0).Item("TotalAuxiliares")) AndAlso dblcan_articuloMadre = dsVerificarSaldo.Tables(0).Rows(0).Item("TotalAuxiliares") Then
                ' Only rows with rec_mov = 'N' change; values are written as quoted Str text.
                SqlS.f_intSQL("UPDATE contabilidad SET " & strCampo & "='" & Str(dblcan_articuloMadre) & "', " & strCampo1 & "='" & Str(dblSaldo) & "'" & " WHERE cod_cue= '" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND " & "anno_con= '" & g_intAñoProcesar & "' AND rec_mov = 'N'", cn, g_Transaccion)
            Else
                ' Err.Raise throws, so the closing call below is skipped on this path.
                Err.Raise(-1, "sys_software", "No se puede insertar una fila de Claves Duplicadas en el objeto SyS Movimiento con índice único.")
            End If
            pg.dtCerrar(dsVerificarSaldo.Tables(0))
        End With
    End Sub
End Class
