' Builds ledger reports for a range of account codes and dates. The accept handler checks the
' inputs and rebuilds a work table inside a transaction on the shared connection cn (g_Tran). It
' then loads a Crystal Reports file into frmReporteNet, binds it to that table and shows it
' modally. The caller picks the report by setting one of the two Friend flags, and the account
' report wins if both are set. The rbtno radio button switches the queries between the traditional
' columns (Cod_Cue, Sal_0) and the NIIF columns (Cod_Cue_niif, Sal_0_niif). Opening balances are
' the yearly CONTABILIDAD balance plus the same year's movements before the start date, signed by
' the account's nature.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmRangosCuenta
    ''' <summary>
    ''' Set by whoever opens the form before it is shown. btnAceptar_Click checks
    ''' blnImpAuxiliarCuenta first, so blnImpAuxiliarBancos only counts when the first is False;
    ''' with both False, only the form closes.
    ''' </summary>
    Friend blnImpAuxiliarCuenta As Boolean
    Friend blnImpAuxiliarBancos As Boolean
    ''' <summary>
    ''' Per-account opening balance in Saldo_Inicial_Auxiliar, reset to 0 for each account code.
    ''' </summary>
    Dim dblSaldoInicialAuxiliar As Double
    ''' <summary>
    ''' Account code of the previous row in AuxiliarBancos. A change in this value marks the first
    ''' movement of a new account.
    ''' </summary>
    Dim strCodigoCuenta As String
    ''' <summary>
    ''' Opening balance of the account being walked in AuxiliarBancos. It is written unchanged into
    ''' every inserted row of that account.
    ''' </summary>
    Dim dblSaldoInicial As Double
    ''' <summary>
    ''' Running balance in AuxiliarBancos, carried from row to row of the same account and stored as
    ''' Sal_Final.
    ''' </summary>
    Dim dblSaldoParcial As Double
    Dim dblSaldoAnterior As Double
    ''' <summary>
    ''' Doubles single quotes so user or database text can sit inside a '...' SQL literal. For
    ''' example, O'Brien becomes O''Brien. Convert.ToString turns Nothing and DBNull into an empty
    ''' string, so null columns insert as ''.
    ''' </summary>
    Private Function EscaparComillas(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function
    ''' <summary>
    ''' Returns without closing the form at the first failed check. Past the checks, the form closes
    ''' whether the report succeeds or fails.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim strSQL As String = ""
        If Not IsDate(mskFecIni.Text) Then
            MsgBox("Debe ingresar la fecha inicial. ", vbInformation, g_strApp)
            mskFecIni.Focus()
            Exit Sub
        End If
        If Not IsDate(mskFecFin.Text) Then
            MsgBox("Debe ingresar la fecha final. ", MsgBoxStyle.Information, g_strApp)
            mskFecFin.Focus()
            Exit Sub
        End If
        ' Both texts already passed IsDate, so CDate cannot fail here. Equal dates are allowed,
        ' giving a one-day range.
        If CDate(mskFecIni.Text) > CDate(mskFecFin.Text) Then
            MsgBox("La fecha inicial no puede ser mayor que la fecha final.", vbInformation, g_strApp)
            mskFecIni.Focus()
            Exit Sub
        End If
        If txtCIni.Text = "" Then
            MsgBox("Digite la cuenta inicial.", vbInformation, g_strApp)
            txtCIni.Focus()
            Exit Sub
        End If
        If txtCFin.Text = "" Then
            MsgBox("Digite la cuenta final.", vbInformation, g_strApp)
            txtCFin.Focus()
            Exit Sub
        End If
        Try
            ' frmReporteNet is used through its default instance. Its g_Reporte document is
            ' reloaded on each run, so earlier formulas and data do not carry over.
            With frmReporteNet
                Cursor.Current = Cursors.WaitCursor
                ' Auxiliares must finish before the report reads CON_AUXILIARES, because the
                ' report query below does no filtering of its own.
                If blnImpAuxiliarCuenta = True Then
                    .Text = "Auxiliares de Caja por Fecha"
                    Auxiliares()
                    With .g_Reporte
                        .Load(My.Application.Info.DirectoryPath + "\Reportes\con_Auxiliares_Cuenta.rpt", OpenReportMethod.OpenReportByDefault)
                        ' Crystal formula fields take formula text, so each value is wrapped in
                        ' single quotes to become a string literal.
                        .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                        .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                        ' The dates are formatted for display only, in the dd/MMM/yyyy pattern.
                        ' Filtering is done by the yyyyMMdd strings in the SQL.
                        .DataDefinition.FormulaFields("Fecha_Inicial").Text = "'" & Format(CDate(mskFecIni.Text), "dd/MMM/yyyy") & "'"
                        .DataDefinition.FormulaFields("Fecha_Final").Text = "'" & Format(CDate(mskFecFin.Text), "dd/MMM/yyyy") & "'"
                        ' No WHERE clause is needed because Auxiliares has just emptied and
                        ' refilled the table with only the requested accounts and dates.
                        strSQL = "SELECT * FROM Con_Auxiliares  ORDER BY Fec_Encabezado"
                        .SetDataSource(f_dtDataTable(strSQL, g_strConexion))
                    End With
                    Cursor.Current = Cursors.Arrow
                    .ShowDialog()
                ElseIf blnImpAuxiliarBancos = True Then
                    .Text = "Auxiliares de Caja por Fecha"
                    AuxiliarBancos()
                    With .g_Reporte
                        .Load(My.Application.Info.DirectoryPath + "\Reportes\con_Auxiliares_Bancos.rpt", OpenReportMethod.OpenReportByDefault)
                        .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                        .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                        .DataDefinition.FormulaFields("Fecha_Inicial").Text = "'" & Format(CDate(mskFecIni.Text), "dd/MMM/yyyy") & "'"
                        .DataDefinition.FormulaFields("Fecha_Final").Text = "'" & Format(CDate(mskFecFin.Text), "dd/MMM/yyyy") & "'"
                        ' CON_AUXILIAR_BANCOS is filtered again by the same account and date
                        ' range. AuxiliarBancos leaves the table untouched when it finds no
                        ' movements, so this filter limits what the report shows from it.
                        strSQL = "SELECT * FROM con_auxiliar_bancos WHERE cod_cuenta BETWEEN '" & EscaparComillas(txtCIni.Text) & "' AND '" & EscaparComillas(txtCFin.Text) & "' AND fec_comprobante BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "'"
                        .SetDataSource(f_dtDataTable(strSQL, g_strConexion))
                    End With
                    Cursor.Current = Cursors.Arrow
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            ' f_blnError is given an empty string and does the reporting; the exception object
            ' itself is not passed on.
            Dim strFecha As String = ""
            f_blnError(strFecha)
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds CON_AUXILIARES in one transaction: clear the table, copy the movements in range,
    ''' then stamp opening balances. Any error jumps to L0, and the commit is never reached.
    ''' </summary>
    Private Sub Auxiliares()
        On Error GoTo L0
        g_Tran = cn.BeginTransaction()
        ' Clearing the table inside the same transaction means a rollback restores the previous
        ' contents.
        f_intSQL("DELETE FROM CON_AUXILIARES", cn, g_Tran)
        Dim dtAuxiliar As DataSet
        ' Both branches insert the same target columns. NIIF mode fills Cod_Cuenta/Nom_Cuenta from
        ' the NIIF account columns and filters on niif = 'S' instead of tradicional = 'S'.
        If rbtno.Checked = True Then
            dtAuxiliar = f_dsDataSet("INSERT INTO CON_AUXILIARES(Num_Encabezado, Fec_Encabezado, Cod_Movimiento, Des_Movimiento, Cod_Cuenta, Nom_Cuenta, Deb_Detalle, Cre_Detalle, Cod_Tercero, Nit_Tercero, Nom_Tercero) SELECT Num_Enc, Fec_Enc, Cod_Tmc, Des_Enc, Cod_Cue, Nom_Cue, Deb_Det, Cre_Det, Cod_Ter, Nit_Ter, Nom_Ter FROM VIEW_CON_ENCABEZADO_DETALLE WHERE Cod_Cue BETWEEN '" & EscaparComillas(txtCIni.Text) & "' AND '" & EscaparComillas(txtCFin.Text) & "' AND Fec_Enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' and tradicional = 'S' ORDER BY Num_Enc, Fec_Enc", "t", cn, g_Tran)
        Else
            dtAuxiliar = f_dsDataSet("INSERT INTO CON_AUXILIARES(Num_Encabezado, Fec_Encabezado, Cod_Movimiento, Des_Movimiento, Cod_Cuenta, Nom_Cuenta, Deb_Detalle, Cre_Detalle, Cod_Tercero, Nit_Tercero, Nom_Tercero) SELECT Num_Enc, Fec_Enc, Cod_Tmc, Des_Enc, Cod_Cue_niif, Nom_Cue_niif, Deb_Det, Cre_Det, Cod_Ter, Nit_Ter, Nom_Ter FROM VIEW_CON_ENCABEZADO_DETALLE WHERE Cod_Cue_niif BETWEEN '" & EscaparComillas(txtCIni.Text) & "' AND '" & EscaparComillas(txtCFin.Text) & "' AND Fec_Enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' and niif = 'S' ORDER BY Num_Enc, Fec_Enc", "t", cn, g_Tran)
        End If
        ' Must run after the INSERT and inside the open transaction, because it reads the account
        ' codes just copied through g_Tran.
        Call Saldo_Inicial_Auxiliar()
        g_Tran.Commit()
        Exit Sub
