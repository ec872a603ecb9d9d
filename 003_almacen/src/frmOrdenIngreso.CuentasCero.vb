' Posts the grid lines of an entry form into the yearly Contabilidad table, but only when
' g_strAfectarContabilidad and the first row of g_dtAfectaContabilidad both say "S". The row's
' nom_tipo_ingreso picks one of two nearly identical passes. "Por Orden de Compra" reads the cue_*
' grid columns and calls the *CuentaCero helpers; any other value reads the con_* columns and
' calls the plain helpers. For each line with an account code, the pass loads that account's row
' for g_intAñoProcesar, creates a per-cod_ter row when the account is flagged Aux_Ter, and copies
' the monthly Deb/Cre/Sal columns into form fields. It then calls a month helper, writes strCampo
' and strCampo1 back with an UPDATE, and, after a cod_ter posting, repeats the write for the
' aux_ter = 'S' row. The method shares state with the rest of the form through fields it never
' declares: lngRow, blnEncontradoTercero, dCantSub, strCampo, strCampo1, dblSaldo and the
' dDeb/dCre/dSal sets.
Imports System.Data.SqlClient
Partial Public Class frmOrdenIngreso
    Inherits Form

    ''' <summary>
    ''' Every SELECT, INSERT and UPDATE goes through cn with g_Transaccion, so a row inserted here
    ''' is visible to the SELECT right after it. Commit or rollback is left to whoever owns that
    ''' transaction.
    ''' </summary>
    Private Sub GuardarContabilidadCuentasCero(Grilla As DataGridView)
        ' Reused for every query of a grid row. Each assignment replaces the previous DataSet, and
        ' only the last one per row is handed to pg.dtCerrar.
        Dim dtContabilidad As DataSet

        With Grilla
            ' And does not short-circuit, so g_dtAfectaContabilidad.Rows(0) is read even when
            ' g_strAfectarContabilidad is not "S"; that table needs at least one row whenever this
            ' method runs. The ElseIf repeats the first two tests and differs only in the
            ' nom_tipo_ingreso test, so one branch runs when both flags are "S" and neither runs
            ' otherwise.
            If g_strAfectarContabilidad = "S" And g_dtAfectaContabilidad.Rows(0)("afecta_contabilidad") = "S" And g_dtAfectaContabilidad.Rows(0)("nom_tipo_ingreso") = "Por Orden de Compra" Then
                ' A grid with RowCount 0 makes this loop run zero times, and nothing is written.
                For lngRow = 0 To .RowCount - 1

                    ' Lines whose cue_codigo is blank are skipped; in VB string comparison a
                    ' Nothing cell value also compares equal to "", so it is skipped too.
                    If .Rows(lngRow).Cells("cue_codigo").Value <> "" Then
                        ' Loads every row of the account for the year, but the Aux_Ter test reads
                        ' only Rows(0), so at least one row must already exist for this cod_cue
                        ' and anno_con or the access throws.
                        dtContabilidad = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue ='" & TextoSql(.Rows(lngRow).Cells("cue_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)
                        ' With Aux_Ter = "S" the posting targets a row keyed by cod_ter =
                        ' m_strCodigoTerceroContabilidad. Otherwise Rows(0) from the query above
                        ' is the row that gets read and updated.
                        If dtContabilidad.Tables(0).Rows(0)("Aux_Ter") = "S" Then

                            dtContabilidad = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue ='" & TextoSql(.Rows(lngRow).Cells("cue_codigo").Value) & "' AND " & "anno_con ='" & g_intAñoProcesar & "' AND " & "cod_ter ='" & TextoSql(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                            ' A missing cod_ter row is created with sal_0, deb_0 and cre_0 at 0,
                            ' rec_mov "S", aux_ter "N", pid_ter "N", nat_cue "C" and an empty
                            ' cod_pre. Its nom_cue comes from txtTercero.Text with single quotes
                            ' doubled so the text stays inside its literal. Deb_1 to Sal_12 are
                            ' not listed, so they take the table defaults, and the lines below
                            ' need them to be non-null.
                            If dtContabilidad.Tables(0).Rows.Count = 0 Then SqlS.f_intSQL("INSERT INTO Contabilidad(anno_con, cod_cue, nom_cue, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, cod_pre, sal_0, deb_0, cre_0) VALUES('" & g_intAñoProcesar & "','" & TextoSql(.Rows(lngRow).Cells("cue_codigo").Value) & "','" & Replace(txtTercero.Text, "'", "''") & "','" & "S" & "','" & "N" & "','" & "N" & "','" & "C" & "','" & TextoSql(m_strCodigoTerceroContabilidad) & "','" & "" & "'," & "0" & "," & "0" & "," & "0" & ")", cn, g_Transaccion)
                            ' Re-read after the possible INSERT, which does not refresh
                            ' dtContabilidad; without it, Rows(0) below would throw on a row
                            ' created just now.
                            dtContabilidad = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue='" & TextoSql(.Rows(lngRow).Cells("cue_codigo").Value) & "' AND anno_con='" & g_intAñoProcesar & "' AND " & "cod_ter = '" & TextoSql(m_strCodigoTerceroContabilidad) & "'", "contabilidad", cn, g_Transaccion)
                            ' Signals that a second posting to the aux_ter = 'S' row is due once
                            ' the cod_ter row has been written.
                            blnEncontradoTercero = True
                        End If

                        ' Copies nat_cue and the twelve monthly Deb_, Cre_ and Sal_ columns of the
                        ' chosen row into form fields. This method does not read them again, so
                        ' they are loaded for the month helper and the UPDATE that follow.
                        strNaturalezaCuenta = dtContabilidad.Tables(0).Rows(0)("nat_cue")
                        dDeb1 = dtContabilidad.Tables(0).Rows(0)("Deb_1")
                        dDeb2 = dtContabilidad.Tables(0).Rows(0)("Deb_2")
                        dDeb3 = dtContabilidad.Tables(0).Rows(0)("Deb_3")
                        dDeb4 = dtContabilidad.Tables(0).Rows(0)("Deb_4")

                        dDeb5 = dtContabilidad.Tables(0).Rows(0)("Deb_5")
                        dDeb6 = dtContabilidad.Tables(0).Rows(0)("Deb_6")
                        dDeb7 = dtContabilidad.Tables(0).Rows(0)("Deb_7")
                        dDeb8 = dtContabilidad.Tables(0).Rows(0)("Deb_8")
                        dDeb9 = dtContabilidad.Tables(0).Rows(0)("Deb_9")
                        dDeb10 = dtContabilidad.Tables(0).Rows(0)("Deb_10")
                        dDeb11 = dtContabilidad.Tables(0).Rows(0)("Deb_11")
                        dDeb12 = dtContabilidad.Tables(0).Rows(0)("Deb_12")

                        dCre1 = dtContabilidad.Tables(0).Rows(0)("Cre_1")
                        dCre2 = dtContabilidad.Tables(0).Rows(0)("Cre_2")
                        dCre3 = dtContabilidad.Tables(0).Rows(0)("Cre_3")
                        dCre4 = dtContabilidad.Tables(0).Rows(0)("Cre_4")
                        dCre5 = dtContabilidad.Tables(0).Rows(0)("Cre_5")
                        dCre6 = dtContabilidad.Tables(0).Rows(0)("Cre_6")
                        dCre7 = dtContabilidad.Tables(0).Rows(0)("Cre_7")
                        dCre8 = dtContabilidad.Tables(0).Rows(0)("Cre_8")
                        dCre9 = dtContabilidad.Tables(0).Rows(0)("Cre_9")
                        dCre10 = dtContabilidad.Tables(0).Rows(0)("Cre_10")
                        dCre11 = dtContabilidad.Tables(0).Rows(0)("Cre_11")
                        dCre12 = dtContabilidad.Tables(0).Rows(0)("Cre_12")

                        dSal1 = dtContabilidad.Tables(0).Rows(0)("Sal_1")
                        dSal2 = dtContabilidad.Tables(0).Rows(0)("Sal_2")
                        dSal3 = dtContabilidad.Tables(0).Rows(0)("Sal_3")
                        dSal4 = dtContabilidad.Tables(0).Rows(0)("Sal_4")
                        dSal5 = dtContabilidad.Tables(0).Rows(0)("Sal_5")
                        dSal6 = dtContabilidad.Tables(0).Rows(0)("Sal_6")
                        dSal7 = dtContabilidad.Tables(0).Rows(0)("Sal_7")
                        dSal8 = dtContabilidad.Tables(0).Rows(0)("Sal_8")
                        dSal9 = dtContabilidad.Tables(0).Rows(0)("Sal_9")
                        dSal10 = dtContabilidad.Tables(0).Rows(0)("Sal_10")
                        dSal11 = dtContabilidad.Tables(0).Rows(0)("Sal_11")
                        dSal12 = dtContabilidad.Tables(0).Rows(0)("Sal_12")

                        ' Posts the debit when it is above zero, else the credit. Debit 150 and
                        ' credit 0 give dCantSub = 150; debit 0 and credit 80 give 80; both 0 give
                        ' 0 from the credit cell. A negative debit is not above zero, so the
                        ' credit is taken instead.
                        If Val(Str(.Rows(lngRow).Cells("cue_Debito").Value)) > 0 Then
                            dCantSub = Val(Str(.Rows(lngRow).Cells("cue_Debito").Value))
                        Else
                            dCantSub = Val(Str(.Rows(lngRow).Cells("cue_Credito").Value))
                        End If

                        ' The UPDATE below builds its SET clause from strCampo and strCampo1 and
                        ' writes dblSaldo, none of which this method assigns. They are used as
                        ' they stand after this call returns, so the call has to come first.
                        SeleccionarMesContabilidadCuentaCero(Grilla)

                        ' Str always uses a period as decimal separator and puts a leading space
                        ' before non-negative numbers, so 150 is sent as the quoted text ' 150'.
                        ' The WHERE uses cod_ter of the loaded row: in the Aux_Ter case that is
                        ' the per-cod_ter row. Otherwise it is the cod_ter of Rows(0), and every
                        ' row of that account and year sharing that cod_ter is updated.
                        SqlS.f_intSQL("UPDATE Contabilidad SET " & strCampo & " ='" & Str(dCantSub) & "', " & strCampo1 & " ='" & Str(dblSaldo) & "' WHERE cod_cue = '" & TextoSql(.Rows(lngRow).Cells("cue_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "' AND " & "cod_ter = '" & TextoSql(dtContabilidad.Tables(0).Rows(0)("cod_ter")) & "'", cn, g_Transaccion)

                        If blnEncontradoTercero = True Then
                            ' Second pass on the aux_ter = 'S' row of the same account and year.
                            ' Rows inserted above carry aux_ter "N", so this query does not return
                            ' them; Rows(0) is read, so at least one flagged row must exist.
                            dtContabilidad = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue = '" & TextoSql(.Rows(lngRow).Cells("cue_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "' AND " & "aux_ter = 'S'", "contabilidad", cn, g_Transaccion)
                            dDeb1 = dtContabilidad.Tables(0).Rows(0)("Deb_1")
                            dDeb2 = dtContabilidad.Tables(0).Rows(0)("Deb_2")
                            dDeb3 = dtContabilidad.Tables(0).Rows(0)("Deb_3")
                            dDeb4 = dtContabilidad.Tables(0).Rows(0)("Deb_4")
                            dDeb5 = dtContabilidad.Tables(0).Rows(0)("Deb_5")
                            dDeb6 = dtContabilidad.Tables(0).Rows(0)("Deb_6")
                            dDeb7 = dtContabilidad.Tables(0).Rows(0)("Deb_7")
                            dDeb8 = dtContabilidad.Tables(0).Rows(0)("Deb_8")
                            dDeb9 = dtContabilidad.Tables(0).Rows(0)("Deb_9")
                            dDeb10 = dtContabilidad.Tables(0).Rows(0)("Deb_10")
                            dDeb11 = dtContabilidad.Tables(0).Rows(0)("Deb_11")
                            dDeb12 = dtContabilidad.Tables(0).Rows(0)("Deb_12")

                            dCre1 = dtContabilidad.Tables(0).Rows(0)("Cre_1")
                            dCre2 = dtContabilidad.Tables(0).Rows(0)("Cre_2")
                            dCre3 = dtContabilidad.Tables(0).Rows(0)("Cre_3")
                            dCre4 = dtContabilidad.Tables(0).Rows(0)("Cre_4")
                            dCre5 = dtContabilidad.Tables(0).Rows(0)("Cre_5")
                            dCre6 = dtContabilidad.Tables(0).Rows(0)("Cre_6")
                            dCre7 = dtContabilidad.Tables(0).Rows(0)("Cre_7")
                            dCre8 = dtContabilidad.Tables(0).Rows(0)("Cre_8")
                            dCre9 = dtContabilidad.Tables(0).Rows(0)("Cre_9")
                            dCre10 = dtContabilidad.Tables(0).Rows(0)("Cre_10")
                            dCre11 = dtContabilidad.Tables(0).Rows(0)("Cre_11")
                            dCre12 = dtContabilidad.Tables(0).Rows(0)("Cre_12")

                            dSal1 = dtContabilidad.Tables(0).Rows(0)("Sal_1")
                            dSal2 = dtContabilidad.Tables(0).Rows(0)("Sal_2")
                            dSal3 = dtContabilidad.Tables(0).Rows(0)("Sal_3")
                            dSal4 = dtContabilidad.Tables(0).Rows(0)("Sal_4")
                            dSal5 = dtContabilidad.Tables(0).Rows(0)("Sal_5")
                            dSal6 = dtContabilidad.Tables(0).Rows(0)("Sal_6")
                            dSal7 = dtContabilidad.Tables(0).Rows(0)("Sal_7")
                            dSal8 = dtContabilidad.Tables(0).Rows(0)("Sal_8")
                            dSal9 = dtContabilidad.Tables(0).Rows(0)("Sal_9")
                            dSal10 = dtContabilidad.Tables(0).Rows(0)("Sal_10")
                            dSal11 = dtContabilidad.Tables(0).Rows(0)("Sal_11")
                            dSal12 = dtContabilidad.Tables(0).Rows(0)("Sal_12")

                            ' dCantSub is worked out again and the month helper rerun only after
                            ' the fields hold the aux_ter = 'S' row's values, keeping the helper's
                            ' inputs in step with the row being written.
                            If Val(Str(.Rows(lngRow).Cells("cue_Debito").Value)) > 0 Then
                                dCantSub = Val(Str(.Rows(lngRow).Cells("cue_Debito").Value))
                            Else
                                dCantSub = Val(Str(.Rows(lngRow).Cells("cue_Credito").Value))
                            End If
                            SeleccionarMesContabilidadCuentaCero(Grilla)

                            ' Hits every row with aux_ter = 'S' for the account and year, not just
                            ' Rows(0), with the same column names and Str formatting as the first
                            ' UPDATE.
                            SqlS.f_intSQL("UPDATE Contabilidad SET " & strCampo & " = '" & Str(dCantSub) & "'," & strCampo1 & " = '" & Str(dblSaldo) & "' WHERE cod_cue = '" & TextoSql(.Rows(lngRow).Cells("cue_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "' AND " & "aux_ter='S'", cn, g_Transaccion)
                            ' Cleared so the next grid line does the second pass only if its own
                            ' account is flagged Aux_Ter.
                            blnEncontradoTercero = False
                        End If
                        ' Only the table from this row's last query is passed here; the DataSets
                        ' replaced earlier in the row are not.
                        pg.dtCerrar(dtContabilidad.Tables(0))
                        ' Runs once per grid line that has a code, after both UPDATEs for that
                        ' line are done.
                        SeleccionarCuentaMadreContableCuentaCero(Grilla)
                    End If
                Next
            ElseIf g_strAfectarContabilidad = "S" And g_dtAfectaContabilidad.Rows(0)("afecta_contabilidad") = "S" And g_dtAfectaContabilidad.Rows(0)("nom_tipo_ingreso") <> "Por Orden de Compra" Then
                ' Same flow as the purchase-order pass, with different inputs. Code, debit and
                ' credit come from con_codigo, con_Debito and con_Credito; the row key and
                ' inserted name come from g_strCodigoEntidad and g_strNombreEntidad; the helpers
                ' are SeleccionarMesContabilidad and SeleccionarCuentaMadreContable.
                For lngRow = 0 To .RowCount - 1
                    If .Rows(lngRow).Cells("con_codigo").Value <> "" Then
                        ' As in the first pass, Rows(0) must exist for this con_codigo and year
                        ' before the Aux_Ter test can be read.
                        dtContabilidad = SqlS.f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue ='" & TextoSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)
                        If dtContabilidad.Tables(0).Rows(0)("Aux_Ter") = "S" Then
                            dtContabilidad = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue = '" & TextoSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "' AND " & "cod_ter = '" & TextoSql(g_strCodigoEntidad) & "'", "contabilidad", cn, g_Transaccion)
                            ' A missing g_strCodigoEntidad row gets the same fixed values as in
                            ' the first pass, with nom_cue from g_strNombreEntidad and its single
                            ' quotes doubled.
                            If dtContabilidad.Tables(0).Rows.Count = 0 Then SqlS.f_intSQL("INSERT INTO Contabilidad(anno_con, cod_cue, nom_cue, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, cod_pre, sal_0, deb_0, cre_0) VALUES('" & g_intAñoProcesar & "','" & TextoSql(.Rows(lngRow).Cells("con_codigo").Value) & "','" & Replace(g_strNombreEntidad, "'", "''") & "','" & "S" & "','" & "N" & "','" & "N" & "','" & "C" & "','" & TextoSql(g_strCodigoEntidad) & "','" & "" & "'," & "0" & "," & "0" & "," & "0" & ")", cn, g_Transaccion)
                            ' Re-read so Rows(0) below sees the row just inserted inside the same
                            ' transaction.
                            dtContabilidad = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue='" & TextoSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "' AND " & "cod_ter = '" & TextoSql(g_strCodigoEntidad) & "'", "contabilidad", cn, g_Transaccion)
                            blnEncontradoTercero = True
                        End If

                        strNaturalezaCuenta = dtContabilidad.Tables(0).Rows(0)("nat_cue")
                        dDeb1 = dtContabilidad.Tables(0).Rows(0)("Deb_1")
                        dDeb2 = dtContabilidad.Tables(0).Rows(0)("Deb_2")
                        dDeb3 = dtContabilidad.Tables(0).Rows(0)("Deb_3")
                        dDeb4 = dtContabilidad.Tables(0).Rows(0)("Deb_4")

                        dDeb5 = dtContabilidad.Tables(0).Rows(0)("Deb_5")
                        dDeb6 = dtContabilidad.Tables(0).Rows(0)("Deb_6")
                        dDeb7 = dtContabilidad.Tables(0).Rows(0)("Deb_7")
                        dDeb8 = dtContabilidad.Tables(0).Rows(0)("Deb_8")
                        dDeb9 = dtContabilidad.Tables(0).Rows(0)("Deb_9")
                        dDeb10 = dtContabilidad.Tables(0).Rows(0)("Deb_10")
                        dDeb11 = dtContabilidad.Tables(0).Rows(0)("Deb_11")
                        dDeb12 = dtContabilidad.Tables(0).Rows(0)("Deb_12")

                        dCre1 = dtContabilidad.Tables(0).Rows(0)("Cre_1")
                        dCre2 = dtContabilidad.Tables(0).Rows(0)("Cre_2")
                        dCre3 = dtContabilidad.Tables(0).Rows(0)("Cre_3")
                        dCre4 = dtContabilidad.Tables(0).Rows(0)("Cre_4")
                        dCre5 = dtContabilidad.Tables(0).Rows(0)("Cre_5")
                        dCre6 = dtContabilidad.Tables(0).Rows(0)("Cre_6")
                        dCre7 = dtContabilidad.Tables(0).Rows(0)("Cre_7")
                        dCre8 = dtContabilidad.Tables(0).Rows(0)("Cre_8")
                        dCre9 = dtContabilidad.Tables(0).Rows(0)("Cre_9")
                        dCre10 = dtContabilidad.Tables(0).Rows(0)("Cre_10")
                        dCre11 = dtContabilidad.Tables(0).Rows(0)("Cre_11")
                        dCre12 = dtContabilidad.Tables(0).Rows(0)("Cre_12")

                        dSal1 = dtContabilidad.Tables(0).Rows(0)("Sal_1")
                        dSal2 = dtContabilidad.Tables(0).Rows(0)("Sal_2")
                        dSal3 = dtContabilidad.Tables(0).Rows(0)("Sal_3")
                        dSal4 = dtContabilidad.Tables(0).Rows(0)("Sal_4")
                        dSal5 = dtContabilidad.Tables(0).Rows(0)("Sal_5")
                        dSal6 = dtContabilidad.Tables(0).Rows(0)("Sal_6")
                        dSal7 = dtContabilidad.Tables(0).Rows(0)("Sal_7")
                        dSal8 = dtContabilidad.Tables(0).Rows(0)("Sal_8")
                        dSal9 = dtContabilidad.Tables(0).Rows(0)("Sal_9")
                        dSal10 = dtContabilidad.Tables(0).Rows(0)("Sal_10")
                        dSal11 = dtContabilidad.Tables(0).Rows(0)("Sal_11")
                        dSal12 = dtContabilidad.Tables(0).Rows(0)("Sal_12")

                        ' Example: con_Debito 0 and con_Credito 45.5 give dCantSub = 45.5, which
                        ' the UPDATE sends as ' 45.5'.
                        If Val(Str(.Rows(lngRow).Cells("con_Debito").Value)) > 0 Then
                            dCantSub = Val(Str(.Rows(lngRow).Cells("con_Debito").Value))
                        Else
                            dCantSub = Val(Str(.Rows(lngRow).Cells("con_Credito").Value))
                        End If

                        ' Must precede the UPDATE, which uses strCampo, strCampo1 and dblSaldo as
                        ' they stand after this call.
                        SeleccionarMesContabilidad(Grilla)
                        ' Keyed by cod_ter of the loaded row, so the non-Aux_Ter case updates
                        ' every row of the account and year that shares Rows(0)'s cod_ter.
                        SqlS.f_intSQL("UPDATE Contabilidad SET " & strCampo & " ='" & Str(dCantSub) & "', " & strCampo1 & " ='" & Str(dblSaldo) & "' WHERE cod_cue = '" & TextoSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "' AND " & "cod_ter = '" & TextoSql(dtContabilidad.Tables(0).Rows(0)("cod_ter")) & "'", cn, g_Transaccion)

                        If blnEncontradoTercero = True Then
                            ' Reloads the aux_ter = 'S' row; the per-entity row inserted above has
                            ' aux_ter "N" and is not returned.
                            dtContabilidad = SqlS.f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue = '" & TextoSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "' AND " & "aux_ter='S'", "contabilidad", cn, g_Transaccion)
                            dDeb1 = dtContabilidad.Tables(0).Rows(0)("Deb_1")
                            dDeb2 = dtContabilidad.Tables(0).Rows(0)("Deb_2")
                            dDeb3 = dtContabilidad.Tables(0).Rows(0)("Deb_3")
                            dDeb4 = dtContabilidad.Tables(0).Rows(0)("Deb_4")
                            dDeb5 = dtContabilidad.Tables(0).Rows(0)("Deb_5")
                            dDeb6 = dtContabilidad.Tables(0).Rows(0)("Deb_6")
                            dDeb7 = dtContabilidad.Tables(0).Rows(0)("Deb_7")
                            dDeb8 = dtContabilidad.Tables(0).Rows(0)("Deb_8")
                            dDeb9 = dtContabilidad.Tables(0).Rows(0)("Deb_9")
                            dDeb10 = dtContabilidad.Tables(0).Rows(0)("Deb_10")
                            dDeb11 = dtContabilidad.Tables(0).Rows(0)("Deb_11")
                            dDeb12 = dtContabilidad.Tables(0).Rows(0)("Deb_12")

                            dCre1 = dtContabilidad.Tables(0).Rows(0)("Cre_1")
                            dCre2 = dtContabilidad.Tables(0).Rows(0)("Cre_2")
                            dCre3 = dtContabilidad.Tables(0).Rows(0)("Cre_3")
                            dCre4 = dtContabilidad.Tables(0).Rows(0)("Cre_4")
                            dCre5 = dtContabilidad.Tables(0).Rows(0)("Cre_5")
                            dCre6 = dtContabilidad.Tables(0).Rows(0)("Cre_6")
                            dCre7 = dtContabilidad.Tables(0).Rows(0)("Cre_7")
                            dCre8 = dtContabilidad.Tables(0).Rows(0)("Cre_8")
                            dCre9 = dtContabilidad.Tables(0).Rows(0)("Cre_9")
                            dCre10 = dtContabilidad.Tables(0).Rows(0)("Cre_10")
                            dCre11 = dtContabilidad.Tables(0).Rows(0)("Cre_11")
                            dCre12 = dtContabilidad.Tables(0).Rows(0)("Cre_12")

                            dSal1 = dtContabilidad.Tables(0).Rows(0)("Sal_1")
                            dSal2 = dtContabilidad.Tables(0).Rows(0)("Sal_2")
                            dSal3 = dtContabilidad.Tables(0).Rows(0)("Sal_3")
                            dSal4 = dtContabilidad.Tables(0).Rows(0)("Sal_4")
                            dSal5 = dtContabilidad.Tables(0).Rows(0)("Sal_5")
                            dSal6 = dtContabilidad.Tables(0).Rows(0)("Sal_6")
                            dSal7 = dtContabilidad.Tables(0).Rows(0)("Sal_7")
                            dSal8 = dtContabilidad.Tables(0).Rows(0)("Sal_8")
                            dSal9 = dtContabilidad.Tables(0).Rows(0)("Sal_9")
                            dSal10 = dtContabilidad.Tables(0).Rows(0)("Sal_10")
                            dSal11 = dtContabilidad.Tables(0).Rows(0)("Sal_11")
                            dSal12 = dtContabilidad.Tables(0).Rows(0)("Sal_12")

                            If Val(Str(.Rows(lngRow).Cells("con_Debito").Value)) > 0 Then
                                dCantSub = Val(Str(.Rows(lngRow).Cells("con_Debito").Value))
                            Else
                                dCantSub = Val(Str(.Rows(lngRow).Cells("con_Credito").Value))
                            End If
                            ' Rerun only after the fields hold the aux_ter = 'S' row's values, so
                            ' the write below matches that row.
                            SeleccionarMesContabilidad(Grilla)
                            ' Updates all aux_ter = 'S' rows of the account and year, then the
                            ' flag is cleared for the next line.
                            SqlS.f_intSQL("UPDATE contabilidad SET " & strCampo & "='" & Str(dCantSub) & "'," & strCampo1 & "='" & Str(dblSaldo) & "' WHERE cod_cue ='" & TextoSql(.Rows(lngRow).Cells("con_codigo").Value) & "' AND " & "anno_con = '" & g_intAñoProcesar & "' AND " & "aux_ter = 'S'", cn, g_Transaccion)
                            blnEncontradoTercero = False
                        End If
                        ' Only the last queried table of this line is closed here.
                        pg.dtCerrar(dtContabilidad.Tables(0))
                        ' Called once per posted line, after both writes for that line.
                        SeleccionarCuentaMadreContable(Grilla)
                    End If
                Next
            End If
        End With
    End Sub

End Class
