' Builds accounting reports for a chosen year and month range, chosen through the form's buttons
' and radio options. The profit-and-loss path copies the year's rows into Contabilidad_Aux, runs
' Saldos_Cero and Movimiento_Balance, and commits. It then fills CON_ESTADO_PG from the income,
' expense and cost accounts and shows it through a Crystal Reports viewer. The other routines work
' on CON_CGN_CHIP: they format account codes, roll up non-current balances and net current against
' non-current balances. All steps share the connection cn, the transaction held in g_Tran, the
' progress bar pgb and module-level totals.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmSelAnoContraloria
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Reads the accounts of classes 4, 5 and 6 from Contabilidad_Aux and computes two balances per
    ''' account. It writes a row into CON_ESTADO_PG for each account with a non-zero month balance,
    ''' commits, then opens the report over that table. It expects Contabilidad_Aux to have been
    ''' filled first, as Estado_Perdidas_Ganancias does.
    ''' </summary>
    Private Sub ImprimirEstadoPerdidasGanancias()

        Dim dtsConsecutivo As DataSet
        Dim sSql As String
        Dim dtbConsecutivo As DataTable
        Dim i As Integer


        ' The traditional option (rbtno) filters and orders by cod_cue, the other by cod_cue_niif.
        ' BETWEEN works on text, so '51' and '6105' fall inside the range while '7' and '3999'
        ' fall outside.
        If rbtno.Checked Then
            sSql = "SELECT * FROM Contabilidad_Aux " &
               "WHERE cod_cue BETWEEN '4' AND '6999999999' AND tradicional = 'S' and cod_ter ='' ORDER BY cod_cue;"
        Else
            sSql = "SELECT * FROM Contabilidad_Aux " &
              "WHERE cod_cue_niif BETWEEN '4' AND '6999999999' AND tradicional = 'S' and cod_ter ='' ORDER BY cod_cue_niif;"
        End If


        dtsConsecutivo = f_dsDataSet(sSql, "t", cn, g_Tran)
        'calculo del mes de enero empieza en el sal_0
        g_Tran = cn.BeginTransaction

        ' The DELETE and all inserts run in one new transaction, so the commit after the loop
        ' replaces the table's whole contents at once.
        sSql = "DELETE FROM CON_ESTADO_PG;"

        f_intSQL(sSql, cn, g_Tran)


        dtbConsecutivo = dtsConsecutivo.Tables(0)
        ' Maximum is the row count, and the loop sets Value to the row index.
        pgb.Maximum = dtbConsecutivo.Rows.Count
        pgb.Value = 0
        pgb.Visible = True

        For i = 0 To dtbConsecutivo.Rows.Count - 1

            '+Debito-Credito-Debito + Credito
            If rbtno.Checked Then

                ' Debit-nature accounts add debits and subtract credits, and all others do the
                ' reverse. With sal_0=100, deb_1=50 and cre_1=20, dSaldos is 130 for nature "D"
                ' and 70 otherwise. dSaldo uses the _2 columns the same way. The NIIF branch
                ' starts from sal_0_niif instead of sal_0.
                If dtbConsecutivo.Rows(i)("nat_cue") = "D" Then

                    'Calcula el saldo en la cuenta sin importar el mes
                    dSaldos = dtbConsecutivo.Rows(i)("sal_0") + dtbConsecutivo.Rows(i)("deb_1") - dtbConsecutivo.Rows(i)("cre_1")
                    'calcula el saldo del mes

                    dSaldo = dtbConsecutivo.Rows(i)("sal_0") + dtbConsecutivo.Rows(i)("deb_2") - dtbConsecutivo.Rows(i)("cre_2")
                Else
                    dSaldos = dtbConsecutivo.Rows(i)("sal_0") + dtbConsecutivo.Rows(i)("cre_1") - dtbConsecutivo.Rows(i)("deb_1")
                    dSaldo = dtbConsecutivo.Rows(i)("sal_0") + dtbConsecutivo.Rows(i)("cre_2") - dtbConsecutivo.Rows(i)("deb_2")
                End If
            Else

                If dtbConsecutivo.Rows(i)("nat_cue") = "D" Then
                    'Calcula el saldo en la cuenta sin importar el mes
                    dSaldos = dtbConsecutivo.Rows(i)("sal_0_niif") + dtbConsecutivo.Rows(i)("deb_1") - dtbConsecutivo.Rows(i)("cre_1")
                    'calcula el saldo del mes

                    dSaldo = dtbConsecutivo.Rows(i)("sal_0_niif") + dtbConsecutivo.Rows(i)("deb_2") - dtbConsecutivo.Rows(i)("cre_2")
                Else
                    dSaldos = dtbConsecutivo.Rows(i)("sal_0_niif") + dtbConsecutivo.Rows(i)("cre_1") - dtbConsecutivo.Rows(i)("deb_1")
                    dSaldo = dtbConsecutivo.Rows(i)("sal_0_niif") + dtbConsecutivo.Rows(i)("cre_2") - dtbConsecutivo.Rows(i)("deb_2")
                End If

            End If

            ' Only the class rows with code exactly "4", "5" or "6" set the totals. Rows are
            ' ordered by code, so each class row is read before its sub-accounts. Rows sorted
            ' before "6" therefore carry whatever dblValorMesCostos and dblSaldoCostos held before
            ' row "6" was reached.
            If dtbConsecutivo.Rows(i)(If(rbtno.Checked, "Cod_Cue", "Cod_Cue_niif")) = "4" Then
                dblValorMesIngreso = dSaldo
                dblSaldoIngreso = dSaldos
            End If
            If dtbConsecutivo.Rows(i)(If(rbtno.Checked, "Cod_Cue", "Cod_Cue_niif")) = "5" Then
                dblValorMesGasto = dSaldo
                dblSaldoGasto = dSaldos
            End If
            If dtbConsecutivo.Rows(i)(If(rbtno.Checked, "Cod_Cue", "Cod_Cue_niif")) = "6" Then
                dblValorMesCostos = dSaldo
                dblSaldoCostos = dSaldos
            End If
            ' Accounts whose month balance is zero are skipped even when dSaldos is not. Str
            ' always writes "." as the decimal separator, whatever the regional settings, and the
            ' numbers are sent quoted. Expense columns hold gastos plus costos.
            If dSaldo <> 0 Then
                If rbtno.Checked Then

                    sSql = "INSERT INTO CON_ESTADO_PG " &
                           "(COD_CUE, NOM_CUE, SAL_ANT, SAL_CUE, Val_Mes_Ingreso, Val_Saldo_Ingreso, Val_Mes_Gasto, Val_Saldo_Gasto, MES_EST, ANNO) " &
                           "VALUES('" & dtbConsecutivo.Rows(i)("Cod_Cue") & "','" & Replace(dtbConsecutivo.Rows(i)("Nom_Cue") & "", "'", "''") & "','" _
                                 & Str(dSaldos) & "','" _
                                 & Str(dSaldo) & "','" _
                                 & Str(dblValorMesIngreso) & "','" _
                                 & Str(dblSaldoIngreso) & "','" _
                                 & Str(dblValorMesGasto + dblValorMesCostos) & "','" _
                                 & Str(dblSaldoGasto + dblSaldoCostos) & "','" _
                                 & sMes & "','" _
                                 & g_intAñoActual & "');"
                Else
                    sSql = "INSERT INTO CON_ESTADO_PG " &
                           "(COD_CUE, NOM_CUE, SAL_ANT, SAL_CUE, Val_Mes_Ingreso, Val_Saldo_Ingreso, Val_Mes_Gasto, Val_Saldo_Gasto, MES_EST, ANNO) " &
                           "VALUES('" & dtbConsecutivo.Rows(i)("Cod_Cue_niif") & "','" & Replace(dtbConsecutivo.Rows(i)("Nom_Cue_niif") & "", "'", "''") & "','" _
                                 & Str(dSaldos) & "','" _
                                 & Str(dSaldo) & "','" _
                                 & Str(dblValorMesIngreso) & "','" _
                                 & Str(dblSaldoIngreso) & "','" _
                                 & Str(dblValorMesGasto + dblValorMesCostos) & "','" _
                                 & Str(dblSaldoGasto + dblSaldoCostos) & "','" _
                                 & sMes & "','" _
                                 & g_intAñoActual & "');"
                End If


                f_intSQL(sSql, cn, g_Tran)
            End If
            pgb.Value = i
        Next i
        pgb.Visible = False
        dtbConsecutivo = Nothing
        ' The commit must come before the report query, because the report data is loaded through
        ' g_strConexion and not through the transaction.
        g_Tran.Commit()


        Application.DoEvents()

        Cursor.Current = Cursors.WaitCursor
        Dim frm As frmReporteNet = My.Forms.frmReporteNet
        With frm
            .Text = "Estado Pérdidas y Ganancias"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_Perdidas_Ganancias.rpt")
                ' Crystal formula fields take formula text, so each value is wrapped in single
                ' quotes to become a string literal.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("Encabezado").Text = "'Estado Pérdidas y Ganancias'"
                sSql = "SELECT * FROM CON_ESTADO_PG "
                .SetDataSource(f_dtDataTable(sSql, g_strConexion))
            End With
        End With
        Cursor.Current = Cursors.Arrow
        frm.ShowDialog()
        frm = Nothing
    End Sub



    ''' <summary>
    ''' Runs the profit-and-loss steps in a fixed order. It rebuilds Contabilidad_Aux for
    ''' g_intAñoActual, runs Saldos_Cero and Movimiento_Balance in one transaction and commits. It
    ''' then calls ImprimirEstadoPerdidasGanancias and finally DescargarVar.
    ''' </summary>
    Private Sub Estado_Perdidas_Ganancias()

        ' Unhandled errors raised in the routines called below also land in L0, because this
        ' handler stays active while they run.
        On Error GoTo L0

        g_Tran = cn.BeginTransaction

        Dim strSql As String
        ' The auxiliary table is cleared before the copy, so rows from a previous year or run do
        ' not mix in.
        strSql = "DELETE FROM CONTABILIDAD_AUX;"
        f_intSQL(strSql, cn, g_Tran)

        'Insertar en la tabla auxiliar poss solo se trabaja ella
        If rbtno.Checked Then
            strSql = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad " &
             "WHERE anno_con=" & g_intAñoActual & " AND tradicional = 'S' and cod_cue >='1' ORDER BY cod_cue"
        Else
            strSql = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad " &
            "WHERE anno_con=" & g_intAñoActual & " AND tradicional = 'S' and cod_cue_niif >='1' ORDER BY cod_cue"
        End If
        f_intSQL(strSql, cn, g_Tran)

        ' Saldos_Cero and Movimiento_Balance run inside the same transaction as the copy.
        ' ImprimirEstadoPerdidasGanancias then reads Contabilidad_Aux as they left it.
        Saldos_Cero()
        Movimiento_Balance()

        g_Tran.Commit()

        ImprimirEstadoPerdidasGanancias()

        DescargarVar()

        Exit Sub
L0:
        Dim strMensaje As String = ""

        ' The transaction is rolled back only when f_blnError returns True.
        If f_blnError(strMensaje) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub


    ''' <summary>
    ''' Checks the input with f_blnDatosCorrectos and stores the year and months in shared
    ''' variables. It then runs one report, picked by the flags set on mdiContabilidad.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim blnBase As Boolean = True
        If Not f_blnDatosCorrectos() Then Exit Sub

        g_strVigencia = txtAnno.Text
        g_intAñoActual = CInt(txtAnno.Text)
        ' g_bytMes and dblMesInicio both come from the start-month combo.
        g_bytMes = ItemData(Me.cboMesInicio, Me.cboMesInicio.SelectedIndex)

        dblMesInicio = ItemData(Me.cboMesInicio, Me.cboMesInicio.SelectedIndex)
        dblMesFinal = ItemData(Me.cboMesFin, Me.cboMesFin.SelectedIndex)


        ' blnBase is always True here, so the first True flag decides the report. The CGN chip and
        ' NIIF balance flags both run Reporte_Chip.
        If blnBase And mdiContabilidad.blnBalancePrueba Then
            BalancePrueba()

        ElseIf blnBase And mdiContabilidad.blnBalanceGeneral Then
            BalanceGeneral()
        ElseIf blnBase And mdiContabilidad.blnEstadoPG Then
            Estado_Perdidas_Ganancias()

        ElseIf blnBase And mdiContabilidad.blnCGNChip Then
            Reporte_Chip()
        ElseIf blnBase And mdiContabilidad.blnbalanceniif Then
            Reporte_Chip()

        End If

        ' The form closes after the report, and also when no flag was set.
        Close()

    End Sub


    Private Sub frmSelAnoContraloria_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Resume Next keeps the form loading if the image list lacks "ok" or "prohibido".
        On Error Resume Next
        ' When g_strnormaniif is "N", the NIIF option cannot be chosen.
        If g_strnormaniif = "N" Then

            rbtsi.Enabled = False
        End If
        Me.btnAceptar.Image = frmImg.img.Images.Item("ok")
        Me.btnCancelar.Image = frmImg.img.Images.Item("prohibido")


    On Error GoTo 0
    End Sub

    Private Sub Codigo_Chip(strCod_Cue As String)
        If Len(strCod_Cue) = 1 Then
            strCodigoChip = strCod_Cue
        ElseIf Len(strCod_Cue) = 2 Then
            strCodigoChip = Mid(strCod_Cue, 1, 1) & "." & Mid(strCod_Cue, 2, 1)
        ElseIf Len(strCod_Cue) = 4 Then
            strCodigoChip = Mid(strCod_Cue, 1, 1) & "." & Mid(strCod_Cue, 2, 1) & "." & Mid(strCod_Cue, 3, 2)
        ElseIf Len(strCod_Cue) = 6 Then
            strCodigoChip = Mid(strCod_Cue, 1, 1) & "." & Mid(strCod_Cue, 2, 1) & "." & Mid(strCod_Cue, 3, 2) & "." & Mid(strCod_Cue, 5, 2)
        Else
            strCodigoChip = strCod_Cue
        End If
    End Sub

    ''' <summary>
    ''' Each row with Sum_Valor = 'S' and Sal_Corriente = 'N' adds its value to the rows whose codes are its first 4, 2
    ''' and 1 characters. For example, "19051001" feeds "1905", "19" and "1".
    ''' </summary>
    Private Sub Saldo_No_Corriente()
        Dim strSql As String
        Dim dtsConsecutivo As DataSet
        Dim i As Integer
        Dim sCta As String

        'Borrar el saluod no corriente
        strSql = "UPDATE CON_CGN_CHIP SET Val_Saldo_No_Corriente =0 WHERE Sum_Valor = 'N'"
        ' Total rows (Sum_Valor = 'N') are reset to zero first, so the additions below rebuild
        ' them rather than add onto a previous run's sums. The detail rows keep their own values.
        f_intSQL(strSql, cn, g_Tran)

        strSql = "SELECT * FROM CON_CGN_CHIP WHERE Sum_Valor ='S' AND Sal_Corriente ='N' ORDER BY Cod_Cuenta"

        dtsConsecutivo = f_dsDataSet(strSql, "t", cn, g_Tran)

        Dim dtbConsecutivo As DataTable = dtsConsecutivo.Tables(0)
        ' When no detail rows match, nothing is added and the totals stay at zero.
        If dtbConsecutivo.Rows.Count > 0 Then
            Call ActivaPGB(pgb, dtbConsecutivo.Rows.Count)
            stbTotal.Text = "Saldo No Corriente..."
            Application.DoEvents()
            For i = 0 To dtbConsecutivo.Rows.Count - 1
                'Detallado
                sCta = Mid(dtbConsecutivo.Rows(i)("Cod_Cuenta"), 1, 4)
                ' Each addition is a separate UPDATE within g_Tran. The amount goes through f_Val
                ' and Str and is sent as quoted text.
                strSql = "UPDATE CON_CGN_CHIP SET Val_Saldo_No_Corriente = Val_Saldo_No_Corriente + '" & _
                        Str(f_Val(dtbConsecutivo.Rows(i)("Val_Saldo_No_Corriente"))) & "' WHERE Cod_Cuenta ='" & sCta & "'"
                 f_intSQL(strSql, cn, g_Tran)

                'SubTotal Cuenta
                sCta = Mid(dtbConsecutivo.Rows(i)("Cod_Cuenta"), 1, 2)
                strSql = "UPDATE CON_CGN_CHIP SET Val_Saldo_No_Corriente = Val_Saldo_No_Corriente + '" & _
                        Str(f_Val(dtbConsecutivo.Rows(i)("Val_Saldo_No_Corriente"))) & "' WHERE Cod_Cuenta ='" & sCta & "'"
                f_intSQL(strSql, cn, g_Tran)


                'SubTotal Cuenta
                sCta = Mid(dtbConsecutivo.Rows(i)("Cod_Cuenta"), 1, 1)
                strSql = "UPDATE CON_CGN_CHIP SET Val_Saldo_No_Corriente = Val_Saldo_No_Corriente + '" & _
                        Str(f_Val(dtbConsecutivo.Rows(i)("Val_Saldo_No_Corriente"))) & "' WHERE Cod_Cuenta ='" & sCta & "'"
                 f_intSQL(strSql, cn, g_Tran)
                pgb.Value = i
            Next i
            pgb.Visible = False
        End If
        dtbConsecutivo = Nothing
    End Sub

    ''' <summary>
    ''' For each CON_CGN_CHIP row where both balances are non-zero, it replaces Val_Saldo_Corriente
    ''' with the larger balance minus the smaller. Val_Saldo_No_Corriente is left as it was.
    ''' </summary>
    Private Sub Diferencia_Saldo_Corriente_Saldo_No_Corriente()

        'SubTotal Cuenta
        Dim strSql As String
        Dim dtsConsecutivo As DataSet
        Dim i As Integer

        strSql = "SELECT * FROM CON_CGN_CHIP WHERE Val_Saldo_Corriente <> 0 AND Val_Saldo_No_Corriente <> 0"

        dtsConsecutivo = f_dsDataSet(strSql, "t", cn, g_Tran)

        Dim dtbConsecutivo As DataTable = dtsConsecutivo.Tables(0)
        If dtbConsecutivo.Rows.Count > 0 Then
            Call ActivaPGB(pgb, dtbConsecutivo.Rows.Count)
            stbTotal.Text = "Direfencia Saldo No Corriente..."
            Application.DoEvents()
            For i = 0 To dtbConsecutivo.Rows.Count - 1
                Dim sCorriente As Double = pg.f_dblNulo(dtbConsecutivo.Rows(i)("Val_Saldo_Corriente"))
                Dim sNoCorriente As Double = pg.f_dblNulo(dtbConsecutivo.Rows(i)("Val_Saldo_No_Corriente"))

                ' With a current balance of 300 and a non-current balance of 120, the current
                ' balance becomes 180. With 100 and 250, it becomes 150, so the stored result is
                ' never negative.
                If sCorriente > sNoCorriente Then
                    strSql = "UPDATE CON_CGN_CHIP SET Val_Saldo_Corriente ='" & Str(f_Val(pg.f_dblNulo(dtbConsecutivo.Rows(i)("Val_Saldo_Corriente")) - pg.f_dblNulo(dtbConsecutivo.Rows(i)("Val_Saldo_No_Corriente")))) & "' WHERE Cod_Cuenta ='" & dtbConsecutivo.Rows(i)("Cod_Cuenta") & "'"
                    f_intSQL(strSql, cn, g_Tran)
                Else
                    strSql = "UPDATE CON_CGN_CHIP SET Val_Saldo_Corriente ='" & Str(f_Val(pg.f_dblNulo(dtbConsecutivo.Rows(i)("Val_Saldo_No_Corriente")) - pg.f_dblNulo(dtbConsecutivo.Rows(i)("Val_Saldo_Corriente")))) & "' WHERE Cod_Cuenta ='" & dtbConsecutivo.Rows(i)("Cod_Cuenta") & "'"
                    f_intSQL(strSql, cn, g_Tran)
                End If
                pgb.Value = i
            Next i
            pgb.Visible = False
        End If
        dtbConsecutivo = Nothing
    End Sub

End Class
