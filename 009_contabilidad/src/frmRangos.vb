' Collects a date range and, on acceptance, runs one of several accounting outputs chosen by
' boolean flags on this form and on mdiContabilidad. Report outputs first rebuild a scratch table
' (CON_AUXILIARES, CONTABILIDAD_AUX, CON_ESTADO_CAJ_BAN) in a transaction on the shared connection
' cn and the global g_Tran. They then load an .rpt file into frmReporteNet.g_Reporte, bind data
' read through g_strConexion and show it modally. Indicator outputs run one aggregate query and
' store its value through actualizar_graficas. The radio button rbtno picks the traditional chart
' (cod_cue, tradicional 'S') and its alternative picks the NIIF columns; FormClosed clears the
' flags for the next opening.
Option Explicit On

Public Class frmRangos
    Private dFechaIni, dFechaFin As Date
    ''' <summary>
    ''' Per-account accumulators of ImprimirEstadoCajaBancos. They are fields, so each loop pass
    ''' must zero them before use, or the previous account's figures would carry over.
    ''' </summary>
    Private dblSaldos, dblDebito, dblCredito, dblDebitoAnterior, dblCreditoAnterior As Double
    ''' <summary>
    ''' Opening balance of the account being processed in Saldo_Inicial_Auxiliar; it is zeroed at
    ''' the start of every account.
    ''' </summary>
    Private dblSaldoInicialAuxiliar As Double

    ''' <summary>
    ''' btnAceptar_Click tests these in a fixed order and the first true one wins. FormClosed clears
    ''' only blnImpAuxiliaresConta, blnImpAuxIngCaja, blnImpCompDiario and blnImpEstadoCajBan of
    ''' this group.
    ''' </summary>
    Friend blnImpContabilidadAuxiliar As Boolean = False
    Friend blnVerMovimientoPlanContable As Boolean = False
    Friend blnVerMovimientoPresupuesto As Boolean = False
    Friend blnImpAuxiliaresConta As Boolean = False
    Friend blnImpAuxIngCaja As Boolean = False
    Friend blnImpCompDiario As Boolean = False
    Friend blnEstadoCajaBancos As Boolean = False
    Friend blnImpEstadoCajBan As Boolean = False

    ''' <summary>
    ''' btnAceptar_Click tests the mdiContabilidad flags of the same names, which FormClosed clears.
    ''' </summary>
    Friend blnclienterepite As Boolean = False
    Friend blnventaproductos As Boolean = False
    Friend blncantidadproductos As Boolean = False
    Friend blnvendedorproductos As Boolean = False
    Friend blnmarcasproductos As Boolean = False
    Friend blnrotaciondeinventarios As Boolean = False
    Friend blncarteraedades As Boolean = False
    Friend blnproduccion As Boolean = False
    Friend blnreduccioncostos As Boolean = False
    Friend blncompetencias As Boolean = False
    Friend blnrotacionpersonal As Boolean = False

    ''' <summary>
    ''' Clears the dispatch flags so the next use of the dialog does not run an output chosen by an
    ''' earlier caller. A flag left true would take precedence in btnAceptar_Click's ElseIf chain.
    ''' </summary>
    Private Sub frmRangos_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '============================================
        'Objetivo:Libera recursos del formulario 
        '============================================
        blnPantalla = False
        blnImpAuxiliaresConta = False
        blnImpAuxIngCaja = False
        blnImpCompDiario = False
        blnImpEstadoCajBan = False

        ' Also clears blnrentabilidad, blnrecuperacioncartera and blnreduccioncxp, which
        ' btnAceptar_Click tests even though this class declares no fields of those names.
        With mdiContabilidad
            .blnclienterepite = False
            .blnventaproductos = False
            .blncantidadproductos = False
            .blnvendedorproductos = False
            .blnmarcasproductos = False
            .blnrotaciondeinventarios = False
            .blncarteraedades = False
            .blnproduccion = False
            .blnreduccioncostos = False
            .blncompetencias = False
            .blnrotacionpersonal = False
            .blnrentabilidad = False : .blnrecuperacioncartera = False : .blnreduccioncxp = False
        End With

        ' The form is disposed on every close, whether by Cancel or by any branch of
        ' btnAceptar_Click, so its controls and field values do not survive to a later opening.
        Me.Dispose()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Unlike the other auxiliary reports, this one does not rebuild CON_AUXILIARES. It filters
    ''' whatever the last Auxiliares or Auxiliares_Caja run left there, by the account selected in
    ''' frmPlanContable and by the dates. The progress bar shows fixed steps rather than measured
    ''' work.
    ''' </summary>
    Private Sub Imprimir_Auxiliar_Contabilidad()
        '================================================================
        'Objetivo:Consulta los auxiliares por fechas
        '================================================================
        Dim strSQL As String = ""

        '---Barra de progreso
        Me.pgb.Maximum = 50
        ' A fixed 35 of 50 (70 %) while the query runs, moved to 50 just before the report opens.
        Me.pgb.Value = 35
        Me.pgb.Visible = True

        Try
            With frmReporteNet
                Cursor.Current = Cursors.WaitCursor
                .Text = "Auxiliares de Contabilidad por Fecha"

                '---se liga al archivo que tiene el diseño del reporte
                With .g_Reporte
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Auxiliares_Fecha.rpt")
                    ' Formula field text is a report formula, so each value is wrapped in single
                    ' quotes to become a text literal.
                    .DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                    .DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                    .DataDefinition.FormulaFields.Item("Fecha_Inicial").Text = "'" & Format(CDate(Me.mskFecIni.Text), "dd/MMM/yyyy") & "'"
                    .DataDefinition.FormulaFields.Item("Fecha_Final").Text = "'" & Format(CDate(Me.mskFecFin.Text), "dd/MMM/yyyy") & "'"
                    ' Overwrites the Fecha_Inicial value set two lines above, so the report shows
                    ' "Desde <start> Hasta <end>" in that field, with month names in full.
                    .DataDefinition.FormulaFields.Item("Fecha_Inicial").Text = "'" & "Desde " & Format(CDate(Me.mskFecIni.Text), "dd-MMMM-yyyy") & "   Hasta " & Format(CDate(Me.mskFecFin.Text), "dd-MMMM-yyyy") & "'"


                    ' CurrentRow of frmPlanContable's grid must be set. If it is Nothing, the
                    ' access throws and the Catch below reports it through f_blnError.
                    With frmPlanContable.dgvPlanContable
                        ' Both BETWEEN bounds are inclusive, so movements dated on the start day
                        ' and on the end day are included. Rows come out in date order for the
                        ' report.
                        strSQL = "SELECT * FROM Con_Auxiliares " & _
                                    "WHERE cod_cuenta='" & f_strTextoSQL(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' AND " & _
                                            "FEC_ENCABEZADO BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & _
                                            f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' " & _
                                            " ORDER BY Fec_Encabezado"

                    End With


                    ' The data is read through the connection string g_strConexion, not through
                    ' cn/g_Tran, and no transaction is opened in this method.
                    .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
                End With
                Cursor.Current = Cursors.Arrow

                '---Presenta el reporte
                Me.pgb.Value = 50
                ' ShowDialog blocks until the report window closes; only then is the progress bar
                ' hidden.
                .ShowDialog()
            End With
            Me.pgb.Visible = False

        Catch ex As Exception
            ' The error is reported and swallowed, so btnAceptar_Click still goes on to close the
            ' dialog.
            f_blnError("")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds CON_AUXILIARES for every account moved in the range and then reports the whole
    ''' table. An exception rethrown by Auxiliares lands in this Catch and stops the report from
    ''' loading.
    ''' </summary>
    Private Sub Imprimir_Auxiliares()
        '================================================================
        'Objetivo:Consulta los auxiliares por fechas
        '================================================================
        Dim strSQL As String = ""

        Try
            With frmReporteNet
                Cursor.Current = Cursors.WaitCursor
                .Text = "Auxiliares de Contabilidad por Fecha"

                ' Must run before SetDataSource: it deletes, refills and commits the table, and
                ' the report reads it afterwards through a separate connection string, so only
                ' committed rows are seen.
                Auxiliares()

                '---se liga al archivo que tiene el diseño del reporte
                With .g_Reporte
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Auxiliares_Fecha.rpt")
                    .DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                    .DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                    .DataDefinition.FormulaFields.Item("Fecha_Inicial").Text = "'" & f_dtmFecha(Me.mskFecIni.Text, True) & "'"
                    .DataDefinition.FormulaFields.Item("Fecha_Final").Text = "'" & f_dtmFecha(Me.mskFecFin.Text, True) & "'"

                    ' No date filter is needed here, because Auxiliares already kept only the
                    ' movements of the range.
                    strSQL = "SELECT * FROM Con_Auxiliares  ORDER BY Fec_Encabezado"

                    .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
                End With
                Cursor.Current = Cursors.Arrow

                '---Presenta el reporte
                .ShowDialog()
            End With
        Catch ex As Exception
            f_blnError("")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the shared scratch table CON_AUXILIARES inside one transaction: wipe it, copy the
    ''' movements in the range, then fill the opening balances. Every run replaces what any earlier
    ''' report left there. On error the transaction is rolled back and the error goes to the caller.
    ''' </summary>
    Private Sub Auxiliares()
        ' Every later failure, including the Commit, jumps to salir, where the transaction is
        ' undone and the error is rethrown.
        On Error GoTo salir

        ' g_Tran is global. Saldo_Inicial_Auxiliar reads and writes through it, so it has to be
        ' opened here before that call.
        g_Tran = cn.BeginTransaction

        ' Because the delete is inside the transaction, a rollback brings back the previous
        ' contents of the table.
        SqlS.f_intSQL("DELETE FROM CON_AUXILIARES", cn, g_Tran)

        ' Both branches fill the same Cod_Cuenta/Nom_Cuenta columns, so Saldo_Inicial_Auxiliar and
        ' the report need not know which chart was chosen. Only the source columns and the
        ' tradicional filter differ.
        If Me.rbtno.Checked = True Then
            ' INSERT ... SELECT maps columns by position: Num_Enc to Num_Encabezado, Cod_Tmc to
            ' Cod_Movimiento, Des_Enc to Des_Movimiento, and so on. Nat_Cuenta and Sal_Inicial are
            ' not filled here; Saldo_Inicial_Auxiliar sets them afterwards.
            Dim ds2 = SqlS.f_dsDataSet("INSERT INTO CON_AUXILIARES(Num_Encabezado, Fec_Encabezado, Cod_Movimiento, " & _
                                        "Des_Movimiento, " & _
                                        "Cod_Cuenta, " & _
                                        "Nom_Cuenta, " & _
                                        "Deb_Detalle, " & _
                                        "Cre_Detalle, " & _
                                        "Cod_Tercero, " & _
                                        "Nit_Tercero, " & _
                                        "Nom_Tercero) " & _
                                        "SELECT " & _
                                        "Num_Enc, " & _
                                        "Fec_Enc, " & _
                                        "Cod_Tmc, " & _
                                        "Des_Enc, " & _
                                        "Cod_Cue, " & _
                                        "Nom_Cue, " & _
                                        "Deb_Det, " & _
                                        "Cre_Det, " & _
                                        "Cod_Ter, " & _
                                        "Nit_Ter," & _
                                        "Nom_Ter " & _
                                        "FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                                        "WHERE Fec_Enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' and tradicional = 'S' ORDER BY Num_Enc, Fec_Enc", "t", cn, g_Tran)

        Else
            ' NIIF branch: the account code and name come from the _niif columns, and there is no
            ' tradicional filter, so every movement of the range in the view is copied.
            Dim ds2 = SqlS.f_dsDataSet("INSERT INTO CON_AUXILIARES(Num_Encabezado, Fec_Encabezado, Cod_Movimiento, " & _
                                        "Des_Movimiento, " & _
                                        "Cod_Cuenta, " & _
                                        "Nom_Cuenta, " & _
                                        "Deb_Detalle, " & _
                                        "Cre_Detalle, " & _
                                        "Cod_Tercero, " & _
                                        "Nit_Tercero, " & _
                                        "Nom_Tercero) " & _
                                        "SELECT " & _
                                        "Num_Enc, " & _
                                        "Fec_Enc, " & _
                                        "Cod_Tmc, " & _
                                        "Des_Enc, " & _
                                        "Cod_Cue_niif, " & _
                                        "Nom_Cue_niif, " & _
                                        "Deb_Det, " & _
                                        "Cre_Det, " & _
                                        "Cod_Ter, " & _
                                        "Nit_Ter," & _
                                        "Nom_Ter " & _
                                        "FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                                        "WHERE Fec_Enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' ORDER BY Num_Enc, Fec_Enc", "t", cn, g_Tran)
        End If
        ' Runs inside the still-open transaction, so its reads of CON_AUXILIARES through cn/g_Tran
        ' see the rows just inserted.
        Saldo_Inicial_Auxiliar()
        g_Tran.Commit()

        ' Without this exit, normal flow would fall into salir and undo and rethrow after a
        ' successful commit.
        Exit Sub
salir:

        ' The exception is captured before DeshacerTransaccion runs, so the error rethrown is the
        ' original one, whatever that call does to Err.
        Dim exAuxiliares As Exception = Err.GetException()
        SqlS.DeshacerTransaccion(g_Tran)
        ' Goes to the caller's Try (Imprimir_Auxiliares or Imprimir_Auxiliar_Caja), which reports
        ' it.
        Throw exAuxiliares

    End Sub
    ''' <summary>
    ''' For each distinct account in CON_AUXILIARES, this works out the balance on the start date
    ''' and stamps it, together with the account's nature, on all of that account's rows. The
    ''' balance is the year's opening Sal_0 (or Sal_0_niif) plus the year's movements up to the day
    ''' before the start date, signed by nature. Example: Sal_0 1000, debits 300 and credits 100
    ''' between 1 January and 14 March, start 15 March: nature D gives 1000+300-100 = 1200, any
    ''' other nature gives 1000+100-300 = 800.
    ''' </summary>
    Private Sub Saldo_Inicial_Auxiliar()

        ' GROUP BY yields one row per account. The query runs in g_Tran, so it sees the
        ' uncommitted inserts made by the caller.
        With SqlS.f_dsDataSet("SELECT Cod_Cuenta FROM CON_AUXILIARES GROUP BY Cod_Cuenta", "t", cn, g_Tran)

            pgb.Value = 0
            ' With no accounts the maximum is 0 and the loop body never runs. Otherwise the bar's
            ' value reaches at most Count-1.
            Me.pgb.Maximum = .Tables(0).Rows.Count
            Me.pgb.Visible = True

            For intCont As Integer = 0 To .Tables(0).Rows.Count - 1
                dblSaldoInicialAuxiliar = 0
                Dim dtVariable As DataTable
                If Me.rbtno.Checked = True Then
                    ' The year row is looked up through g_strConexion, outside the transaction.
                    ' The opening base always comes from the start date's year, even when the
                    ' range reaches into a later year.
                    dtVariable = SqlS.f_dtDataTable("SELECT * FROM CONTABILIDAD WHERE Cod_Cue ='" & f_strTextoSQL(.Tables(0).Rows(intCont).Item("Cod_Cuenta")) & "' AND " & _
                                                                                      "tradicional = '" & "S" & " ' AND " & _
                                                                                      "anno_con ='" & Year(CDate(Me.mskFecIni.Text)) & "'", g_strConexion)
                Else
                    ' NIIF lookup: matches on cod_cue_niif and the niif flag instead of cod_cue
                    ' and tradicional.
                    dtVariable = SqlS.f_dtDataTable("SELECT * FROM CONTABILIDAD WHERE cod_cue_niif ='" & f_strTextoSQL(.Tables(0).Rows(intCont).Item("Cod_Cuenta")) & "' AND " & _
                                                                                      "niif = '" & "S" & " ' AND " & _
                                                                                      "anno_con ='" & Year(CDate(Me.mskFecIni.Text)) & "'", g_strConexion)
                End If
                ' With no CONTABILIDAD row for the account and year, no UPDATE is made, so that
                ' account's rows keep Nat_Cuenta and Sal_Inicial as the insert left them.
                If dtVariable.Rows.Count > 0 Then
                    ' A start on 1 January has no earlier movements in the same year, so the
                    ' opening balance is Sal_0 itself.
                    If Month(CDate(Me.mskFecIni.Text)) = 1 And DateAndTime.Day(CDate(Me.mskFecIni.Text)) = 1 Then
                        If Me.rbtno.Checked = True Then
                            ' If several CONTABILIDAD rows match, only the first one is used.
                            dblSaldoInicialAuxiliar = dtVariable.Rows(0).Item("Sal_0")
                        Else
                            dblSaldoInicialAuxiliar = dtVariable.Rows(0).Item("Sal_0_niif")
                        End If
                    Else
                        ' Sums the year's movements before the start date. Example: start 15 March
                        ' 2024 gives fec_enc <= '2024-03-14' AND YEAR(fec_enc) = '2024', so the
                        ' window runs from 1 January to 14 March.
                        Dim dtMovimientos As DataSet
                        If Me.rbtno.Checked = True Then
                            dtMovimientos = SqlS.f_dsDataSet("SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                                                             "FROM view_con_encabezado_detalle WHERE cod_cue ='" & f_strTextoSQL(.Tables(0).Rows(intCont).Item("cod_cuenta")) & "' " & _
                                                             "AND fec_enc <= '" & Format(DateAdd(DateInterval.Day, -1, CDate(Me.mskFecIni.Text)), "yyyy-MM-dd") & "' " & _
                                                             "AND YEAR(fec_enc) ='" & Year(CDate(Me.mskFecIni.Text)) & "' and " & _
                                                             "tradicional = '" & "S" & "' " & _
                                                             "GROUP BY cod_cue", _
                                                             "t", cn, g_Tran)
                        Else
                            ' NIIF variant: groups on cod_cue_niif and has no tradicional filter.
                            dtMovimientos = SqlS.f_dsDataSet("SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                                                             "FROM view_con_encabezado_detalle WHERE cod_cue_niif ='" & f_strTextoSQL(.Tables(0).Rows(intCont).Item("cod_cuenta")) & "' " & _
                                                             "AND fec_enc <= '" & Format(DateAdd(DateInterval.Day, -1, CDate(Me.mskFecIni.Text)), "yyyy-MM-dd") & "' " & _
                                                             "AND YEAR(fec_enc) ='" & Year(CDate(Me.mskFecIni.Text)) & "' " & _
                                                             "GROUP BY cod_cue_niif", _
                                                             "t", cn, g_Tran)
                        End If

                        ' Filtering on one account and grouping by it gives zero or one row. Zero
                        ' means no movement before the start date that year, so the opening Sal_0
                        ' stands unchanged.
                        If dtMovimientos.Tables(0).Rows.Count > 0 Then

                            ' Only "D" is treated as debit nature, with debits raising the
                            ' balance. Any other value takes the credit-nature formula.
                            If dtVariable.Rows(0).Item("nat_cue") = "D" Then
                                If Me.rbtno.Checked = True Then
                                    dblSaldoInicialAuxiliar = dtVariable.Rows(0).Item("sal_0") + dtMovimientos.Tables(0).Rows(0).Item("debito") - dtMovimientos.Tables(0).Rows(0).Item("credito")
                                Else
                                    dblSaldoInicialAuxiliar = dtVariable.Rows(0).Item("sal_0_niif") + dtMovimientos.Tables(0).Rows(0).Item("debito") - dtMovimientos.Tables(0).Rows(0).Item("credito")
                                End If
                            Else
                                If Me.rbtno.Checked = True Then
                                    dblSaldoInicialAuxiliar = dtVariable.Rows(0).Item("sal_0") + dtMovimientos.Tables(0).Rows(0).Item("credito") - dtMovimientos.Tables(0).Rows(0).Item("debito")
                                Else
                                    dblSaldoInicialAuxiliar = dtVariable.Rows(0).Item("sal_0_niif") + dtMovimientos.Tables(0).Rows(0).Item("credito") - dtMovimientos.Tables(0).Rows(0).Item("debito")
                                End If
                            End If
                        Else
                            If Me.rbtno.Checked = True Then
                                dblSaldoInicialAuxiliar = dtVariable.Rows(0).Item("sal_0")
                            Else
                                dblSaldoInicialAuxiliar = dtVariable.Rows(0).Item("sal_0_niif")
                            End If
                        End If

                    End If
                    ' Updates every row of the account, so each movement row carries the same
                    ' opening balance and nature. Str always writes a period as decimal separator,
                    ' with a leading space for values that are not negative.
                    SqlS.f_intSQL("UPDATE CON_AUXILIARES SET Nat_Cuenta ='" & f_strTextoSQL(dtVariable.Rows(0).Item("Nat_Cue")) & "', " & _
                                  "Sal_Inicial ='" & Str(dblSaldoInicialAuxiliar) & "' " & _
                                  "WHERE Cod_Cuenta ='" & f_strTextoSQL(.Tables(0).Rows(intCont).Item("Cod_Cuenta")) & "'", cn, g_Tran)

                End If
                ' Counts accounts rather than rows, so the bar tracks the distinct accounts in
                ' CON_AUXILIARES.
                pgb.Value = intCont
            Next intCont
            pgb.Visible = False
        End With

    End Sub
    ''' <summary>
    ''' Same flow as Imprimir_Auxiliares, but the table is rebuilt by Auxiliares_Caja, which
    ''' restricts the account codes, and is shown with Con_Auxiliares_Caja.rpt.
    ''' </summary>
    Private Sub Imprimir_Auxiliar_Caja()
        '================================================================
        'Objetivo:Consulta los auxiliares por fechas
        '================================================================
        Dim strSQL As String = ""

        Try
            With frmReporteNet
                Cursor.Current = Cursors.WaitCursor
                .Text = "Auxiliares de Caja por Fecha"

                Auxiliares_Caja()

                '---se liga al archivo que tiene el diseño del reporte
                With .g_Reporte
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Auxiliares_Caja.rpt")
                    .DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                    .DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                    .DataDefinition.FormulaFields.Item("Fecha_Inicial").Text = "'" & Format(CDate(Me.mskFecIni.Text), "dd/MMM/yyyy") & "'"
                    .DataDefinition.FormulaFields.Item("Fecha_Final").Text = "'" & Format(CDate(Me.mskFecFin.Text), "dd/MMM/yyyy") & "'"

                    ' The whole table is read; Auxiliares_Caja has already limited it by date and
                    ' account code.
                    strSQL = "SELECT * FROM Con_Auxiliares  ORDER BY Fec_Encabezado"
                    .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
                End With
                Cursor.Current = Cursors.Arrow

                '---Presenta el reporte
                .ShowDialog()
            End With
        Catch ex As Exception
            f_blnError("")
        End Try
    End Sub
    ''' <summary>
    ''' Same transaction, rollback and rethrow shape as Auxiliares, and it writes the same
    ''' CON_AUXILIARES table. Whichever of the two ran last decides what
    ''' Imprimir_Auxiliar_Contabilidad later finds there.
    ''' </summary>
    Private Sub Auxiliares_Caja()
        On Error GoTo salir

        g_Tran = cn.BeginTransaction

        SqlS.f_intSQL("DELETE FROM CON_AUXILIARES", cn, g_Tran)

        If Me.rbtno.Checked = True Then
            ' In BETWEEN the '%' is an ordinary character, not a wildcard. A code is kept when its
            ' text sorts between the two bounds under the column's collation, and the date range
            ' also applies.
            Dim ds2 = SqlS.f_dsDataSet("INSERT INTO CON_AUXILIARES(Num_Encabezado, Fec_Encabezado, Cod_Movimiento, " & _
                                        "Des_Movimiento, " & _
                                        "Cod_Cuenta, " & _
                                        "Nom_Cuenta, " & _
                                        "Deb_Detalle, " & _
                                        "Cre_Detalle, " & _
                                        "Cod_Tercero, " & _
                                        "Nit_Tercero, " & _
                                        "Nom_Tercero) " & _
                                        "SELECT " & _
                                        "Num_Enc, " & _
                                        "Fec_Enc, " & _
                                        "Cod_Tmc, " & _
                                        "Des_Enc, " & _
                                        "Cod_Cue, " & _
                                        "Nom_Cue, " & _
                                        "Deb_Det, " & _
                                        "Cre_Det, " & _
                                        "Cod_Ter, " & _
                                        "Nit_Ter," & _
                                        "Nom_Ter " & _
                                        "FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                                        "WHERE Cod_Cue BETWEEN '1105%' AND '1105999999999999' AND Fec_Enc Between '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' and tradicional = 'S' ORDER BY Num_Enc, Fec_Enc", "t", cn, g_Tran)
        Else
            ' NIIF variant: the code bounds are applied to Cod_Cue_niif, and there is no
            ' tradicional filter.
            Dim ds2 = SqlS.f_dsDataSet("INSERT INTO CON_AUXILIARES(Num_Encabezado, Fec_Encabezado, Cod_Movimiento, " & _
                                        "Des_Movimiento, " & _
                                        "Cod_Cuenta, " & _
                                        "Nom_Cuenta, " & _
                                        "Deb_Detalle, " & _
                                        "Cre_Detalle, " & _
                                        "Cod_Tercero, " & _
                                        "Nit_Tercero, " & _
                                        "Nom_Tercero) " & _
                                        "SELECT " & _
                                        "Num_Enc, " & _
                                        "Fec_Enc, " & _
                                        "Cod_Tmc, " & _
                                        "Des_Enc, " & _
                                        "Cod_Cue_niif, " & _
                                        "Nom_Cue_niif, " & _
                                        "Deb_Det, " & _
                                        "Cre_Det, " & _
                                        "Cod_Ter, " & _
                                        "Nit_Ter," & _
                                        "Nom_Ter " & _
                                        "FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                                        "WHERE Cod_Cue_niif BETWEEN '1105%' AND '1105999999999999' AND Fec_Enc Between '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' ORDER BY Num_Enc, Fec_Enc", "t", cn, g_Tran)
        End If
        ' Opening balances are computed exactly as for the general auxiliaries, for the accounts
        ' this insert kept.
        Saldo_Inicial_Auxiliar()
        ' Commit comes only after the balances are stamped, so a failure in either step leaves the
        ' earlier table contents in place.
        g_Tran.Commit()

        Exit Sub
salir:

        Dim exAuxiliares As Exception = Err.GetException()
        SqlS.DeshacerTransaccion(g_Tran)
        Throw exAuxiliares

    End Sub


    ''' <summary>
    ''' Reads the view directly, with no scratch table and no transaction. rbtno is not consulted,
    ''' so every row of the range is passed, ordered by account name.
    ''' </summary>
    Private Sub Imprimir_Comprobante_Diario()
        '================================================================
        'Objetivo:Consulta los comprobantes de diario
        '================================================================
        Dim strSQL As String = ""

        Try
            With frmReporteNet
                Cursor.Current = Cursors.WaitCursor
                .Text = "Comprobantes de Diario"

                '---se liga al archivo que tiene el diseño del reporte
                With .g_Reporte
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Diario.rpt")
                    .DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                    .DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                    ' Only the start date is printed in the heading; the end date bounds the query
                    ' but does not appear in this field.
                    .DataDefinition.FormulaFields.Item("Encabezado").Text = "'COMPROBANTES DE DIARIO DESDE " & Format(CDate(Me.mskFecIni.Text), "dd-MMMM-yyyy") & "'"
                    strSQL = "SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE FEC_ENC BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "'  ORDER BY nom_cue"
                    .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
                End With
                Cursor.Current = Cursors.Arrow

                '---Presenta el reporte
                .ShowDialog()
            End With

        Catch ex As Exception
            ' The error is reported and not rethrown, so the dialog still closes afterwards.
            f_blnError("")
        End Try
    End Sub


    ''' <summary>
    ''' If either date does not parse, the empty branches do nothing and the dialog stays open. A
    ''' start date after the end date shows a message and returns focus. Otherwise the dates are
    ''' stored and exactly one output runs, picked by the first true flag in the ElseIf chain; each
    ''' branch then closes the form, which fires FormClosed and clears the flags.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        'lo cree por que me falta el evento del enter que se aplica en cada fecha

        Dim blnOk As Boolean = True
        ' IsDate is checked before any CDate call, so CDate below never sees text that cannot be
        ' parsed.
        If IsDate(Me.mskFecIni.Text) = False Then

        ElseIf IsDate(Me.mskFecFin.Text) = False Then

        ElseIf CDate(Me.mskFecIni.Text) > CDate(Me.mskFecFin.Text) Then

            MsgBox("La fecha inicial no puede ser mayor que la fecha final.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Me.mskFecIni.Focus()

        Else

            ' These must be stored before dispatch, because GuardarIndicador and
            ' ImprimirEstadoCajaBancos read them.
            dFechaIni = CDate(Me.mskFecIni.Text)
            dFechaFin = CDate(Me.mskFecFin.Text)

            'se asigna la fecha para buscar
            g_intAñoActual = Year(CDate(Me.mskFecFin.Text))
            ' Taken from the end date. Example: 15 January to 10 March gives g_bytMes = 3, the
            ' month under which GuardarIndicador files its value. ImprimirEstadoCajaBancos later
            ' overwrites it with the start month.
            g_bytMes = CByte(Month(CDate(Me.mskFecFin.Text)))

            ' Order matters: this form's print flags come first, then the MDI cash-and-bank flag,
            ' then the two extract forms, then the MDI indicator flags.
            If blnImpContabilidadAuxiliar = True Then
                Imprimir_Auxiliar_Contabilidad()
                Me.Close()

            ElseIf blnImpAuxiliaresConta = True Then
                Imprimir_Auxiliares()
                Me.Close()
            ElseIf blnImpAuxIngCaja = True Then
                Imprimir_Auxiliar_Caja()
                Me.Close()
            ElseIf blnImpCompDiario = True Then
                Imprimir_Comprobante_Diario()
                Me.Close()
            ElseIf blnEstadoCajaBancos = True Then
                EstadoCajaBancos()
                Me.Close()
            ElseIf blnOk = True And mdiContabilidad.blnEstadoCajaBancos = True Then
                EstadoCajaBancos()
                Me.Close()

            ElseIf blnVerMovimientoPlanContable = True Then
                ' Processes pending window messages before the modal extract form opens. That form
                ' reads the range itself; nothing is passed to it here.
                Application.DoEvents()
                'se muestra el formulario que presenta el EXTRACTO
                frmVerMovConta.ShowDialog()
                Me.Close()
            ElseIf blnVerMovimientoPresupuesto = True Then
                Application.DoEvents()
                'se muestra el formulario que presenta los movimientos de presupuesto
                frmVerMovPresupuesto.ShowDialog()
                Me.Close()
            ElseIf mdiContabilidad.blnclienterepite = True Then
                Application.DoEvents()
                enviarfechas()
                Me.Close()
            ElseIf mdiContabilidad.blnventaproductos = True Then
                Application.DoEvents()
                enviarfechas1()
                Me.Close()
            ElseIf mdiContabilidad.blncantidadproductos = True Then
                Application.DoEvents()
                enviarfechas2()
                Me.Close()
            ElseIf mdiContabilidad.blnvendedorproductos = True Then
                Application.DoEvents()
                enviarfechas3()
                Me.Close()
            ElseIf mdiContabilidad.blnmarcasproductos = True Then
                Application.DoEvents()
                enviarfechas5()
                Me.Close()
            ElseIf mdiContabilidad.blnrentabilidad = True Then
                Application.DoEvents()
                enviarfechas11()
                Me.Close()
            ElseIf mdiContabilidad.blnrecuperacioncartera = True Then
                Application.DoEvents()
                enviarfechas12()
                Me.Close()
            ElseIf mdiContabilidad.blnreduccioncxp = True Then
                Application.DoEvents()
                enviarfechas10()
                Me.Close()
            ElseIf mdiContabilidad.blnrotaciondeinventarios = True Then
                Application.DoEvents()
                enviarfechas18()
                Me.Close()
            ElseIf mdiContabilidad.blncarteraedades = True Then
                Application.DoEvents()
                enviarfechas16()
                Me.Close()
            ElseIf mdiContabilidad.blnproduccion = True Then
                Application.DoEvents()
                enviarfechas17()
                Me.Close()
            ElseIf mdiContabilidad.blnreduccioncostos = True Then
                Application.DoEvents()
                enviarfechas15()
                Me.Close()
            ElseIf mdiContabilidad.blncompetencias = True Then
                Application.DoEvents()
                enviarfechas20()
                Me.Close()
            ElseIf mdiContabilidad.blnrotacionpersonal = True Then
                Application.DoEvents()
                enviarfechas22()
                Me.Close()
            End If
        End If
    End Sub


    Private Sub frmRangos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing image key, or any other error in this handler, is skipped so the form still
        ' loads.
        On Error Resume Next

        ' When g_strnormaniif is "N", the NIIF option cannot be chosen, so every rbtno test in
        ' this class takes the traditional branch unless rbtsi was already checked.
        If g_strnormaniif = "N" Then
            rbtsi.Enabled = False
        End If

        Me.btnAceptar.Image = frmImg.img.Images("ok")
        Me.btnCancelar.Image = frmImg.img.Images("prohibido")

        ' Restores normal error raising for the rest of the procedure.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Runs in two transactions. The first copies the CONTABILIDAD rows of the account-code range,
    ''' for every year from the start year to the end year, into CONTABILIDAD_AUX and commits.
    ''' ImprimirEstadoCajaBancos then builds CON_ESTADO_CAJ_BAN in a second transaction, and the
    ''' report reads that table. This method has no error handler of its own.
    ''' </summary>
    Private Sub EstadoCajaBancos()
        Application.DoEvents()
        g_Tran = cn.BeginTransaction

        Dim sSQL As String = "DELETE FROM CONTABILIDAD_AUX;"
        SqlS.f_intSQL(sSQL, cn, g_Tran)

        If Me.rbtno.Checked = True Then
            ' SELECT * into Contabilidad_Aux without a column list requires both tables to have
            ' the same columns in the same order. The year and code bounds are compared as text.
            sSQL = "INSERT INTO Contabilidad_Aux " & _
                    "SELECT * FROM Contabilidad WHERE anno_con BETWEEN '" & Year(CDate(Me.mskFecIni.Text)) & "' AND '" & _
                    Year(CDate(Me.mskFecFin.Text)) & "' AND tradicional = 'S ' AND cod_cue BETWEEN '1105' AND '112599999999' ORDER BY cod_cue"
        Else
            ' NIIF variant: the code range applies to cod_cue_niif, and there is no tradicional
            ' filter.
            sSQL = "INSERT INTO Contabilidad_Aux " & _
                   "SELECT * FROM Contabilidad WHERE anno_con BETWEEN '" & Year(CDate(Me.mskFecIni.Text)) & "' AND '" & _
                   Year(CDate(Me.mskFecFin.Text)) & "' AND cod_cue_niif BETWEEN '1105' AND '112599999999' ORDER BY cod_cue_niif"

        End If

        SqlS.f_intSQL(sSQL, cn, g_Tran)

        ' Must commit before ImprimirEstadoCajaBancos, which opens a new transaction on the same
        ' cn; a SqlConnection accepts only one pending transaction at a time.
        g_Tran.Commit()

        ImprimirEstadoCajaBancos()

        Cursor.Current = Cursors.WaitCursor

        With frmReporteNet
            .Text = "Estado de Caja y Bancos"

            '---se liga al archivo que tiene el diseño del reporte
            With .g_Reporte

                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_Caja_Banco.rpt")
                .DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields.Item("Encabezado").Text = "'Estado de Caja y Bancos'"

                ' The table is read after ImprimirEstadoCajaBancos has committed it, through
                ' g_strConexion.
                sSQL = "SELECT * FROM CON_ESTADO_CAJ_BAN "
                .SetDataSource(SqlS.f_dtDataTable(sSQL, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow

            '---Presenta el reporte
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' For each start-year account in CONTABILIDAD_AUX, this computes the balance before the start
    ''' date, the debits and credits within the range, and the closing balance. It inserts one
    ''' CON_ESTADO_CAJ_BAN row per account that has any of these figures non-zero. Balances always
    ''' take debit minus credit, whatever the account's nature.
    ''' </summary>
    Private Sub ImprimirEstadoCajaBancos()
        Dim intCont As Integer
        ' Only the start date's year is read here, although the copy made by EstadoCajaBancos can
        ' hold later years too.
        Dim sSQL As String = "SELECT * FROM Contabilidad_Aux WHERE anno_con ='" & Year(CDate(Me.mskFecIni.Text)) & "' ORDER BY cod_cue;"
        Dim dtsCuentas As DataSet = SqlS.f_dsDataSet(sSQL, "t", cn, g_Tran)

        ' Replaces the end-date month stored by btnAceptar_Click with the start date's month.
        g_bytMes = CByte(Month(CDate(Me.mskFecIni.Text)))
        ' The copy transaction was committed in EstadoCajaBancos, so a new one can be opened on
        ' cn.
        g_Tran = cn.BeginTransaction

        sSQL = "DELETE FROM CON_ESTADO_CAJ_BAN;"
        SqlS.f_intSQL(sSQL, cn, g_Tran)

        With dtsCuentas.Tables(0)

            pgb.Maximum = .Rows.Count
            pgb.Value = 0
            pgb.Visible = True
            For intCont = 0 To .Rows.Count - 1
                ' Zeroed at the start of every account, so an account with no matching row below
                ' ends with all zeros and is skipped by the insert test.
                dblSaldos = 0
                dblDebito = 0
                dblCredito = 0
                dblDebitoAnterior = 0
                dblCreditoAnterior = 0

                ' Re-reads the account's own row. It is used only to see whether the account
                ' exists and to read rec_mov.
                If Me.rbtno.Checked = True Then
                    sSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & _
                                            f_strTextoSQL(.Rows(intCont).Item("cod_cue")) & "' AND tradicional = '" & "S" & "' AND anno_con ='" & Year(CDate(Me.mskFecIni.Text)) & "'"
                Else
                    sSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & _
                                            f_strTextoSQL(.Rows(intCont).Item("cod_cue_niif")) & "' AND anno_con ='" & Year(CDate(Me.mskFecIni.Text)) & "'"

                End If

                Dim dtsTmp As DataSet = SqlS.f_dsDataSet(sSQL, "t", cn, g_Tran)

                If dtsTmp.Tables(0).Rows.Count > 0 Then

                    ' A start on 1 January takes the opening balance directly, since no earlier
                    ' movements fall in that year.
                    If Month(CDate(Me.mskFecIni.Text)) = 1 And DateAndTime.Day(CDate(Me.mskFecIni.Text)) = 1 Then
                        If Me.rbtno.Checked = True Then
                            dblSaldos = .Rows(intCont).Item("sal_0")
                        Else
                            dblSaldos = .Rows(intCont).Item("sal_0_niif")
                        End If
                    Else

                        ' With rec_mov "N", the sum has no GROUP BY. The LIKE prefix gathers the
                        ' account and every code beginning with it into one row, whose sums may be
                        ' NULL. Otherwise the result is grouped per code and only the first group
                        ' is used. Example: '1105' with rows under '110505' and '110510' gives one
                        ' combined row when rec_mov is "N"; otherwise it gives two rows and only
                        ' one is read.
                        If dtsTmp.Tables(0).Rows(0).Item("rec_mov") = "N" Then
                            If Me.rbtno.Checked = True Then
                                ' Counts movements from 1 January of the start year to the day
                                ' before the start date.
                                sSQL = "SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                                        "WHERE cod_cue LIKE '" & f_strTextoSQL(.Rows(intCont).Item("cod_cue")) & "%' AND " & _
                                        "fec_enc <= '" & f_strFormatoFecha(DateAdd("d", -1, mskFecIni.Text), "yyyyMMdd") & "' AND " & _
                                        "YEAR(fec_enc) ='" & Year(CDate(Me.mskFecIni.Text)) & "' and " & _
                                            "tradicional = '" & "S" & "' "
                            Else
                                sSQL = "SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                                        "WHERE cod_cue_niif LIKE '" & f_strTextoSQL(.Rows(intCont).Item("cod_cue_niif")) & "%' AND " & _
                                        "fec_enc <= '" & f_strFormatoFecha(DateAdd("d", -1, mskFecIni.Text), "yyyyMMdd") & "' AND " & _
                                        "YEAR(fec_enc) ='" & Year(CDate(Me.mskFecIni.Text)) & "' "
                            End If
                        Else
                            If Me.rbtno.Checked = True Then
                                sSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                                        "WHERE cod_cue LIKE '" & f_strTextoSQL(.Rows(intCont).Item("cod_cue")) & "%' AND " & _
                                        "fec_enc <= '" & f_strFormatoFecha(DateAdd("d", -1, mskFecIni.Text), "yyyyMMdd") & "' AND " & _
                                        "YEAR(fec_enc) ='" & Year(CDate(Me.mskFecIni.Text)) & "' and " & _
                                             "tradicional = '" & "S" & "' GROUP BY cod_cue"
                            Else
                                sSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                                        "WHERE cod_cue_niif LIKE '" & f_strTextoSQL(.Rows(intCont).Item("cod_cue_niif")) & "%' AND " & _
                                        "fec_enc <= '" & f_strFormatoFecha(DateAdd("d", -1, mskFecIni.Text), "yyyyMMdd") & "' AND " & _
                                        "YEAR(fec_enc) ='" & Year(CDate(Me.mskFecIni.Text)) & "' " & _
                                             "GROUP BY cod_cue_niif"
                            End If
                        End If

                        Dim dtsAnterior As DataSet = SqlS.f_dsDataSet(sSQL, "t", cn, g_Tran)
                        If dtsAnterior.Tables(0).Rows.Count > 0 Then
                            ' The value passed through f_dblNulo is written back into the row
                            ' before it is compared with 0 and copied.
                            dtsAnterior.Tables(0).Rows(0).Item("debito") = f_dblNulo(dtsAnterior.Tables(0).Rows(0).Item("debito"))
                            If dtsAnterior.Tables(0).Rows(0).Item("debito") = 0 Then
                                dblDebitoAnterior = 0
                            Else
                                dblDebitoAnterior = dtsAnterior.Tables(0).Rows(0).Item("debito")
                            End If
                            dtsAnterior.Tables(0).Rows(0).Item("credito") = f_dblNulo(dtsAnterior.Tables(0).Rows(0).Item("credito"))
                            If dtsAnterior.Tables(0).Rows(0).Item("credito") = 0 Then
                                dblCreditoAnterior = 0
                            Else
                                dblCreditoAnterior = dtsAnterior.Tables(0).Rows(0).Item("credito")
                            End If

                            If Me.rbtno.Checked = True Then
                                ' Example: sal_0 500, earlier debits 200, earlier credits 50 gives
                                ' a previous balance of 650.
                                dblSaldos = .Rows(intCont).Item("sal_0") + dblDebitoAnterior - dblCreditoAnterior
                            Else
                                dblSaldos = .Rows(intCont).Item("sal_0_niif") + dblDebitoAnterior - dblCreditoAnterior
                            End If

                        Else

                            If Me.rbtno.Checked = True Then
                                dblSaldos = .Rows(intCont).Item("sal_0")
                            Else
                                dblSaldos = .Rows(intCont).Item("sal_0_niif")
                            End If

                        End If
                    End If


                    'obtiene los movimientos
                    If dtsTmp.Tables(0).Rows(0).Item("rec_mov") = "N" Then
                        ' Movements within the range itself, with the same prefix and grouping
                        ' rule as the previous-balance query. Both branches of the dblSaldos test
                        ' build the same text, so the query does not depend on the balance.
                        If Me.rbtno.Checked = True Then
                            If dblSaldos = 0 Then
                                sSQL = "SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                                        "WHERE cod_cue LIKE '" & f_strTextoSQL(.Rows(intCont).Item("cod_cue")) & "%' AND " & _
                                        "fec_enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & _
                                                f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' and " & _
                                                "tradicional = '" & "S" & "' "
                            Else
                                sSQL = "SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                                                       "WHERE cod_cue LIKE '" & f_strTextoSQL(.Rows(intCont).Item("cod_cue")) & "%' AND " & _
                                                        "fec_enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & _
                                                        f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' and " & _
                                                        "tradicional = '" & "S" & "' "
                            End If
                        Else
                            ' NIIF variant: prefix on cod_cue_niif, with no tradicional filter and
                            ' no grouping.
                            sSQL = "SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                           "WHERE cod_cue_niif LIKE '" & f_strTextoSQL(.Rows(intCont).Item("cod_cue_niif")) & "%' AND " & _
                            "fec_enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & _
                            f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "'"

                        End If
                    Else
                        If Me.rbtno.Checked = True Then
                            If dblSaldos = 0 Then
                                sSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                                       "WHERE cod_cue LIKE '" & f_strTextoSQL(.Rows(intCont).Item("cod_cue")) & "%' AND " & _
                                               "fec_enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & _
                                               f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' and " & _
                                               "tradicional = '" & "S" & "' GROUP BY cod_cue"
                            Else
                                sSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                                       "WHERE cod_cue LIKE '" & f_strTextoSQL(.Rows(intCont).Item("cod_cue")) & "%' AND " & _
                                               "fec_enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & _
                                               f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' and " & _
                                               "tradicional = '" & "S" & "' GROUP BY cod_cue"
                            End If
                        Else
                            sSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                                   "WHERE cod_cue_niif LIKE '" & f_strTextoSQL(.Rows(intCont).Item("cod_cue_niif")) & "%' AND " & _
                                           "fec_enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & _
                                           f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' " & _
                                           "GROUP BY cod_cue_niif"

                        End If

                    End If
                    ' dtsTmp is reused: from here it holds the movement totals, no longer the
                    ' account row.
                    dtsTmp = SqlS.f_dsDataSet(sSQL, "t", cn, g_Tran)
                    If dtsTmp.Tables(0).Rows.Count > 0 Then
                        dtsTmp.Tables(0).Rows(0).Item("debito") = f_dblNulo(dtsTmp.Tables(0).Rows(0).Item("debito"))
                        If dtsTmp.Tables(0).Rows(0).Item("debito") = 0 Then
                            dblDebito = 0
                        Else
                            dblDebito = dtsTmp.Tables(0).Rows(0).Item("debito")
                        End If
                        dtsTmp.Tables(0).Rows(0).Item("credito") = f_dblNulo(dtsTmp.Tables(0).Rows(0).Item("credito"))
                        If dtsTmp.Tables(0).Rows(0).Item("credito") = 0 Then
                            dblCredito = 0
                        Else
                            dblCredito = dtsTmp.Tables(0).Rows(0).Item("credito")
                        End If
                    Else
                        dblDebito = 0
                        dblCredito = 0
                    End If
                End If

                ' Accounts with no previous balance and no movement in the range are left out of
                ' the report.
                If dblSaldos <> 0 Or dblDebito <> 0 Or dblCredito <> 0 Then
                    If Me.rbtno.Checked = True Then
                        ' SAL_CUE = SAL_ANT + MOV_DEB - MOV_CRE. Example: 650 + 300 - 100 = 850.
                        ' Str writes each figure with a period as decimal separator.
                        sSQL = "INSERT INTO CON_ESTADO_CAJ_BAN (COD_CUE, NOM_CUE, SAL_ANT, MOV_DEB, MOV_CRE, SAL_CUE, FEC_INI, FEC_FIN) VALUES('" & _
                                    f_strTextoSQL(.Rows(intCont).Item("Cod_Cue")) & "','" & f_strTextoSQL(.Rows(intCont).Item("Nom_Cue")) & "','" & _
                                    Str(dblSaldos) & "','" & Str(dblDebito) & "','" & _
                                    Str(dblCredito) & "','" & _
                                    Str(dblSaldos + (dblDebito - dblCredito)) & "','" & _
                                    f_strFormatoFecha(dFechaIni, "yyyyMMdd") & "','" & f_strFormatoFecha(dFechaFin, "yyyyMMdd") & "');"
                        SqlS.f_intSQL(sSQL, cn, g_Tran)
                    Else
                        ' Same row layout, with the account code and name taken from the NIIF
                        ' columns.
                        sSQL = "INSERT INTO CON_ESTADO_CAJ_BAN (COD_CUE, NOM_CUE, SAL_ANT, MOV_DEB, MOV_CRE, SAL_CUE, FEC_INI, FEC_FIN) VALUES('" & _
                                    f_strTextoSQL(.Rows(intCont).Item("Cod_Cue_niif")) & "','" & f_strTextoSQL(.Rows(intCont).Item("Nom_Cue_niif")) & "','" & _
                                    Str(dblSaldos) & "','" & Str(dblDebito) & "','" & _
                                    Str(dblCredito) & "','" & _
                                    Str(dblSaldos + (dblDebito - dblCredito)) & "','" & _
                                    f_strFormatoFecha(dFechaIni, "yyyyMMdd") & "','" & f_strFormatoFecha(dFechaFin, "yyyyMMdd") & "');"
                        SqlS.f_intSQL(sSQL, cn, g_Tran)
                    End If
                End If
                pgb.Value = intCont
            Next
            pgb.Visible = False
        End With

        ' One commit covers the delete and all the inserts, so the report never sees a half-filled
        ' table.
        g_Tran.Commit()
    End Sub
    ''' <summary>
    ''' The invoice lines (010) of the range, of invoices not voided (est_factura 'E'), with their article.
    ''' </summary>
    Private Const m_strVentas As String = "FROM alm_factura_detalle d INNER JOIN alm_factura_encabezado e ON e.num_factura = d.num_factura " &
        "LEFT JOIN alm_articulo a ON a.cod_articulo = d.cod_articulo WHERE e.fec_factura BETWEEN @p0 AND @p1 AND COALESCE(e.est_factura, '') <> 'E'"

    ''' <summary>
    ''' Runs the indicator's query (one value; @p0 and @p1 are the dates given) and stores it through actualizar_graficas
    ''' in the BSC row of codinforme, as the value of the end date's month and the base of the month after.
    ''' </summary>
    Private Sub GuardarIndicador(ByVal strSQL As String)
        ' The handler covers the query as well as the save. salir undoes g_Tran only when
        ' f_blnError returns True.
        On Error GoTo salir
        ' The query runs on cn before the transaction is opened. Once a transaction is pending on
        ' a SqlConnection, a command that is not enlisted in it is refused.
        Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
        cmd.Parameters.AddWithValue("@p0", dFechaIni)
        cmd.Parameters.AddWithValue("@p1", dFechaFin)
        ' ExecuteScalar returns the first column of the first row. The aggregates give NULL on
        ' empty input or on a zero divisor through NULLIF, and f_dblNulo converts that. Example:
        ' 2/3 rounds to 0.67, which CStr writes with the current culture's decimal separator.
        Dim strValor As String = CStr(Math.Round(f_dblNulo(cmd.ExecuteScalar()), 2))
        g_Tran = cn.BeginTransaction
        actualizar_graficas(g_bytMes, strValor, strValor)
        g_Tran.Commit()
        Exit Sub
salir:
        ' No rethrow, so the dialog closes after any indicator, whether or not the value was
        ' stored.
        If f_blnError() = True Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>Clientes que Repiten (01): the customers with more than one invoice in the range.</summary>
    Sub enviarfechas()
        ' The inner query keeps each customer with at least two distinct invoice numbers; the
        ' outer COUNT(*) counts them. A customer whose lines belong to invoices A, A and B has two
        ' distinct invoices and is counted.
        GuardarIndicador("SELECT COUNT(*) FROM (SELECT e.cod_ter_cliente " & m_strVentas & " GROUP BY e.cod_ter_cliente HAVING COUNT(DISTINCT e.num_factura) > 1) t")
    End Sub
    ''' <summary>Ingresos por Producto (03): what the products invoiced in the range bring in (quantity by unit price).</summary>
    Sub enviarfechas1()
        ' Sums quantity times price line by line. Example: 3 × 10 + 2 × 5 = 40.
        GuardarIndicador("SELECT SUM(d.can_articulo * d.val_articulo) " & m_strVentas)
    End Sub
    ''' <summary>Producto más Vendido (02): the units sold in the range of the product sold most.</summary>
    Sub enviarfechas2()
        ' Totals the units for each article and keeps the largest. With no lines in the range the
        ' result is NULL.
        GuardarIndicador("SELECT MAX(cantidad) FROM (SELECT SUM(d.can_articulo) AS cantidad " & m_strVentas & " GROUP BY d.cod_articulo) t")
    End Sub
    ''' <summary>Ventas por Colaborador (04): the sales of the range divided among the salespeople who made them.</summary>
    Sub enviarfechas3()
        ' Total sales divided by the number of distinct salespeople. Example: 900 over 3 gives
        ' 300. NULLIF turns a zero count into NULL, so no division by zero is raised.
        GuardarIndicador("SELECT SUM(d.can_articulo * d.val_articulo) / NULLIF(COUNT(DISTINCT e.cod_ter_vendedor), 0) " & m_strVentas)
    End Sub
    ''' <summary>Marcas más Vendidas (05): the units sold in the range of the brand sold most.</summary>
    Sub enviarfechas5()
        ' a.cod_marca <> '' is not true for NULL brands either, so lines whose article has no
        ' brand, or no article row from the LEFT JOIN, are excluded.
        GuardarIndicador("SELECT MAX(cantidad) FROM (SELECT SUM(d.can_articulo) AS cantidad " & m_strVentas & " AND a.cod_marca <> '' GROUP BY a.cod_marca) t")
    End Sub
    ''' <summary>Rentabilidad de la Empresa (11): the profit of the range (classes 4 to 7) as a percentage of its income (class 4).</summary>
    Sub enviarfechas11()
        ' The numerator nets credits minus debits over classes 4 to 7; the denominator uses class
        ' 4 only. Example: income 1000 and costs 700 gives 100 × 300 / 1000 = 30.
        GuardarIndicador("SELECT 100.0 * SUM(cre_det - deb_det) / NULLIF(SUM(CASE WHEN cod_cue LIKE '4%' THEN cre_det - deb_det ELSE 0 END), 0) " &
                         "FROM view_con_encabezado_detalle WHERE fec_enc BETWEEN @p0 AND @p1 AND LEFT(cod_cue, 1) IN ('4', '5', '6', '7')")
    End Sub
    ''' <summary>Recuperación de Cartera (12): what was collected on the receivables (credits of class 13) in the range.</summary>
    Sub enviarfechas12()
        ' Counts credits only; debits to those accounts within the range do not reduce the figure.
        GuardarIndicador("SELECT SUM(cre_det) FROM view_con_encabezado_detalle WHERE fec_enc BETWEEN @p0 AND @p1 AND cod_cue LIKE '13%'")
    End Sub
    ''' <summary>Reducción de Cuentas x Pagar (10): how much the payables (groups 22 and 23) went down in the range.</summary>
    Sub enviarfechas10()
        ' Debits lower payables and credits raise them. Example: 500 paid and 200 newly owed gives
        ' 300.
        GuardarIndicador("SELECT SUM(deb_det - cre_det) FROM view_con_encabezado_detalle WHERE fec_enc BETWEEN @p0 AND @p1 AND LEFT(cod_cue, 2) IN ('22', '23')")
    End Sub
    ''' <summary>Rotación de Inventarios (18): the cost of sales of the range (group 61) over the inventory (group 14) at its end.</summary>
    Sub enviarfechas18()
        ' The numerator counts group 61 only from @p0, while the denominator has no lower date
        ' bound. The inventory figure is therefore the balance built from every movement up to
        ' @p1. Example: cost 600 and inventory 200 gives 3.
        GuardarIndicador("SELECT SUM(CASE WHEN cod_cue LIKE '61%' AND fec_enc >= @p0 THEN deb_det - cre_det ELSE 0 END) / " &
                         "NULLIF(SUM(CASE WHEN cod_cue LIKE '14%' THEN deb_det - cre_det ELSE 0 END), 0) FROM view_con_encabezado_detalle WHERE fec_enc <= @p1")
    End Sub
    ''' <summary>Producción (17): the units the production orders (003) brought into stock in the range.</summary>
    Sub enviarfechas17()
        ' Kardex rows are matched to orders on two keys, and only rows with interno_externo 'I'
        ' whose date falls in the range are summed.
        GuardarIndicador("SELECT SUM(k.can_entrada) FROM alm_kardex k INNER JOIN alm_orden_egreso_encabezado o ON o.num_egreso = k.num_ingreso_egreso " &
                         "AND o.num_movimiento = k.num_movimiento WHERE k.interno_externo = 'I' AND k.fec_movimiento BETWEEN @p0 AND @p1")
    End Sub
    ''' <summary>Rotación de Cartera (16): the operating income of the range (group 41) over the receivables (group 13) at its end.</summary>
    Sub enviarfechas16()
        ' Same shape as the inventory turnover: group 41 income within the range, over the group
        ' 13 balance from all movements up to @p1.
        GuardarIndicador("SELECT SUM(CASE WHEN cod_cue LIKE '41%' AND fec_enc >= @p0 THEN cre_det - deb_det ELSE 0 END) / " &
                         "NULLIF(SUM(CASE WHEN cod_cue LIKE '13%' THEN deb_det - cre_det ELSE 0 END), 0) FROM view_con_encabezado_detalle WHERE fec_enc <= @p1")
    End Sub
    ''' <summary>Costos de Producción (15): the production costs (class 7) of the range.</summary>
    Sub enviarfechas15()
        ' Debit minus credit, so credits to class 7 reduce the total.
        GuardarIndicador("SELECT SUM(deb_det - cre_det) FROM view_con_encabezado_detalle WHERE fec_enc BETWEEN @p0 AND @p1 AND cod_cue LIKE '7%'")
    End Sub
    ''' <summary>Competencias del personal (20): the percentage of the skills in the CVs (011) of the staff employed in the range rated good (B) or very good (MB).</summary>
    Sub enviarfechas20()
        ' A person counts as employed when a post began by the end date and either has no exit
        ' date or left on or after the start date. IN lists each person once even with several
        ' such posts. Example: 8 of 10 skill rows rated B or MB gives 80.
        GuardarIndicador("SELECT 100.0 * SUM(CASE WHEN habilidad IN ('B', 'MB') THEN 1 ELSE 0 END) / NULLIF(COUNT(*), 0) FROM thu_conocimiento_tercero " &
                         "WHERE cod_ter IN (SELECT cod_ter FROM thu_tercero_cargo WHERE fec_ingreso <= @p1 AND (fec_egreso IS NULL OR fec_egreso >= @p0))")
    End Sub
    ''' <summary>Rotación del Personal (22): the percentage of the staff employed in the range who left in it (a post closed, none current).</summary>
    Sub enviarfechas22()
        ' The LEFT JOIN to a current post leaves a.cod_ter NULL only for people with none. COUNT
        ' DISTINCT removes duplicates from the join. Example: 20 people employed and 2 who left
        ' without a current post gives 10.
        GuardarIndicador("SELECT 100.0 * COUNT(DISTINCT CASE WHEN c.fec_egreso BETWEEN @p0 AND @p1 AND a.cod_ter IS NULL THEN c.cod_ter END) / NULLIF(COUNT(DISTINCT c.cod_ter), 0) " &
                         "FROM thu_tercero_cargo c LEFT JOIN thu_tercero_cargo a ON a.cod_ter = c.cod_ter AND a.car_actual = 'S' " &
                         "WHERE c.fec_ingreso <= @p1 AND (c.fec_egreso IS NULL OR c.fec_egreso >= @p0)")
    End Sub

    ''' <summary>
    ''' Convert.ToString yields an empty string for Nothing and DBNull. Each single quote is
    ''' doubled, so a'b becomes a''b inside the literal.
    ''' </summary>
    Private Function f_strTextoSQL(ByVal valor As Object) As String
        'Duplica las comillas simples para usar el valor dentro de un literal de texto SQL
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

End Class
