' Builds the classified balance for the CGN CHIP format and shows it as a Crystal Reports
' document. One transaction clears CON_CGN_CHIP and reads accounts of level 4 or lower from
' contabilidad_aux for the traditional or the NIIF standard, chosen by rbtno. For each account it
' computes the opening balance, the period debits and credits and a final value, then inserts the
' nonzero rows. After that commit, a second transaction runs Saldo_No_Corriente and then
' Diferencia_Saldo_Corriente_Saldo_No_Corriente. The committed table is then read back and bound
' to the report. dSaldo, dSaldos, dDebito, dCredito, strSumaValor and strCodigoChip are not
' declared here, so they are state shared with the rest of the class.
Partial Public Class frmSelAnoContraloria
    Inherits System.Windows.Forms.Form
#Region "CGN_CHIP"
    ''' <summary>
    ''' The method depends on form state: rbtno picks the traditional or the NIIF columns,
    ''' dblMesInicio picks the formula for accounts whose code starts with "0", and g_bytMes and
    ''' txtAnno give the month and year stored on each row.
    ''' </summary>
    Private Sub Imprimir_Reporte_Chip()
        g_Tran = cn.BeginTransaction
        Dim strSQL As String
        Dim n As Integer
        Dim dValor As Double

        ' The clear runs inside g_Tran, so the table is rebuilt from nothing on each run and is
        ' replaced only when this transaction commits.
        strSQL = "DELETE FROM CON_CGN_CHIP;"
        SqlS.f_intSQL(strSQL, cn, g_Tran)

        ' Only when the range starts in month 1, cre_0 (cre_0_niif for NIIF) is negated in
        ' contabilidad_aux itself for the rows of the chosen standard. The change runs inside
        ' g_Tran and is committed along with the inserted rows.
        If dblMesInicio = 1 Then
            If rbtno.Checked = True Then
                SqlS.f_intSQL("UPDATE contabilidad_aux SET cre_0 = cre_0 * -1 WHERE tradicional = 'S' ", cn, g_Tran)
            Else
                SqlS.f_intSQL("UPDATE contabilidad_aux SET cre_0_niif = cre_0_niif * -1 WHERE niif = 'S' ", cn, g_Tran)
            End If

        End If
        If rbtno.Checked = True Then
            ' The tradicional or niif flag limits the rows to accounts of the chosen standard, and
            ' ORDER BY cod_cue makes the rows arrive and insert in code order.
            strSQL = "SELECT * FROM contabilidad_aux WHERE niv_cuenta <= 4 and tradicional = 'S'ORDER BY cod_cue"
        Else
            strSQL = "SELECT * FROM contabilidad_aux WHERE niv_cuenta <= 4 and niif = 'S'ORDER BY cod_cue"
        End If
        ' The read goes through g_Tran, so for a month-1 start it already sees the negated cre_0
        ' or cre_0_niif values.
        Dim dtsDatos As DataSet = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
        Dim tabla = dtsDatos.Tables(0)


        Call ActivaPGB(pgb, tabla.Rows.Count)
        stbTotal.Text = "Generando..."
        Application.DoEvents()
        For n = 0 To tabla.Rows.Count - 1

            ' These values are reset on every pass so that nothing from the previous account can
            ' leak into this row.
            dSaldo = 0
            dSaldos = 0
            dDebito = 0
            dCredito = 0

            ' Only codes of exactly six characters are flagged 'S' for Sum_Valor. For example,
            ' "110505" gives S and "1105" gives N.
            If Len(tabla.Rows(n).Item("Cod_Cue")) = 6 Then
                strSumaValor = "S"
            Else
                strSumaValor = "N"
            End If

            ' This is called once per row, before the insert that writes strCodigoChip.
            Codigo_Chip(tabla.Rows(n).Item("cod_cue"))

            ' For codes starting with "0", the sign does not depend on nature. In a month-1 run
            ' the opening is 0, debit is deb_0+deb_2 and credit is cre_0+cre_2, with cre_0 already
            ' negated. Both natures end at debit minus credit: with debit 150 and credit 40, D
            ' gives 110, and the other nature gives (40−150)×−1 = 110.
            If Mid(tabla.Rows(n).Item("cod_cue"), 1, 1) = "0" Then
                If dblMesInicio = 1 Then
                    If rbtno.Checked = True Then
                        If tabla.Rows(n).Item("nat_cue") = "D" Then
                            dSaldo = 0
                            dDebito = Math.Round(tabla.Rows(n).Item("deb_0") + tabla.Rows(n).Item("deb_2"), 2)
                            dCredito = Math.Round(tabla.Rows(n).Item("cre_0") + tabla.Rows(n).Item("cre_2"), 2)
                            dSaldos = Math.Round(dDebito - dCredito, 2)
                        Else
                            dSaldo = 0
                            dDebito = Math.Round(tabla.Rows(n).Item("deb_0") + tabla.Rows(n).Item("deb_2"), 2)
                            dCredito = Math.Round(tabla.Rows(n).Item("cre_0") + tabla.Rows(n).Item("cre_2"), 2)
                            dSaldos = Math.Round(dCredito - dDebito, 2)
                            dSaldos = dSaldos * -1
                        End If

                    Else
                        ' The NIIF variant swaps in deb_0_niif and cre_0_niif only. deb_2 and
                        ' cre_2 are the same columns for both standards.
                        If tabla.Rows(n).Item("nat_cue") = "D" Then
                            dSaldo = 0
                            dDebito = Math.Round(tabla.Rows(n).Item("deb_0_niif") + tabla.Rows(n).Item("deb_2"), 2)
                            dCredito = Math.Round(tabla.Rows(n).Item("cre_0_niif") + tabla.Rows(n).Item("cre_2"), 2)
                            dSaldos = Math.Round(dDebito - dCredito, 2)
                        Else
                            dSaldo = 0
                            dDebito = Math.Round(tabla.Rows(n).Item("deb_0_niif") + tabla.Rows(n).Item("deb_2"), 2)
                            dCredito = Math.Round(tabla.Rows(n).Item("cre_0_niif") + tabla.Rows(n).Item("cre_2"), 2)
                            dSaldos = Math.Round(dCredito - dDebito, 2)
                            dSaldos = dSaldos * -1
                        End If
                    End If
                Else
                    ' When the range starts after month 1, both natures compute the opening as
                    ' sal_0+deb_1−cre_1, which the second branch writes as +cre_1×−1. Both then
                    ' compute the final as opening+deb_2−cre_2. dSaldos is left unrounded here and
                    ' rounded later into dValor.
                    If rbtno.Checked = True Then
                        If tabla.Rows(n).Item("nat_cue") = "D" Then
                            dSaldo = Math.Round(tabla.Rows(n).Item("sal_0") + tabla.Rows(n).Item("deb_1") - tabla.Rows(n).Item("cre_1"), 2)
                            dDebito = Math.Round(tabla.Rows(n).Item("deb_2"), 2)
                            dCredito = Math.Round(tabla.Rows(n).Item("cre_2"), 2)
                            dSaldos = dSaldo + dDebito - dCredito
                        Else
                            dSaldo = Math.Round(tabla.Rows(n).Item("sal_0") + (tabla.Rows(n).Item("cre_1") * -1) + tabla.Rows(n).Item("deb_1"), 2)
                            dDebito = Math.Round(tabla.Rows(n).Item("deb_2"), 2)
                            dCredito = Math.Round(tabla.Rows(n).Item("cre_2"), 2)
                            dSaldos = dSaldo + (dCredito * -1) + dDebito
                        End If
                    Else
                        ' The NIIF branch differs only in reading sal_0_niif as the stored
                        ' opening. The movement columns are shared.
                        If tabla.Rows(n).Item("nat_cue") = "D" Then
                            dSaldo = Math.Round(tabla.Rows(n).Item("sal_0_niif") + tabla.Rows(n).Item("deb_1") - tabla.Rows(n).Item("cre_1"), 2)
                            dDebito = Math.Round(tabla.Rows(n).Item("deb_2"), 2)
                            dCredito = Math.Round(tabla.Rows(n).Item("cre_2"), 2)
                            dSaldos = dSaldo + dDebito - dCredito
                        Else
                            dSaldo = Math.Round(tabla.Rows(n).Item("sal_0_niif") + (tabla.Rows(n).Item("cre_1") * -1) + tabla.Rows(n).Item("deb_1"), 2)
                            dDebito = Math.Round(tabla.Rows(n).Item("deb_2"), 2)
                            dCredito = Math.Round(tabla.Rows(n).Item("cre_2"), 2)
                            dSaldos = dSaldo + (dCredito * -1) + dDebito
                        End If
                    End If
                End If
            Else
                ' For other codes, nature decides the sign, and dblMesInicio is not consulted. For
                ' a credit account with sal_0 1000, cre_1 200 and deb_1 50, the opening is 1150.
                ' With cre_2 300 and deb_2 100, the final is 1350. A D account uses the mirror
                ' formula.
                If rbtno.Checked = True Then
                    If tabla.Rows(n).Item("nat_cue") = "D" Then
                        dSaldo = Math.Round(tabla.Rows(n).Item("sal_0") + tabla.Rows(n).Item("deb_1") - tabla.Rows(n).Item("cre_1"), 2)
                        dDebito = Math.Round(tabla.Rows(n).Item("deb_2"), 2)
                        dCredito = Math.Round(tabla.Rows(n).Item("cre_2"), 2)
                        dSaldos = dSaldo + dDebito - dCredito
                    Else
                        dSaldo = Math.Round(tabla.Rows(n).Item("sal_0") + tabla.Rows(n).Item("cre_1") - tabla.Rows(n).Item("deb_1"), 2)
                        dDebito = Math.Round(tabla.Rows(n).Item("deb_2"), 2)
                        dCredito = Math.Round(tabla.Rows(n).Item("cre_2"), 2)
                        dSaldos = dSaldo + dCredito - dDebito
                    End If
                Else
                    If tabla.Rows(n).Item("nat_cue") = "D" Then
                        dSaldo = Math.Round(tabla.Rows(n).Item("sal_0_niif") + tabla.Rows(n).Item("deb_1") - tabla.Rows(n).Item("cre_1"), 2)
                        dDebito = Math.Round(tabla.Rows(n).Item("deb_2"), 2)
                        dCredito = Math.Round(tabla.Rows(n).Item("cre_2"), 2)
                        dSaldos = dSaldo + dDebito - dCredito
                    Else
                        dSaldo = Math.Round(tabla.Rows(n).Item("sal_0_niif") + tabla.Rows(n).Item("cre_1") - tabla.Rows(n).Item("deb_1"), 2)
                        dDebito = Math.Round(tabla.Rows(n).Item("deb_2"), 2)
                        dCredito = Math.Round(tabla.Rows(n).Item("cre_2"), 2)
                        dSaldos = dSaldo + dCredito - dDebito
                    End If
                End If
            End If
            If mdiContabilidad.blnCGNChip = True Then

            End If

            ' dValor is the value stored as Sal_Final and split into current and non-current. For
            ' "0" codes both branches round dSaldos. For the rest it is rebuilt from the rounded
            ' parts with the same sign rule, so it equals dSaldos rounded to two places.
            If Mid(tabla.Rows(n).Item("cod_cue"), 1, 1) = "0" Then
                If tabla.Rows(n).Item("Nat_Cue") = "D" Then
                    dValor = Math.Round(CDbl(dSaldos), 2)

                Else
                    dValor = Math.Round(CDbl(dSaldos), 2)

                End If
            Else
                If tabla.Rows(n).Item("Nat_Cue") = "D" Then
                    dValor = Math.Round(CDbl(dSaldo) + CDbl(dDebito) - CDbl(dCredito), 2)
                Else
                    dValor = Math.Round(CDbl(dSaldo) + CDbl(dCredito) - CDbl(dDebito), 2)
                End If
            End If
            If Mid(tabla.Rows(n).Item("cod_cue"), 1, 1) = "0" Then
                If rbtno.Checked = True Then
                    ' A "0" account is inserted when any movement, its final balance or its stored
                    ' sal_0 is nonzero, so an account whose final nets to zero still appears if it
                    ' has an opening. Str writes a period decimal separator regardless of culture.
                    ' Val_Saldo_Corriente gets dValor only when Sal_Corriente is 'S', and
                    ' Val_Saldo_No_Corriente only when it is 'N'. Any other flag puts 0 in both.
                    ' Appending "" turns a null name into an empty string, and apostrophes are
                    ' doubled.
                    If dDebito <> 0 Or dCredito <> 0 Or dSaldos <> 0 Or tabla.Rows(n).Item("sal_0") <> 0 Then
                        strSQL = "INSERT INTO CON_CGN_CHIP (Cod_Cuenta, Cod_Depende, Cod_Chip, Nom_Cuenta, Sal_Inicial, Mov_Debito, Mov_Credito, Sal_Final, Sal_Corriente, Val_Saldo_Corriente, Val_Saldo_No_Corriente, Mes_Reporte, Año_Reporte, Sum_Valor) VALUES('" & tabla.Rows(n).Item("Cod_Cue") & "','" & tabla.Rows(n).Item("Cod_Depende") & "','" & strCodigoChip & "','" & Replace(tabla.Rows(n).Item("Nom_Cue") & "", "'", "''") & "','" & Str(dSaldo) & "','" & Str(dDebito) & "','" & Str(dCredito) & "','" & Str(dValor) & "','" & tabla.Rows(n).Item("Sal_Corriente") & "','" & IIf(tabla.Rows(n).Item("Sal_Corriente") = "S", Str(dValor), 0) & "','" & IIf(tabla.Rows(n).Item("Sal_Corriente") = "N", Str(dValor), 0) & "','" & g_bytMes & "','" & Replace(txtAnno.Text, "'", "''") & "','" & strSumaValor & "');"
                        SqlS.f_intSQL(strSQL, cn, g_Tran)
                    End If
                Else
                    ' The NIIF row is gated on sal_0_niif, takes its name from Nom_Cue_niif and
                    ' also stores niv_cuenta in nivel.
                    If dDebito <> 0 Or dCredito <> 0 Or dSaldos <> 0 Or tabla.Rows(n).Item("sal_0_niif") <> 0 Then
                        strSQL = "INSERT INTO CON_CGN_CHIP (Cod_Cuenta, Cod_Depende, Cod_Chip, Nom_Cuenta, Sal_Inicial, Mov_Debito, Mov_Credito, Sal_Final, Sal_Corriente, Val_Saldo_Corriente, Val_Saldo_No_Corriente, Mes_Reporte, Año_Reporte,nivel , Sum_Valor) VALUES('" & tabla.Rows(n).Item("Cod_Cue") & "','" & tabla.Rows(n).Item("Cod_Depende") & "','" & strCodigoChip & "','" & Replace(tabla.Rows(n).Item("Nom_Cue_niif") & "", "'", "''") & "','" & Str(dSaldo) & "','" & Str(dDebito) & "','" & Str(dCredito) & "','" & Str(dValor) & "','" & tabla.Rows(n).Item("Sal_Corriente") & "','" & IIf(tabla.Rows(n).Item("Sal_Corriente") = "S", Str(dValor), 0) & "','" & IIf(tabla.Rows(n).Item("Sal_Corriente") = "N", Str(dValor), 0) & "','" & g_bytMes & "','" & Replace(txtAnno.Text, "'", "''") & "','" & tabla.Rows(n).Item("niv_cuenta") & "','" & strSumaValor & "');"
                        SqlS.f_intSQL(strSQL, cn, g_Tran)
                    End If
                End If
            Else
                If rbtno.Checked = True Then
                    ' Together the two tests mean that debit, credit or opening is nonzero. When
                    ' debit and credit are both 0, dSaldos equals dSaldo, so both tests reduce to
                    ' dSaldo ≠ 0. For example, 0/0 with an opening of 500 is inserted, and all
                    ' zeros is skipped.
                    If (dSaldos) <> 0 Or dDebito <> 0 Or dCredito <> 0 Then
                        If dDebito <> 0 Or dCredito <> 0 Or dSaldo <> 0 Then
                            strSQL = "INSERT INTO CON_CGN_CHIP (Cod_Cuenta, Cod_Depende, Cod_Chip, Nom_Cuenta, Sal_Inicial, Mov_Debito, Mov_Credito, Sal_Final, Sal_Corriente, Val_Saldo_Corriente, Val_Saldo_No_Corriente, Mes_Reporte, Año_Reporte, nivel,  Sum_Valor) VALUES('" & tabla.Rows(n).Item("Cod_Cue") & "','" & tabla.Rows(n).Item("Cod_Depende") & "','" & strCodigoChip & "','" & Replace(tabla.Rows(n).Item("Nom_Cue") & "", "'", "''") & "','" & Str(dSaldo) & "','" & Str(dDebito) & "','" & Str(dCredito) & "','" & Str(dValor) & "','" & tabla.Rows(n).Item("Sal_Corriente") & "','" & IIf(tabla.Rows(n).Item("Sal_Corriente") = "S", Str(dValor), 0) & "','" & IIf(tabla.Rows(n).Item("Sal_Corriente") = "N", Str(dValor), 0) & "','" & g_bytMes & "','" & Replace(txtAnno.Text, "'", "''") & "','" & tabla.Rows(n).Item("niv_cuenta") & "','" & strSumaValor & "');"
                            SqlS.f_intSQL(strSQL, cn, g_Tran)
                        End If

                    End If
                Else
                    ' The NIIF branch applies the same double test and differs only in the name
                    ' column, Nom_Cue_niif.
                    If (dSaldos) <> 0 Or dDebito <> 0 Or dCredito <> 0 Then
                        If dDebito <> 0 Or dCredito <> 0 Or dSaldo <> 0 Then
                            strSQL = "INSERT INTO CON_CGN_CHIP (Cod_Cuenta, Cod_Depende, Cod_Chip, Nom_Cuenta, Sal_Inicial, Mov_Debito, Mov_Credito, Sal_Final, Sal_Corriente, Val_Saldo_Corriente, Val_Saldo_No_Corriente, Mes_Reporte, Año_Reporte,nivel, Sum_Valor) VALUES('" & tabla.Rows(n).Item("Cod_Cue") & "','" & tabla.Rows(n).Item("Cod_Depende") & "','" & strCodigoChip & "','" & Replace(tabla.Rows(n).Item("Nom_Cue_niif") & "", "'", "''") & "','" & Str(dSaldo) & "','" & Str(dDebito) & "','" & Str(dCredito) & "','" & Str(dValor) & "','" & tabla.Rows(n).Item("Sal_Corriente") & "','" & IIf(tabla.Rows(n).Item("Sal_Corriente") = "S", Str(dValor), 0) & "','" & IIf(tabla.Rows(n).Item("Sal_Corriente") = "N", Str(dValor), 0) & "','" & g_bytMes & "','" & Replace(txtAnno.Text, "'", "''") & "','" & tabla.Rows(n).Item("niv_cuenta") & "','" & strSumaValor & "');"
                            SqlS.f_intSQL(strSQL, cn, g_Tran)
                        End If
                    End If
                End If
            End If
            ' The bar is set to the zero-based row index, so it ends at Count−1.
            pgb.Value = n
        Next
        pgb.Visible = False
        tabla = Nothing
        ' The rows and the sign change on cre_0 or cre_0_niif are committed before the current/non-current
        ' adjustments run in a transaction of their own.
        g_Tran.Commit()
        '*******************************************************************************************************
        '19/07/08 proceso que suma saldno corriente en una cuenta no corriente
        g_Tran = cn.BeginTransaction
        ' Both routines take no arguments and run while this second g_Tran is open. The single
        ' commit below covers both, and Saldo_No_Corriente always runs first.
        Call Saldo_No_Corriente()
        '17/07/08 proceso que restar o sumas al no corriente para que queden los valores iguales
        '**********************************************************************************************************
        Call Diferencia_Saldo_Corriente_Saldo_No_Corriente()

        g_Tran.Commit()

        stbTotal.Text = "Cargando Reporte..."
        Application.DoEvents()
        ' The wait cursor covers loading the report file and the data read, and it is reset before
        ' the dialog opens.
        Cursor.Current = Cursors.WaitCursor

        With frmReporteNet
            With .g_Reporte
                ' The two flags choose the report file. If both are set, the second Load replaces
                ' the first. Both branches set the same title and an Encabezado text built from
                ' the uppercased month names and the year, wrapped in single quotes as a Crystal
                ' formula string literal.
                If mdiContabilidad.blnCGNChip = True Then
                    frmReporteNet.Text = "BALANCE CLASIFICADO"
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_CGN_CHIP.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                    .DataDefinition.FormulaFields("Encabezado").Text = "'BALANCE CLASIFICADO DESDE EL MES DE " & UCase(cboMesInicio.Text) & " HASTA EL MES DE " & UCase(cboMesFin.Text) & " DE " & txtAnno.Text & "'"
                End If
                If mdiContabilidad.blnbalanceniif = True Then
                    frmReporteNet.Text = "BALANCE CLASIFICADO"
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_balance_niif.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                    .DataDefinition.FormulaFields("Encabezado").Text = "'BALANCE CLASIFICADO DESDE EL MES DE " & UCase(cboMesInicio.Text) & " HASTA EL MES DE " & UCase(cboMesFin.Text) & " DE " & txtAnno.Text & "'"
                End If
                ' Cargar encabezados
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                ' Entidad and Informacion are also passed as quoted literals, uppercased from the
                ' global values.
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                'Imprimir
                strSQL = "SELECT * FROM CON_CGN_CHIP "
                ' The data is read through g_strConexion rather than through the transaction,
                ' after both commits, so the report shows only committed rows of CON_CGN_CHIP.
                .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
            End With

            ' The normal cursor is restored first because ShowDialog blocks until the report
            ' window closes.
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
    End Sub
#End Region


End Class