L0:
        Dim strFecha As String = ""
        ' The transaction is rolled back only when f_blnError returns True.
        If f_blnError(strFecha) = True Then DeshacerTransaccion(g_Tran)

    End Sub
    ''' <summary>
    ''' For each distinct account code in CON_AUXILIARES, this computes the balance at the start of
    ''' the date range and writes it with the account nature onto all of that account's rows.
    ''' Accounts with no CONTABILIDAD row for the start year keep Nat_Cuenta and Sal_Inicial
    ''' untouched.
    ''' </summary>
    Private Sub Saldo_Inicial_Auxiliar()
        ' GROUP BY yields each account code once, so each account gets one balance lookup and one
        ' UPDATE.
        Dim dtCon As DataSet = f_dsDataSet("SELECT Cod_Cuenta FROM CON_AUXILIARES GROUP BY Cod_Cuenta", "t", cn, g_Tran)
        pgb.Maximum = dtCon.Tables(0).Rows.Count
        pgb.Value = 0
        pgb.Visible = True
        For I As Integer = 0 To dtCon.Tables(0).Rows.Count - 1
            dblSaldoInicialAuxiliar = 0

            Dim dtCuenta As DataSet
            If rbtno.Checked = True Then
                dtCuenta = f_dsDataSet("SELECT * FROM CONTABILIDAD WHERE Cod_Cue ='" & dtCon.Tables(0).Rows(I).Item("Cod_Cuenta") & "' AND " & "tradicional = ' " & "S" & " ' AND " & "anno_con ='" & Year(CDate(mskFecIni.Text)) & "'", "t", cn, g_Tran)
            Else
                dtCuenta = f_dsDataSet("SELECT * FROM CONTABILIDAD WHERE Cod_Cue_niif ='" & dtCon.Tables(0).Rows(I).Item("Cod_Cuenta") & "' AND " & "tradicional = ' " & "S" & " ' AND " & "anno_con ='" & Year(CDate(mskFecIni.Text)) & "'", "t", cn, g_Tran)
            End If
            ' Only the first CONTABILIDAD row is used for the balance and nature.
            If dtCuenta.Tables(0).Rows.Count > 0 Then
                ' When the range starts on 1 January, no movements of the year come before it, so
                ' the stored opening balance Sal_0 is used directly.
                If Month(CDate(mskFecIni.Text)) = 1 And DateAndTime.Day(CDate(mskFecIni.Text)) = 1 Then
                    dblSaldoInicialAuxiliar = CDbl(dtCuenta.Tables(0).Rows(0).Item("Sal_0"))
                Else
                    ' Sums the account's debits and credits from the start of the start date's
                    ' year through the day before the start date. The yyyyMMdd cutoff is built
                    ' from DateAdd of -1 day.
                    Dim dtTemp As DataSet
                    If rbtno.Checked = True Then
                        dtTemp = f_dsDataSet("SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE cod_cue ='" & dtCon.Tables(0).Rows(I).Item("cod_cuenta") & "' " & _
                                            "AND fec_enc <= '" & Format(DateAdd("d", -1, mskFecIni.Text), "yyyyMMdd") & "' AND " & _
                                            "YEAR(fec_enc) ='" & Year(CDate(mskFecIni.Text)) & "' and " & _
                                            "tradicional = 'S' " & _
                                            "GROUP BY cod_cue", "t", cn, g_Tran)
                    Else
                        dtTemp = f_dsDataSet("SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE cod_cue_niif ='" & dtCon.Tables(0).Rows(I).Item("cod_cuenta") & "' " & _
                                            "AND fec_enc <= '" & Format(DateAdd("d", -1, mskFecIni.Text), "yyyyMMdd") & "' AND " & _
                                            "YEAR(fec_enc) ='" & Year(CDate(mskFecIni.Text)) & "' " & _
                                            "GROUP BY cod_cue_niif", "t", cn, g_Tran)
                    End If

                    If dtTemp.Tables(0).Rows.Count > 0 Then
                        ' The nature decides the sign. For a 'D' account with sal_0 = 1000, debits
                        ' 300 and credits 100, the result is 1000 + 300 - 100 = 1200. Any other
                        ' nature gives 1000 + 100 - 300 = 800.
                        If dtCuenta.Tables(0).Rows(0).Item("nat_cue") = "D" Then
                            If rbtno.Checked = True Then
                                dblSaldoInicialAuxiliar = dtCuenta.Tables(0).Rows(0).Item("sal_0") + dtTemp.Tables(0).Rows(0).Item("debito") - dtTemp.Tables(0).Rows(0).Item("credito")
                            Else
                                dblSaldoInicialAuxiliar = dtCuenta.Tables(0).Rows(0).Item("sal_0_niif") + dtTemp.Tables(0).Rows(0).Item("debito") - dtTemp.Tables(0).Rows(0).Item("credito")
                            End If

                        Else
                            If rbtno.Checked = True Then
                                dblSaldoInicialAuxiliar = dtCuenta.Tables(0).Rows(0).Item("sal_0") + dtTemp.Tables(0).Rows(0).Item("credito") - dtTemp.Tables(0).Rows(0).Item("debito")
                            Else
                                dblSaldoInicialAuxiliar = dtCuenta.Tables(0).Rows(0).Item("sal_0_niif") + dtTemp.Tables(0).Rows(0).Item("credito") - dtTemp.Tables(0).Rows(0).Item("debito")
                            End If

                        End If
                    Else
                        ' No movements before the start date in that year, so the opening balance
                        ' is just the stored yearly balance for the selected mode.
                        If rbtno.Checked = True Then
                            dblSaldoInicialAuxiliar = dtCuenta.Tables(0).Rows(0).Item("sal_0")
                        Else
                            dblSaldoInicialAuxiliar = dtCuenta.Tables(0).Rows(0).Item("sal_0_niif")
                        End If

                    End If
                End If
                ' Str always writes a period as the decimal separator, whatever the regional
                ' settings, so the quoted number has the same form on any machine.
                f_intSQL("UPDATE CON_AUXILIARES SET Nat_Cuenta ='" & dtCuenta.Tables(0).Rows(0).Item("Nat_Cue") & "', Sal_Inicial ='" & Str(dblSaldoInicialAuxiliar) & "' WHERE Cod_Cuenta ='" & dtCon.Tables(0).Rows(I).Item("Cod_Cuenta") & "'", cn, g_Tran)
            End If
            pgb.Value = I
        Next
        pgb.Visible = False
    End Sub
    ''' <summary>
    ''' Disposes the form as soon as it closes. Any caller using the default instance gets a new
    ''' form on its next use.
    ''' </summary>
    Private Sub frmRangosCuenta_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub
    Private Sub frmRangosCuenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Errors in this handler are ignored, for example if the image list lacks a key, so the
        ' form still opens.
        On Error Resume Next
        ' With NIIF turned off globally, the NIIF option cannot be chosen and every report uses
        ' the traditional accounts.
        If g_strnormaniif = "N" Then
            rbtsi.Enabled = False
        End If
        btnAceptar.Image = frmImg.img.Images.Item("ok") : btnCancelar.Image = frmImg.img.Images.Item("prohibido")
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds CON_AUXILIAR_BANCOS as a running ledger: one row per movement, carrying the account's
    ''' opening balance, the debit, the credit and the balance after that movement. Rows are read
    ''' before the transaction starts, and the table is cleared and refilled in one transaction only
    ''' when at least one movement is found.
    ''' </summary>
    Private Sub AuxiliarBancos()
        On Error GoTo L0
        Dim dtConsulta As DataSet
        Dim dtVerificacion As DataSet
        Dim dtTemp As DataSet
        ' ORDER BY account, then date and number, keeps each account's movements together and in
        ' date order. The running balance below depends on this, because it restarts whenever the
        ' account code changes.
        If rbtno.Checked = True Then
            dtConsulta = f_dsDataSet("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE Cod_Cue BETWEEN '" & EscaparComillas(Trim(txtCIni.Text)) & "' AND '" & EscaparComillas(Trim(txtCFin.Text)) & "' AND Fec_Enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' and tradicional = 'S' ORDER BY Cod_Cue, Fec_Enc, Num_Enc", "t", cn, g_Tran)
        Else
            dtConsulta = f_dsDataSet("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE Cod_Cue_niif BETWEEN '" & EscaparComillas(Trim(txtCIni.Text)) & "' AND '" & EscaparComillas(Trim(txtCFin.Text)) & "' AND Fec_Enc BETWEEN '" & f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' ORDER BY Cod_Cue_niif, Fec_Enc, Num_Enc", "t", cn, g_Tran)
        End If
        If dtConsulta.Tables(0).Rows.Count > 0 Then
            g_Tran = cn.BeginTransaction()
            f_intSQL("DELETE FROM CON_AUXILIAR_BANCOS", cn, g_Tran)
            ' Reset so the first row always counts as a new account and gets a fresh opening
            ' balance.
            strCodigoCuenta = ""
            pgb.Maximum = dtConsulta.Tables(0).Rows.Count
            pgb.Value = 0
            pgb.Visible = True
            ' Each movement row triggers its own CONTABILIDAD lookup for its account and the start
            ' year, even for repeated rows of the same account.
            For I As Integer = 0 To dtConsulta.Tables(0).Rows.Count - 1
                If rbtno.Checked = True Then
                    dtVerificacion = f_dsDataSet("SELECT * FROM CONTABILIDAD WHERE Cod_Cue ='" & dtConsulta.Tables(0).Rows(I).Item("Cod_Cue") & "' " & _
                                                " AND tradicional = '" & "S" & " ' " & _
                                                "AND Anno_Con ='" & Year(CDate(mskFecIni.Text)) & "'", "t", cn, g_Tran)
                Else
                    dtVerificacion = f_dsDataSet("SELECT * FROM CONTABILIDAD WHERE Cod_Cue_niif ='" & dtConsulta.Tables(0).Rows(I).Item("Cod_Cue") & "' " & _
                                                " AND tradicional = '" & "S" & " ' " & _
                                                "AND Anno_Con ='" & Year(CDate(mskFecIni.Text)) & "'", "t", cn, g_Tran)
                End If
                ' Balances change only when the account has a CONTABILIDAD row. Otherwise the row
                ' is still inserted below, carrying whatever dblSaldoInicial and dblSaldoParcial
                ' held from the row before.
                If dtVerificacion.Tables(0).Rows.Count > 0 Then
                    ' The opening balance is computed once per account, on its first row. In both
                    ' modes the change is detected on the cod_cue column.
                    If strCodigoCuenta <> dtConsulta.Tables(0).Rows(I).Item("cod_cue") Then
                        If Month(CDate(mskFecIni.Text)) = 1 And DateAndTime.Day(CDate(mskFecIni.Text)) = 1 Then
                            If rbtno.Checked = True Then
                                dblSaldoInicial = dtVerificacion.Tables(0).Rows(0).Item("Sal_0")
                            Else
                                dblSaldoInicial = dtVerificacion.Tables(0).Rows(0).Item("Sal_0_niif")
                            End If

                        Else
                            If rbtno.Checked = True Then
                                ' This cutoff is formatted as yyyy-MM-dd, while other queries in
                                ' this form use yyyyMMdd.
                                dtTemp = f_dsDataSet("SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE cod_cue ='" & dtConsulta.Tables(0).Rows(I).Item("cod_cue") & "' " & _
                                            "AND fec_enc <= '" & Format(DateAdd(DateInterval.Day, -1, CDate(mskFecIni.Text)), "yyyy-MM-dd") & "' " & _
                                            "AND YEAR(fec_enc) ='" & Year(CDate(mskFecIni.Text)) & "' and " & _
                                            "tradicional = 'S' " & _
                                            "GROUP BY cod_cue", "t", cn, g_Tran)
                            Else
                                dtTemp = f_dsDataSet("SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE cod_cue_niif ='" & dtConsulta.Tables(0).Rows(I).Item("cod_cue_niif") & "' " & _
                                           "AND fec_enc <= '" & Format(DateAdd(DateInterval.Day, -1, CDate(mskFecIni.Text)), "yyyy-MM-dd") & "' " & _
                                           "AND YEAR(fec_enc) ='" & Year(CDate(mskFecIni.Text)) & "' " & _
                                           "GROUP BY cod_cue_niif", "t", cn, g_Tran)
                            End If

                            If dtTemp.Tables(0).Rows.Count > 0 Then
                                If dtVerificacion.Tables(0).Rows(0).Item("nat_cue") = "D" Then
                                    If rbtno.Checked = True Then
                                        dblSaldoInicial = dtVerificacion.Tables(0).Rows(0).Item("sal_0") + dtTemp.Tables(0).Rows(0).Item("debito") - dtTemp.Tables(0).Rows(0).Item("credito")
                                    Else
                                        dblSaldoInicial = dtVerificacion.Tables(0).Rows(0).Item("sal_0_niif") + dtTemp.Tables(0).Rows(0).Item("debito") - dtTemp.Tables(0).Rows(0).Item("credito")
                                    End If

                                Else
                                    If rbtno.Checked = True Then
                                        dblSaldoInicial = dtVerificacion.Tables(0).Rows(0).Item("sal_0") + dtTemp.Tables(0).Rows(0).Item("credito") - dtTemp.Tables(0).Rows(0).Item("debito")
                                    Else
                                        dblSaldoInicial = dtVerificacion.Tables(0).Rows(0).Item("sal_0_niif") + dtTemp.Tables(0).Rows(0).Item("credito") - dtTemp.Tables(0).Rows(0).Item("debito")
                                    End If

                                End If
                            Else
                                If rbtno.Checked = True Then
                                    dblSaldoInicial = dtVerificacion.Tables(0).Rows(0).Item("sal_0")
                                Else
                                    dblSaldoInicial = dtVerificacion.Tables(0).Rows(0).Item("sal_0_niif")
                                End If

                            End If
                        End If
                    End If
                    ' On the first row of an account, the running balance starts from the opening
                    ' balance; on later rows, it starts from the previous row's result. For
                    ' example, a 'D' account opening at 500 with rows (debit 200, credit 0) then
                    ' (debit 0, credit 50) gives 700, then 650.
                    If strCodigoCuenta <> dtConsulta.Tables(0).Rows(I).Item("cod_cue") Then
                        strCodigoCuenta = dtConsulta.Tables(0).Rows(I).Item("cod_cue")
                        If dtVerificacion.Tables(0).Rows(0).Item("nat_cue") = "D" Then
                            dblSaldoParcial = dblSaldoInicial + dtConsulta.Tables(0).Rows(I).Item("deb_det") - dtConsulta.Tables(0).Rows(I).Item("cre_det")
                        Else
                            dblSaldoParcial = dblSaldoInicial + dtConsulta.Tables(0).Rows(I).Item("cre_det") - dtConsulta.Tables(0).Rows(I).Item("deb_det")
                        End If
                    Else
                        If dtVerificacion.Tables(0).Rows(0).Item("nat_cue") = "D" Then
                            dblSaldoParcial = dblSaldoParcial + dtConsulta.Tables(0).Rows(I).Item("deb_det") - dtConsulta.Tables(0).Rows(I).Item("cre_det")
                        Else
                            dblSaldoParcial = dblSaldoParcial + dtConsulta.Tables(0).Rows(I).Item("cre_det") - dtConsulta.Tables(0).Rows(I).Item("deb_det")
                        End If
                    End If
                End If
                ' NIIF mode stores the NIIF account code and name. Both branches take the third
                ' party name in upper case, replace Ñ with N and double its quotes.
                If rbtno.Checked = True Then
                    f_intSQL("INSERT INTO CON_AUXILIAR_BANCOS(Num_Comprobante, Fec_Comprobante, Cod_Tipo_Movimiento, Nom_Tipo_Movimiento, Cod_Cuenta, Nom_Cuenta, Num_Documento, Cod_Tercero, Nom_Tercero, Sal_Inicial, Mov_Debito, Mov_Credito, Sal_Final) VALUES('" & dtConsulta.Tables(0).Rows(I).Item("Num_Enc") & "','" & f_strFormatoFecha(dtConsulta.Tables(0).Rows(I).Item("Fec_Enc"), "yyyyMMdd") & "','" & dtConsulta.Tables(0).Rows(I).Item("Cod_Tmc") & "','" & EscaparComillas(dtConsulta.Tables(0).Rows(I).Item("Nom_Tmc")) & "','" & dtConsulta.Tables(0).Rows(I).Item("Cod_Cue") & "','" & EscaparComillas(dtConsulta.Tables(0).Rows(I).Item("Nom_Cue")) & "','" & EscaparComillas(dtConsulta.Tables(0).Rows(I).Item("Num_Doc")) & "','" & dtConsulta.Tables(0).Rows(I).Item("Cod_Ter") & "','" & EscaparComillas(Replace(UCase(dtConsulta.Tables(0).Rows(I).Item("Nom_Ter")), "Ñ", "N")) & "','" & Str(dblSaldoInicial) & "','" & Str(dtConsulta.Tables(0).Rows(I).Item("Deb_Det")) & "','" & Str(dtConsulta.Tables(0).Rows(I).Item("Cre_Det")) & "','" & Str(dblSaldoParcial) & "')", cn, g_Tran)
                Else
                    f_intSQL("INSERT INTO CON_AUXILIAR_BANCOS(Num_Comprobante, Fec_Comprobante, Cod_Tipo_Movimiento, Nom_Tipo_Movimiento, Cod_Cuenta, Nom_Cuenta, Num_Documento, Cod_Tercero, Nom_Tercero, Sal_Inicial, Mov_Debito, Mov_Credito, Sal_Final) VALUES('" & dtConsulta.Tables(0).Rows(I).Item("Num_Enc") & "','" & f_strFormatoFecha(dtConsulta.Tables(0).Rows(I).Item("Fec_Enc"), "yyyyMMdd") & "','" & dtConsulta.Tables(0).Rows(I).Item("Cod_Tmc") & "','" & EscaparComillas(dtConsulta.Tables(0).Rows(I).Item("Nom_Tmc")) & "','" & dtConsulta.Tables(0).Rows(I).Item("Cod_Cue_niif") & "','" & EscaparComillas(dtConsulta.Tables(0).Rows(I).Item("Nom_Cue_niif")) & "','" & EscaparComillas(dtConsulta.Tables(0).Rows(I).Item("Num_Doc")) & "','" & dtConsulta.Tables(0).Rows(I).Item("Cod_Ter") & "','" & EscaparComillas(Replace(UCase(dtConsulta.Tables(0).Rows(I).Item("Nom_Ter")), "Ñ", "N")) & "','" & Str(dblSaldoInicial) & "','" & Str(dtConsulta.Tables(0).Rows(I).Item("Deb_Det")) & "','" & Str(dtConsulta.Tables(0).Rows(I).Item("Cre_Det")) & "','" & Str(dblSaldoParcial) & "')", cn, g_Tran)
                End If
                pgb.Value = I
            Next
            pgb.Visible = False
            ' Commits the delete and all inserts together. An error before this jumps to L0, which
            ' can roll them back.
            g_Tran.Commit()
        End If
        Exit Sub
L0:
        Dim strFecha As String = ""
        ' The transaction is rolled back only when f_blnError returns True.
        If f_blnError(strFecha) = True Then DeshacerTransaccion(g_Tran)
    End Sub
End Class
