' Walks up the parent accounts of the account in grid row lngRow and updates each parent's month
' amount in the contabilidad table for the processing year. The Seleccionar methods cut the
' account code by two characters per level and store each cut code in strAuxiliarCodigoCuenta, a
' form-level field. They then call the matching Afectar method, which reads that field. Afectar
' loads the parent row into form-level fields and takes the row's debit, or its credit, as the
' amount. It calls SeleccionarMesMadre and then compares the amount with the sum of the children's
' strCampo column. It writes only on a match and raises an error otherwise. All queries run on cn
' inside g_Transaccion.
Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Climbs the code levels 12, 10, 8, 6, 4, 2 and 1, always cutting the code before calling
    ''' AfectarCuentasMadreContabilidad, so the starting account itself is never updated, only its
    ''' ancestors.
    ''' </summary>
    Private Sub SeleccionarCuentaMadreContable(ByVal Grilla As DataGridView)

        With Grilla

            ' Sets the shared field that the whole walk and AfectarCuentasMadreContabilidad work
            ' on, so lngRow must already point at the grid row being posted.
            strAuxiliarCodigoCuenta = .Rows(lngRow).Cells("con_codigo").Value

            ' Trace for a 12-character code "110505010101": it becomes "1105050101", then
            ' "11050501", "110505", "1105", "11" and "1", and each cut value is updated once.
            Do While Not (Len(strAuxiliarCodigoCuenta) < 1)
                ' Only even lengths up to 12 and length 1 are handled. The length picks the next
                ' shorter level.
                Select Case Len(strAuxiliarCodigoCuenta)
                    Case 12
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 10)
                        AfectarCuentasMadreContabilidad(Grilla)
                    Case 10
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 8)
                        AfectarCuentasMadreContabilidad(Grilla)
                    Case 8
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 6)
                        AfectarCuentasMadreContabilidad(Grilla)
                    Case 6
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 4)
                        AfectarCuentasMadreContabilidad(Grilla)
                    Case 4
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 2)
                        AfectarCuentasMadreContabilidad(Grilla)
                    ' Level 2 cuts to the one-character root and updates it. The field is then set
                    ' to empty so that the While test ends the loop.
                    Case 2
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 1)
                        AfectarCuentasMadreContabilidad(Grilla)
                        strAuxiliarCodigoCuenta = ""
                    ' A starting code of one character has no parent, so the loop ends without any
                    ' update.
                    Case 1
                        Exit Do
                End Select
            Loop

        End With

    End Sub

    ''' <summary>
    ''' Updates one ancestor, the one held in strAuxiliarCodigoCuenta, for the row lngRow. If the
    ''' children's total disagrees with the amount, an error is raised and the caller's loop stops
    ''' there, so higher levels stay unchanged.
    ''' </summary>
    Private Sub AfectarCuentasMadreContabilidad(ByVal Grilla As DataGridView)

        With Grilla

            ' Single quotes in the code are doubled before the code is put into the SQL literal.
            ' The year is matched as text against anno_con.
            Dim dsContabilidad As DataSet = f_dsDataSet("SELECT * FROM Contabilidad " &
                                                        "WHERE cod_cue='" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND anno_con='" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)

            ' Rows(0) throws if the ancestor has no contabilidad row for the year. The nature and
            ' the twelve debit, credit and balance months are copied into form-level fields, where
            ' other methods of the class can read them.
            strNaturalezaCuenta = dsContabilidad.Tables(0).Rows(0).Item("Nat_Cue")
            dDeb1 = dsContabilidad.Tables(0).Rows(0).Item("Deb_1")
            dDeb2 = dsContabilidad.Tables(0).Rows(0).Item("Deb_2")
            dDeb3 = dsContabilidad.Tables(0).Rows(0).Item("Deb_3")
            dDeb4 = dsContabilidad.Tables(0).Rows(0).Item("Deb_4")
            dDeb5 = dsContabilidad.Tables(0).Rows(0).Item("Deb_5")
            dDeb6 = dsContabilidad.Tables(0).Rows(0).Item("Deb_6")
            dDeb7 = dsContabilidad.Tables(0).Rows(0).Item("Deb_7")
            dDeb8 = dsContabilidad.Tables(0).Rows(0).Item("Deb_8")
            dDeb9 = dsContabilidad.Tables(0).Rows(0).Item("Deb_9")
            dDeb10 = dsContabilidad.Tables(0).Rows(0).Item("Deb_10")
            dDeb11 = dsContabilidad.Tables(0).Rows(0).Item("Deb_11")
            dDeb12 = dsContabilidad.Tables(0).Rows(0).Item("Deb_12")

            dCre1 = dsContabilidad.Tables(0).Rows(0).Item("Cre_1")
            dCre2 = dsContabilidad.Tables(0).Rows(0).Item("Cre_2")
            dCre3 = dsContabilidad.Tables(0).Rows(0).Item("Cre_3")
            dCre4 = dsContabilidad.Tables(0).Rows(0).Item("Cre_4")
            dCre5 = dsContabilidad.Tables(0).Rows(0).Item("Cre_5")
            dCre6 = dsContabilidad.Tables(0).Rows(0).Item("Cre_6")
            dCre7 = dsContabilidad.Tables(0).Rows(0).Item("Cre_7")
            dCre8 = dsContabilidad.Tables(0).Rows(0).Item("Cre_8")
            dCre9 = dsContabilidad.Tables(0).Rows(0).Item("Cre_9")
            dCre10 = dsContabilidad.Tables(0).Rows(0).Item("Cre_10")
            dCre11 = dsContabilidad.Tables(0).Rows(0).Item("Cre_11")
            dCre12 = dsContabilidad.Tables(0).Rows(0).Item("Cre_12")

            dSal1 = dsContabilidad.Tables(0).Rows(0).Item("Sal_1")
            dSal2 = dsContabilidad.Tables(0).Rows(0).Item("Sal_2")
            dSal3 = dsContabilidad.Tables(0).Rows(0).Item("Sal_3")
            dSal4 = dsContabilidad.Tables(0).Rows(0).Item("Sal_4")
            dSal5 = dsContabilidad.Tables(0).Rows(0).Item("Sal_5")
            dSal6 = dsContabilidad.Tables(0).Rows(0).Item("Sal_6")
            dSal7 = dsContabilidad.Tables(0).Rows(0).Item("Sal_7")
            dSal8 = dsContabilidad.Tables(0).Rows(0).Item("Sal_8")
            dSal9 = dsContabilidad.Tables(0).Rows(0).Item("Sal_9")
            dSal10 = dsContabilidad.Tables(0).Rows(0).Item("Sal_10")
            dSal11 = dsContabilidad.Tables(0).Rows(0).Item("Sal_11")
            dSal12 = dsContabilidad.Tables(0).Rows(0).Item("Sal_12")

            ' Str always writes the number with a period and Val always reads a period, so the
            ' amount does not depend on the regional settings. The debit is used when it is
            ' positive; for example, debit 0 and credit 250 give an amount of 250.
            If Val(Str(.Rows(lngRow).Cells("con_Debito").Value)) > 0 Then
                dblcan_articuloMadre = Val(Str(.Rows(lngRow).Cells("con_debito").Value))
            Else
                dblcan_articuloMadre = Val(Str(.Rows(lngRow).Cells("con_credito").Value))
            End If

            ' The SUM and the UPDATE below read strCampo, strCampo1 and dblSaldo. These are not
            ' assigned in this method, so this call must come before those statements are built.
            SeleccionarMesMadre(Grilla)

            'Verificando el saldo
            dsVerificarSaldo = f_dsDataSet("SELECT SUM(" & strCampo & ") AS " &
                                               "TotalAuxiliares " &
                                               "FROM contabilidad " &
                                               "WHERE cod_depende ='" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND cod_ter ='' AND " &
                                               "anno_con ='" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)

            ' Only direct children with an empty cod_ter are summed. Both values are compared as
            ' Decimal (15 significant digits), and a null sum counts as zero.
            If CDec(dblcan_articuloMadre) = CDec(If(IsDBNull(dsVerificarSaldo.Tables(0).Rows(0).Item("TotalAuxiliares")), 0, dsVerificarSaldo.Tables(0).Rows(0).Item("TotalAuxiliares"))) Then
                'Afectando la contabilidad

                f_intSQL("UPDATE contabilidad SET " & strCampo & "='" & Str(dblcan_articuloMadre) & "', " &
                         strCampo1 & "='" & Str(dblSaldo) & "' " &
                         "WHERE cod_cue= '" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND " &
                               "anno_con= '" & g_intAñoProcesar & "' AND " &
                               "rec_mov = 'N'", cn, g_Transaccion)
            Else
                ' Raising here leaves the method without reaching dtCerrar. Any rollback of the
                ' levels already written is up to the code that owns g_Transaccion.
                Err.Raise(-1, "sys_software", "No se puede insertar una fila de Claves Duplicadas en el objeto SyS Movimiento con índice único.")
            End If

            ' Reached only when the totals matched and the UPDATE ran.
            pg.dtCerrar(dsVerificarSaldo.Tables(0))

        End With


    End Sub

    ''' <summary>
    ''' Same walk as SeleccionarCuentaMadreContable, starting from column cue_codigo. Each level is
    ''' handed to AfectarCuentasMadreContabilidadCuentaCero.
    ''' </summary>
    Private Sub SeleccionarCuentaMadreContableCuentaCero(ByVal Grilla As DataGridView)

        ' Uses the same level walk as SeleccionarCuentaMadreContable, so a code of one character
        ' still makes no change.
        With Grilla

            ' Reads the cue_codigo column instead of con_codigo. The walk that follows is the
            ' same.
            strAuxiliarCodigoCuenta = .Rows(lngRow).Cells("cue_codigo").Value

            ' Cuts to 10, 8, 6, 4, 2 and 1 characters. For example, "11050501" updates "110505",
            ' "1105", "11" and "1".
            Do While Not (Len(strAuxiliarCodigoCuenta) < 1)
                Select Case Len(strAuxiliarCodigoCuenta)
                    Case 12
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 10)
                        AfectarCuentasMadreContabilidadCuentaCero(Grilla)
                    Case 10
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 8)
                        AfectarCuentasMadreContabilidadCuentaCero(Grilla)
                    Case 8
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 6)
                        AfectarCuentasMadreContabilidadCuentaCero(Grilla)
                    Case 6
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 4)
                        AfectarCuentasMadreContabilidadCuentaCero(Grilla)
                    Case 4
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 2)
                        AfectarCuentasMadreContabilidadCuentaCero(Grilla)
                    Case 2
                        strAuxiliarCodigoCuenta = Mid(strAuxiliarCodigoCuenta, 1, 1)
                        AfectarCuentasMadreContabilidadCuentaCero(Grilla)
                        strAuxiliarCodigoCuenta = ""
                    Case 1
                        Exit Do
                End Select
            Loop

        End With

    End Sub

    ''' <summary>
    ''' Does the same as AfectarCuentasMadreContabilidad, except that the amount comes from the
    ''' grid's cue_debito and cue_credito columns.
    ''' </summary>
    Private Sub AfectarCuentasMadreContabilidadCuentaCero(ByVal Grilla As DataGridView)

        With Grilla

            ' Same lookup of the ancestor row for the processing year, with quotes doubled in the
            ' code.
            Dim dsContabilidad As DataSet = f_dsDataSet("SELECT * FROM Contabilidad " &
                                                        "WHERE cod_cue='" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND anno_con='" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)

            ' Rows(0) throws when the ancestor has no row for the year. The loaded values replace
            ' those left in the shared fields by the previous level.
            strNaturalezaCuenta = dsContabilidad.Tables(0).Rows(0).Item("Nat_Cue")
            dDeb1 = dsContabilidad.Tables(0).Rows(0).Item("Deb_1")
            dDeb2 = dsContabilidad.Tables(0).Rows(0).Item("Deb_2")
            dDeb3 = dsContabilidad.Tables(0).Rows(0).Item("Deb_3")
            dDeb4 = dsContabilidad.Tables(0).Rows(0).Item("Deb_4")
            dDeb5 = dsContabilidad.Tables(0).Rows(0).Item("Deb_5")
            dDeb6 = dsContabilidad.Tables(0).Rows(0).Item("Deb_6")
            dDeb7 = dsContabilidad.Tables(0).Rows(0).Item("Deb_7")
            dDeb8 = dsContabilidad.Tables(0).Rows(0).Item("Deb_8")
            dDeb9 = dsContabilidad.Tables(0).Rows(0).Item("Deb_9")
            dDeb10 = dsContabilidad.Tables(0).Rows(0).Item("Deb_10")
            dDeb11 = dsContabilidad.Tables(0).Rows(0).Item("Deb_11")
            dDeb12 = dsContabilidad.Tables(0).Rows(0).Item("Deb_12")

            dCre1 = dsContabilidad.Tables(0).Rows(0).Item("Cre_1")
            dCre2 = dsContabilidad.Tables(0).Rows(0).Item("Cre_2")
            dCre3 = dsContabilidad.Tables(0).Rows(0).Item("Cre_3")
            dCre4 = dsContabilidad.Tables(0).Rows(0).Item("Cre_4")
            dCre5 = dsContabilidad.Tables(0).Rows(0).Item("Cre_5")
            dCre6 = dsContabilidad.Tables(0).Rows(0).Item("Cre_6")
            dCre7 = dsContabilidad.Tables(0).Rows(0).Item("Cre_7")
            dCre8 = dsContabilidad.Tables(0).Rows(0).Item("Cre_8")
            dCre9 = dsContabilidad.Tables(0).Rows(0).Item("Cre_9")
            dCre10 = dsContabilidad.Tables(0).Rows(0).Item("Cre_10")
            dCre11 = dsContabilidad.Tables(0).Rows(0).Item("Cre_11")
            dCre12 = dsContabilidad.Tables(0).Rows(0).Item("Cre_12")

            dSal1 = dsContabilidad.Tables(0).Rows(0).Item("Sal_1")
            dSal2 = dsContabilidad.Tables(0).Rows(0).Item("Sal_2")
            dSal3 = dsContabilidad.Tables(0).Rows(0).Item("Sal_3")
            dSal4 = dsContabilidad.Tables(0).Rows(0).Item("Sal_4")
            dSal5 = dsContabilidad.Tables(0).Rows(0).Item("Sal_5")
            dSal6 = dsContabilidad.Tables(0).Rows(0).Item("Sal_6")
            dSal7 = dsContabilidad.Tables(0).Rows(0).Item("Sal_7")
            dSal8 = dsContabilidad.Tables(0).Rows(0).Item("Sal_8")
            dSal9 = dsContabilidad.Tables(0).Rows(0).Item("Sal_9")
            dSal10 = dsContabilidad.Tables(0).Rows(0).Item("Sal_10")
            dSal11 = dsContabilidad.Tables(0).Rows(0).Item("Sal_11")
            dSal12 = dsContabilidad.Tables(0).Rows(0).Item("Sal_12")

            ' The debit is taken if it is above zero; otherwise the credit is taken, even when it
            ' is zero.
            If Val(Str(.Rows(lngRow).Cells("cue_Debito").Value)) > 0 Then
                dblcan_articuloMadre = Val(Str(.Rows(lngRow).Cells("cue_debito").Value))
            Else
                dblcan_articuloMadre = Val(Str(.Rows(lngRow).Cells("cue_credito").Value))
            End If

            ' Must run before the SUM and UPDATE, which use strCampo, strCampo1 and dblSaldo.
            SeleccionarMesMadre(Grilla)

            'Verificando el saldo
            dsVerificarSaldo = f_dsDataSet("SELECT SUM(" & strCampo & ") AS " &
                                               "TotalAuxiliares " &
                                               "FROM contabilidad " &
                                               "WHERE cod_depende ='" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND cod_ter ='' AND " &
                                               "anno_con ='" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)

            ' Match, as Decimal, against the sum of the direct children with an empty cod_ter. Only then
            ' are the month and balance fields written, and only on rows with rec_mov = 'N'.
            If CDec(dblcan_articuloMadre) = CDec(If(IsDBNull(dsVerificarSaldo.Tables(0).Rows(0).Item("TotalAuxiliares")), 0, dsVerificarSaldo.Tables(0).Rows(0).Item("TotalAuxiliares"))) Then
                'Afectando la contabilidad

                f_intSQL("UPDATE contabilidad SET " & strCampo & "='" & Str(dblcan_articuloMadre) & "', " &
                         strCampo1 & "='" & Str(dblSaldo) & "' " &
                         "WHERE cod_cue= '" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND " &
                               "anno_con= '" & g_intAñoProcesar & "' AND " &
                               "rec_mov = 'N'", cn, g_Transaccion)
            Else
                ' A mismatch stops this level and makes the caller skip all higher levels.
                Err.Raise(-1, "sys_software", "No se puede insertar una fila de Claves Duplicadas en el objeto SyS Movimiento con índice único.")
            End If

            ' Reached only after a matching total and the UPDATE.
            pg.dtCerrar(dsVerificarSaldo.Tables(0))

        End With

    End Sub

End Class
