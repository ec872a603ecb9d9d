' Builds and shows a general balance report. BalanceGeneral copies the current year's accounting
' rows into CONTABILIDAD_AUX, runs two helper steps and then calls ImprimirBalanceGeneral. That
' method turns accounts with codes of up to four characters into rows of CON_BALANCE_GRAL_MOV and
' opens them in a report viewer form. The rbtno option chooses between the traditional and NIIF
' code, name and opening-balance columns throughout. Both methods share the connection cn and the
' transaction g_Tran, so the auxiliary table must be filled before the balance is computed.
Imports SySObjects.SqlS
Partial Public Class frmSelAnoContraloria
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds CON_BALANCE_GRAL_MOV in one transaction, commits it and then opens the report. It
    ''' has no error handler of its own, so a runtime error here jumps to the On Error handler of
    ''' the calling procedure, such as BalanceGeneral.
    ''' </summary>
    Private Sub ImprimirBalanceGeneral()
        Dim strSql As String
        Dim dts As DataSet
        Dim intInd As Integer
        'ELIMINAMOS
        g_Tran = cn.BeginTransaction
        ' Clears the previous run's rows, because the report later reads the whole table with no
        ' filter. The delete stays uncommitted until the Commit after the loop.
        strSql = "DELETE FROM CON_BALANCE_GRAL_MOV;"
        f_intSQL(strSql, cn, g_Tran)
        Mes()
        ' Class totals are only assigned when a row's code is exactly 1 to 7, so a class absent
        ' from the data is reported as zero instead of keeping a previous run's value.
        dblActivo = 0
        dblPasivo = 0
        dblPatrimonio = 0
        dblIngresos = 0
        dblGastos = 0
        dblCostoVenta = 0
        dblCostoProduccion = 0
        Dim tbl As DataTable
        ' Only the SQL Server queries filter on tradicional and follow rbtno for ordering; the
        ' Firebird query always orders by cod_cue.
        If g_strTipoServidor = "SQL SERVER" Then
            If rbtno.Checked Then
                strSql = "SELECT * FROM contabilidad_aux WHERE LEN(cod_cue) <= 4 and tradicional = 'S' ORDER BY cod_cue"
            Else
                strSql = "SELECT * FROM contabilidad_aux WHERE LEN(cod_cue) <= 4 and tradicional = 'S' ORDER BY cod_cue_niif"

            End If
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            strSql = "SELECT * FROM contabilidad_aux WHERE CHAR_LENGTH(cod_cue) <= 4 ORDER BY cod_cue"
        End If
        dts = f_dsDataSet(strSql, "t", cn, g_Tran)
        tbl = dts.Tables(0)
        ' The bar advances once per account row.
        pgb.Maximum = tbl.Rows.Count
        pgb.Value = 0
        pgb.Visible = True

        For intInd = 0 To tbl.Rows.Count - 1

            dSaldo = 0
            dSaldos = 0
            dDebito = 0
            dCredito = 0

            ' Two-character group codes get Sum_Valor S and every other code gets N. The length
            ' always comes from Cod_Cue, even when NIIF codes are written.
            If Len(tbl.Rows(intInd)("Cod_Cue")) = 2 Then
                strSumaValor = "S"
            Else
                strSumaValor = "N"
            End If

            ' Debit-nature accounts: with sal_0 1000, deb_1 200 and cre_1 50 the opening balance
            ' is 1150; with deb_2 300 and cre_2 100 the closing balance is 1350.
            If tbl.Rows(intInd)("nat_cue") = "D" Then
                If rbtno.Checked Then
                    dSaldo = Math.Round((tbl.Rows(intInd)("sal_0") + tbl.Rows(intInd)("deb_1") - tbl.Rows(intInd)("cre_1")), 2)
                    dDebito = Math.Round(tbl.Rows(intInd)("deb_2"), 2)
                    dCredito = Math.Round(tbl.Rows(intInd)("cre_2"), 2)
                    dSaldos = Math.Round(dSaldo + dDebito - dCredito, 2)
                Else
                    dSaldo = Math.Round((tbl.Rows(intInd)("sal_0_niif") + tbl.Rows(intInd)("deb_1") - tbl.Rows(intInd)("cre_1")), 2)
                    dDebito = Math.Round(tbl.Rows(intInd)("deb_2"), 2)
                    dCredito = Math.Round(tbl.Rows(intInd)("cre_2"), 2)
                    dSaldos = Math.Round(dSaldo + dDebito - dCredito, 2)
                End If
            Else
                ' Credit-nature accounts reverse the signs, so a normal credit balance is
                ' positive: sal_0 500 plus cre_1 100 minus deb_1 20 gives 580; adding cre_2 70 and
                ' subtracting deb_2 10 gives 640.
                If rbtno.Checked Then
                    dSaldo = Math.Round((tbl.Rows(intInd)("sal_0") + tbl.Rows(intInd)("cre_1") - tbl.Rows(intInd)("deb_1")), 2)
                    dDebito = Math.Round(tbl.Rows(intInd)("deb_2"), 2)
                    dCredito = Math.Round(tbl.Rows(intInd)("cre_2"), 2)
                    dSaldos = Math.Round(dSaldo + dCredito - dDebito, 2)
                Else
                    dSaldo = Math.Round((tbl.Rows(intInd)("sal_0_niif") + tbl.Rows(intInd)("cre_1") - tbl.Rows(intInd)("deb_1")), 2)
                    dDebito = Math.Round(tbl.Rows(intInd)("deb_2"), 2)
                    dCredito = Math.Round(tbl.Rows(intInd)("cre_2"), 2)
                    dSaldos = Math.Round(dSaldo + dCredito - dDebito, 2)
                End If
            End If

            If Len(tbl.Rows(intInd)("cod_cue")) <= 4 Then

                ' Accounts whose closing balance is zero get no detail row.
                If dSaldos <> 0 Then

                    ' Codes starting with 4, 5, 6 or 7 never get detail rows, but their
                    ' class-level rows still feed the totals below.
                    If Mid(tbl.Rows(intInd)("Cod_Cue"), 1, 1) <> "4" And Mid(tbl.Rows(intInd)("Cod_Cue"), 1, 1) <> "5" And Mid(tbl.Rows(intInd)("Cod_Cue"), 1, 1) <> "6" And Mid(tbl.Rows(intInd)("Cod_Cue"), 1, 1) <> "7" Then
                        'INSERTAMOS EL BALANCE GENERAL
                        If rbtno.Checked Then
                            ' Str writes a period as the decimal separator whatever the locale,
                            ' and the amounts are sent as quoted text. Doubling apostrophes keeps
                            ' account names from breaking the literal.
                            strSql = "INSERT INTO CON_BALANCE_GRAL_MOV (COD_CUE, NOM_CUE, SAL_ANT, MOV_DEB, MOV_CRE, SAL_MES, MES_BAL, ANNO, Sum_Valor) " & _
                                        "VALUES('" & tbl.Rows(intInd)("Cod_Cue") & "','" & tbl.Rows(intInd)("Nom_Cue").ToString().Replace("'", "''") & "','" & Str(dSaldo) & "','" & Str(dDebito) & "','" & _
                                        Str(dCredito) & "','" & Str(dSaldos) & "','" & sMes & "','" & g_intAñoActual & "','" & strSumaValor & "');"
                        Else
                            ' NIIF mode stores the NIIF code and name, while the amounts come from
                            ' the same columns except for the opening balance.
                            strSql = "INSERT INTO CON_BALANCE_GRAL_MOV (COD_CUE, NOM_CUE, SAL_ANT, MOV_DEB, MOV_CRE, SAL_MES, MES_BAL, ANNO, Sum_Valor) " & _
                                        "VALUES('" & tbl.Rows(intInd)("Cod_Cue_niif") & "','" & tbl.Rows(intInd)("Nom_Cue_niif").ToString().Replace("'", "''") & "','" & Str(dSaldo) & "','" & Str(dDebito) & "','" & _
                                        Str(dCredito) & "','" & Str(dSaldos) & "','" & sMes & "','" & g_intAñoActual & "','" & strSumaValor & "');"
                        End If

                        f_intSQL(strSql, cn, g_Tran)
                    End If
                End If

            End If

            'CALCULAMOS LOS SALDOS
            If rbtno.Checked Then
                ' Only single-character class codes match here. Their closing balance becomes the
                ' class total shown in the report's header fields.
                If tbl.Rows(intInd)("Cod_Cue") = "1" Then
                    dblActivo = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue") = "2" Then
                    dblPasivo = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue") = "3" Then
                    dblPatrimonio = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue") = "4" Then
                    dblIngresos = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue") = "5" Then
                    dblGastos = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue") = "6" Then
                    dblCostoVenta = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue") = "7" Then
                    dblCostoProduccion = dSaldos
                End If
            Else
                If tbl.Rows(intInd)("Cod_Cue_niif") = "1" Then
                    dblActivo = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue_niif") = "2" Then
                    dblPasivo = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue_niif") = "3" Then
                    dblPatrimonio = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue_niif") = "4" Then
                    dblIngresos = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue_niif") = "5" Then
                    dblGastos = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue_niif") = "6" Then
                    dblCostoVenta = dSaldos
                ElseIf tbl.Rows(intInd)("Cod_Cue_niif") = "7" Then
                    dblCostoProduccion = dSaldos
                End If

            End If

            pgb.Value = intInd

        Next

        pgb.Visible = False
        tbl = Nothing
        ' The report reads the table through g_strConexion rather than through g_Tran, so the rows
        ' are committed before the report is loaded.
        g_Tran.Commit()

        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        With frmReporteNet
            .Text = "Balance General"

            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Balance_Gral_Mov2.rpt")
                ' Each value is wrapped in single quotes so the report formula evaluates it as a
                ' string literal.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("Encabezado").Text = "'Balance General'"
                ' FormatNumber with zero decimals rounds to whole units and applies the current
                ' culture's grouping, for example 1350.6 becomes 1,351.
                .DataDefinition.FormulaFields("Activo").Text = "'" & FormatNumber(dblActivo, 0) & "'"
                .DataDefinition.FormulaFields("Pasivo").Text = "'" & FormatNumber(dblPasivo, 0) & "'"
                .DataDefinition.FormulaFields("Patrimonio").Text = "'" & FormatNumber(dblPatrimonio, 0) & "'"
                .DataDefinition.FormulaFields("Ingresos").Text = "'" & FormatNumber(dblIngresos, 0) & "'"
                .DataDefinition.FormulaFields("Gastos").Text = "'" & FormatNumber(dblGastos, 0) & "'"
                .DataDefinition.FormulaFields("CostoVenta").Text = "'" & FormatNumber(dblCostoVenta, 0) & "'"
                .DataDefinition.FormulaFields("CostoProduccion").Text = "'" & FormatNumber(dblCostoProduccion, 0) & "'"
                strSql = "SELECT * FROM CON_BALANCE_GRAL_MOV "
                .SetDataSource(f_dtDataTable(strSql, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            ' The viewer is shown modally, so this method does not return until the report window
            ' is closed.
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' Drives the whole report: it refreshes the auxiliary table, runs Saldos_Cero and
    ''' Movimiento_Balance_Sin_Terceros, prints the balance and finally calls DescargarVar.
    ''' </summary>
    Private Sub BalanceGeneral()
        Dim strSql As String


        ' This handler also catches errors raised inside the procedures called below, because none
        ' of the code shown here has a handler of its own.
        On Error GoTo L0

        Application.DoEvents()
        g_Tran = cn.BeginTransaction
        'ELIMINAMOS
        strSql = "DELETE FROM CONTABILIDAD_AUX;"
        f_intSQL(strSql, cn, g_Tran)
        If rbtno.Checked Then
            ' The range test compares codes as text, so a code such as 11 passes because it sorts
            ' between '1' and '999999999999'.
            strSql = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con =" & g_intAñoActual & " AND tradicional = 'S' and Cod_Cue BETWEEN '1' AND '999999999999' ORDER BY COD_CUE;"
        Else
            strSql = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con =" & g_intAñoActual & " AND tradicional = 'S' and Cod_Cue_niif BETWEEN '1' AND '999999999999' ORDER BY COD_CUE;"
        End If
        f_intSQL(strSql, cn, g_Tran)
        ' The copy is committed on its own, so CONTABILIDAD_AUX keeps the new rows even if a later
        ' step fails.
        g_Tran.Commit()
        'CREAMOS REGISTROS PARA LAS CUENTAS A LAS QUE NO SE LES MOVIÓ SALDOS
        Saldos_Cero()
        Movimiento_Balance_Sin_Terceros()
        ImprimirBalanceGeneral()

        DescargarVar()
        Exit Sub
' By this point g_Tran refers to whichever transaction was begun last, so the rollback applies to
' it only when f_blnError returns True. DescargarVar is skipped on this path.
L0:
        Dim strRta As String = ""
        If f_blnError(strRta) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
End Class
