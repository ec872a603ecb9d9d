' Builds and prints a ledger of movements per third party. The user picks a year, a range of
' third-party codes, a month range, and either the traditional or the NIIF book. The accept button
' then runs three steps in order. Seleccionar empties the work table CON_AUXILIAR_TERCERO and
' refills it with one row per movement, each stamped with the opening balance of its account and
' third party. Auxiliar_Tercero then writes monthly, per-account and per-third-party totals back
' onto those rows, and the Crystal report finally reads the whole table; the form-level blnFallo
' flag stops this chain when either database step fails.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmAuxiliarTercero

    Private Sub frmAuxiliarTercero_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the form as soon as it is closed.
        Dispose()
    End Sub

    Private Sub frmAuxiliarTercero_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors while setting the button images are ignored, so a missing image index does not
        ' stop the form from opening.
        On Error Resume Next
        ' When the global NIIF setting is "N", the NIIF option cannot be chosen, which leaves only
        ' the traditional book.
        If g_strnormaniif = "N" Then
            rbtsi.Enabled = False
        End If

        btnAceptar.Image = frmImg.img.Images.Item(3)
        btnCancelar.Image = frmImg.img.Images.Item(7)
        On Error GoTo 0
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Both month lists show the month name in upper case and carry Cod_Mes as item data.
        ' ItemData later reads that code, not the list position.
        Call SqlS.LlenarObjeto("MESES", "UPPER(Nom_Mes)", "Cod_Mes", "", "Cod_Mes", cboMesInicio, g_strConexion, -1)
        Call SqlS.LlenarObjeto("MESES", "UPPER(Nom_Mes)", "Cod_Mes", "", "Cod_Mes", cboMesFin, g_strConexion, -1)
        ' The year defaults to the current calendar year.
        txtAño.Text = Year(Now)
    End Sub
    ''' <summary>
    ''' Opening debit and credit balances of the CONTABILIDAD row being processed in Seleccionar.
    ''' Every movement inserted for that row carries the same pair.
    ''' </summary>
    Private dblSaldoDebito As Double
    Private dblSaldoCredito As Double
    ''' <summary>
    ''' Per-account totals (opening balance plus movements) set in Saldos_Por_Cuenta_Tercero.
    ''' </summary>
    Private dblDebito As Double
    Private dblCredito As Double
    ''' <summary>
    ''' Net balances of one third party, built in Saldos_Por_Tercero.
    ''' </summary>
    Private dblTerceroSaldoDebito As Double
    Private dblTerceroSaldoCredito As Double
    ''' <summary>
    ''' Set by the error handlers of Seleccionar and Auxiliar_Tercero; btnAceptar_Click checks it
    ''' after each step.
    ''' </summary>
    Private blnFallo As Boolean

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then
            Exit Sub
        End If

        ' The flag is cleared on every click, so a failure in an earlier run does not block this
        ' one.
        blnFallo = False
        Call Seleccionar()
        If blnFallo Then Exit Sub
        Call Auxiliar_Tercero()
        If blnFallo Then Exit Sub
        ' Printing is reached only when neither database step set the failure flag.
        Call Imprimir_Auxiliar_Tercero()
    End Sub
    ''' <summary>
    ''' Returns True only when every filter is filled and the starting month code is not above the
    ''' ending one. On the first missing or wrong value it shows a message, moves focus to that
    ''' control and returns the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim mesIni As String, mesFin As String
        If txtAño.Text = "" Then
            MsgBox("Debe ingresar el año para elaborar el reporte.", MsgBoxStyle.Information, g_strApp)
            txtAño.Focus()
            Exit Function
        End If
        If txtTerceroInicial.Text = "" Then
            MsgBox("Debe ingresar el código inicial del tercero.", MsgBoxStyle.Information, g_strApp)
            txtTerceroInicial.Focus()
            Exit Function
        End If
        If txtTerceroFinal.Text = "" Then
            MsgBox("Debe ingresar el código final del tercero.", MsgBoxStyle.Information, g_strApp)
            txtTerceroFinal.Focus()
            Exit Function
        End If
        If cboMesInicio.Text = "" Then
            MsgBox("Debe seleccionar el mes inicial.", MsgBoxStyle.Information, g_strApp)
            cboMesInicio.Focus()
            Exit Function
        End If
        If cboMesFin.Text = "" Then
            MsgBox("Debe seleccionar el mes final.", MsgBoxStyle.Information, g_strApp)
            cboMesFin.Focus()
            Exit Function
        End If

        ' Month codes are compared numerically with Val, so code 3 to code 12 passes, while 12 to
        ' 3 is rejected.
        mesIni = ItemData(cboMesInicio, (cboMesInicio.SelectedIndex))
        mesFin = ItemData(cboMesFin, (cboMesFin.SelectedIndex))
        If Val(mesIni) > Val(mesFin) Then
            MsgBox("El mes inicial no puede ser mayor que el mes final.", MsgBoxStyle.Information, g_strApp)
            cboMesInicio.Focus()
            Exit Function
        End If
        f_blnDatosCorrectos = True
    End Function
    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal. Nothing and DBNull become an empty string,
    ''' and each apostrophe is doubled, so a'b becomes a''b.
    ''' </summary>
    Private Function f_strTextoSQL(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return Replace(CStr(valor), "'", "''")
    End Function
    Private Sub Seleccionar()
        Dim rs_Encabezado_Detalle As DataSet, sSql As String
        Dim rs_Tercero As DataSet, mes As Integer, i As Integer
        On Error GoTo L0
        ' Clearing the old contents and inserting the new rows share one transaction, which is
        ' committed only after the last row is inserted.
        g_Tran = cn.BeginTransaction

        ' The work table is emptied completely, whatever range was used before, so afterwards it
        ' holds only this run's rows.
        Call f_intSQL("DELETE FROM CON_AUXILIAR_TERCERO", cn, g_Tran)

        ' rbtno selects accounts flagged tradicional = 'S'; otherwise accounts flagged niif = 'S'
        ' are read. Rows come ordered by third party, then by account.
        If rbtno.Checked Then
            rs_Tercero = f_dsDataSet("SELECT * FROM CONTABILIDAD WHERE Cod_Ter BETWEEN '" & f_strTextoSQL(txtTerceroInicial.Text) & "' AND '" & f_strTextoSQL(txtTerceroFinal.Text) _
            & "' AND Anno_Con ='" & f_strTextoSQL(txtAño.Text) & "' AND tradicional ='S' ORDER BY Cod_Ter, Cod_Cue", "t", cn, g_Tran)
        Else
            rs_Tercero = f_dsDataSet("SELECT * FROM CONTABILIDAD WHERE Cod_Ter BETWEEN '" & f_strTextoSQL(txtTerceroInicial.Text) & "' AND '" & f_strTextoSQL(txtTerceroFinal.Text) _
            & "' AND Anno_Con ='" & f_strTextoSQL(txtAño.Text) & "' AND niif ='S' ORDER BY Cod_Ter, Cod_Cue", "t", cn, g_Tran)
        End If
        pgb.Maximum = rs_Tercero.Tables(0).Rows.Count
        pgb.Value = 0
        pgb.Visible = True
        ' Despite its name, mes is a row index over the CONTABILIDAD rows, each carrying an
        ' account, a third party and its balance columns.
        For mes = 0 To rs_Tercero.Tables(0).Rows.Count - 1
            If rbtno.Checked Then
                sSql = "SELECT Num_Enc, Fec_Enc, Cod_Tmc, Des_Enc, Cod_Cue, Nom_Cue, Deb_Det, Cre_Det, Cod_Ter, Nit_Ter, Nom_Ter, " _
                & "MONTH(Fec_Enc) AS Mes FROM VIEW_CON_ENCABEZADO_DETALLE WHERE Cod_Cue ='" & f_strTextoSQL(rs_Tercero.Tables(0).Rows(mes).Item("Cod_Cue")) _
                & "' " & "AND Cod_Ter ='" & f_strTextoSQL(rs_Tercero.Tables(0).Rows(mes).Item("Cod_Ter")) & "' " & "AND YEAR(Fec_Enc) ='" & f_strTextoSQL(txtAño.Text) & "' " _
                & "AND MONTH(Fec_Enc) BETWEEN " & ItemData(cboMesInicio, (cboMesInicio.SelectedIndex)) & " AND " & ItemData(cboMesFin, _
                (cboMesFin.SelectedIndex))
                ' The month codes from the lists go into the SQL unquoted, as numbers compared
                ' with MONTH(Fec_Enc).
                rs_Encabezado_Detalle = f_dsDataSet(sSql, "t", cn, g_Tran)
            Else
                ' The NIIF query still filters on Cod_Cue, but it returns Cod_Cue_niif and
                ' Nom_Cue_niif for the inserted rows.
                sSql = "SELECT Num_Enc, Fec_Enc, Cod_Tmc, Des_Enc, Cod_Cue_niif, Nom_Cue_niif, Deb_Det, Cre_Det, Cod_Ter, Nit_Ter, Nom_Ter, " _
                & "MONTH(Fec_Enc) AS Mes FROM VIEW_CON_ENCABEZADO_DETALLE WHERE Cod_Cue ='" & f_strTextoSQL(rs_Tercero.Tables(0).Rows(mes).Item("Cod_Cue")) _
                & "' " & "AND Cod_Ter ='" & f_strTextoSQL(rs_Tercero.Tables(0).Rows(mes).Item("Cod_Ter")) & "' " & "AND YEAR(Fec_Enc) ='" & f_strTextoSQL(txtAño.Text) & "' " _
                & "AND MONTH(Fec_Enc) BETWEEN " & ItemData(cboMesInicio, (cboMesInicio.SelectedIndex)) & " AND " & ItemData(cboMesFin, (cboMesFin.SelectedIndex))
                rs_Encabezado_Detalle = f_dsDataSet(sSql, "t", cn, g_Tran)
            End If
            ' A row with no movements in the month range adds nothing to the work table, even if
            ' it has an opening balance.
            If rs_Encabezado_Detalle.Tables(0).Rows.Count > 0 Then
                dblSaldoDebito = 0
                dblSaldoCredito = 0
                ' When the starting month code is 0, the opening balance is taken directly from
                ' Sal_0 (Sal_0_niif for NIIF). It goes on the debit or credit side according to
                ' Nat_Cue.
                If ItemData(cboMesInicio, (cboMesInicio.SelectedIndex)) = 0 Then
                    If rs_Tercero.Tables(0).Rows(mes).Item("Nat_Cue") = "D" Then
                        If rbtno.Checked Then
                            dblSaldoDebito = rs_Tercero.Tables(0).Rows(mes).Item("Sal_0")
                        Else
                            dblSaldoDebito = rs_Tercero.Tables(0).Rows(mes).Item("Sal_0_niif")
                        End If
                    Else
                        If rbtno.Checked Then
                            dblSaldoCredito = rs_Tercero.Tables(0).Rows(mes).Item("Sal_0")
                        Else
                            dblSaldoCredito = rs_Tercero.Tables(0).Rows(mes).Item("Sal_0_niif")
                        End If

                    End If
                Else
                    ' Otherwise the balance columns before the starting month are summed: for a
                    ' debit account starting at month code 3 that is Sal_0 + sal_1 + sal_2. Under
                    ' NIIF only column 0 switches to Sal_0_niif; the later columns are read as
                    ' sal_i.
                    If rs_Tercero.Tables(0).Rows(mes).Item("Nat_Cue") = "D" Then
                        For i = 0 To (ItemData(cboMesInicio, (cboMesInicio.SelectedIndex)) - 1)
                            dblSaldoDebito = dblSaldoDebito + (rs_Tercero.Tables(0).Rows(mes).Item(If(i = 0 AndAlso Not rbtno.Checked, "Sal_0_niif", "sal_" & i)))
                        Next i
                    Else
                        For i = 0 To (ItemData(cboMesInicio, (cboMesInicio.SelectedIndex)) - 1)
                            dblSaldoCredito = dblSaldoCredito + (rs_Tercero.Tables(0).Rows(mes).Item(If(i = 0 AndAlso Not rbtno.Checked, "Sal_0_niif", "sal_" & i)))
                        Next i
                    End If
                End If
                ' One work-table row is inserted per movement, and the opening balance is repeated
                ' on each. Later steps group by Sal_Debito and Sal_Credito and rely on that
                ' repetition.
                For i = 0 To (rs_Encabezado_Detalle.Tables(0).Rows.Count - 1)
                    If rbtno.Checked Then
                        ' Str writes amounts with a period as the decimal separator, whatever the
                        ' regional settings. The month name comes from MonthName applied to the
                        ' movement's month number, in upper case.
                        Call f_intSQL("INSERT INTO CON_AUXILIAR_TERCERO (Num_Encabezado, Cod_Movimiento, Fec_Encabezado, Des_Movimiento, Cod_Cuenta, Nom_Cuenta, " _
                        & "Nat_Cuenta, Sal_Debito, Sal_Credito, Debito, Credito, Cod_Tercero, Nit_Tercero, Nom_Tercero, Mes, Nom_Mes) VALUES('" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Num_Enc")) _
                        & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Cod_Tmc")) & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Fec_Enc")) _
                        & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Des_Enc")) & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Cod_Cue")) _
                        & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Nom_Cue")) & "','" & f_strTextoSQL(rs_Tercero.Tables(0).Rows(mes).Item("Nat_Cue")) _
                        & "','" & Str(dblSaldoDebito) & "','" & Str(dblSaldoCredito) & "','" & Str(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Deb_Det")) _
                        & "','" & Str(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Cre_Det")) & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Cod_Ter")) _
                        & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Nit_Ter")) & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Nom_Ter")) _
                        & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Mes")) & "','" & UCase(MonthName((rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Mes")), False)) & "')", cn, g_Tran)
                    Else
                        Call f_intSQL("INSERT INTO CON_AUXILIAR_TERCERO (Num_Encabezado, Cod_Movimiento, Fec_Encabezado, Des_Movimiento, Cod_Cuenta, Nom_Cuenta, " _
                        & "Nat_Cuenta, Sal_Debito, Sal_Credito, Debito, Credito, Cod_Tercero, Nit_Tercero, Nom_Tercero, Mes, Nom_Mes) VALUES('" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Num_Enc")) _
                        & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Cod_Tmc")) & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Fec_Enc")) _
                        & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Des_Enc")) & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Cod_Cue_niif")) _
                        & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Nom_Cue_niif")) & "','" & f_strTextoSQL(rs_Tercero.Tables(0).Rows(mes).Item("Nat_Cue")) _
                        & "','" & Str(dblSaldoDebito) & "','" & Str(dblSaldoCredito) & "','" & Str(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Deb_Det")) _
                        & "','" & Str(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Cre_Det")) & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Cod_Ter")) _
                        & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Nit_Ter")) & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Nom_Ter")) _
                        & "','" & f_strTextoSQL(rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Mes")) & "','" & UCase(MonthName((rs_Encabezado_Detalle.Tables(0).Rows(i).Item("Mes")), False)) & "')", cn, g_Tran)

                    End If
                Next i

            End If
            pgb.Value = mes
        Next mes
        pgb.Visible = False
        g_Tran.Commit()
        Exit Sub
' The rollback runs only when f_blnError returns True. The error is not raised again; the
' flag set here makes btnAceptar_Click stop before the next steps.
L0:
        blnFallo = True
        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    Private Sub Auxiliar_Tercero()

        ' The three total steps have no error handlers of their own, so an error inside any of
        ' them jumps to L0 here.
        On Error GoTo L0

        ' All three updates share one transaction and commit together.
        g_Tran = cn.BeginTransaction

        ' The steps only read the Debito, Credito and opening-balance columns written by
        ' Seleccionar, and each step writes its own pair of columns.
        Call Saldos_Por_Mes_Cuenta_Tercero()
        Call Saldos_Por_Cuenta_Tercero()
        Call Saldos_Por_Tercero()

        g_Tran.Commit()

        Exit Sub

L0:
        blnFallo = True
        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If

    End Sub
    ''' <summary>
    ''' Writes into Deb_Mes and Cre_Mes of each row the sums of debits and credits for its account,
    ''' third party and month. For example, two March movements of 100 and 50 on the same account
    ''' and third party give Deb_Mes 150 on both rows.
    ''' </summary>
    Private Sub Saldos_Por_Mes_Cuenta_Tercero()

        Dim rs_Auxiliar_Tercero As DataSet, mes As Integer, sSql As String

        rs_Auxiliar_Tercero = f_dsDataSet("SELECT Cod_Cuenta, Cod_Tercero, Mes, Nom_Mes, SUM(Debito) AS Debito, SUM(Credito) AS Credito FROM CON_AUXILIAR_TERCERO " _
            & "GROUP BY Cod_Cuenta, Cod_Tercero, Mes, Nom_Mes ORDER BY Cod_Tercero, Mes, Cod_Cuenta", "t", cn, g_Tran)
        pgb.Value = 0
        pgb.Maximum = rs_Auxiliar_Tercero.Tables(0).Rows.Count
        pgb.Visible = True
        For mes = 0 To rs_Auxiliar_Tercero.Tables(0).Rows.Count - 1
            sSql = "UPDATE CON_AUXILIAR_TERCERO SET Deb_Mes ='" & Str(rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Debito")) _
            & "', Cre_Mes ='" & Str(rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Credito")) & "' WHERE Cod_Cuenta ='" _
            & f_strTextoSQL(rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Cod_Cuenta")) & "' AND " & "Cod_Tercero ='" & f_strTextoSQL(rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Cod_Tercero")) _
            & "' AND " & "Mes ='" & f_strTextoSQL(rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Mes")) & "'"
            Call f_intSQL(sSql, cn, g_Tran)
            pgb.Value = mes
        Next mes
        pgb.Visible = False
    End Sub
    ''' <summary>
    ''' Sets Deb_Cuenta and Cre_Cuenta to movements plus opening balance: debits summing 500 with
    ''' Sal_Debito 1200 give Deb_Cuenta 1700. The UPDATE keys on account and third party only, so if
    ''' one such pair formed several groups, the group processed last would set the values.
    ''' </summary>
    Private Sub Saldos_Por_Cuenta_Tercero()

        Dim rs_Auxiliar_Tercero As DataSet, mes As Integer, sSql As String

        rs_Auxiliar_Tercero = f_dsDataSet("SELECT Cod_Cuenta, Cod_Tercero, Nat_Cuenta, Sal_Debito, Sal_Credito, SUM(Debito) AS Debito, SUM(Credito) AS Credito FROM CON_AUXILIAR_TERCERO " _
            & "GROUP BY Cod_Cuenta, Cod_Tercero, Nat_Cuenta, Sal_Debito, Sal_Credito ORDER BY Cod_Tercero, Cod_Cuenta", "t", cn, g_Tran)
        pgb.Value = 0
        pgb.Maximum = rs_Auxiliar_Tercero.Tables(0).Rows.Count
        pgb.Visible = True
        For mes = 0 To rs_Auxiliar_Tercero.Tables(0).Rows.Count - 1
            dblDebito = 0
            dblCredito = 0
            dblDebito = rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Debito") + rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Sal_Debito")
            dblCredito = rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Credito") + rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Sal_Credito")
            sSql = "UPDATE CON_AUXILIAR_TERCERO SET Deb_Cuenta ='" & Str(dblDebito) & "', Cre_Cuenta ='" & Str(dblCredito) & "' WHERE Cod_Cuenta ='" & f_strTextoSQL(rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Cod_Cuenta")) & "' AND " _
            & "Cod_Tercero ='" & f_strTextoSQL(rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Cod_Tercero")) & "'"
            Call f_intSQL(sSql, cn, g_Tran)
            pgb.Value = mes
        Next mes
        pgb.Visible = False
    End Sub
    ''' <summary>
    ''' Computes one balance per third party across all its accounts and writes it into Deb_Tercero
    ''' and Cre_Tercero on every row of that party.
    ''' </summary>
    Private Sub Saldos_Por_Tercero()
        Dim rs_Auxiliar_Tercero As DataSet, rs_Tercero As DataSet, sSql As String, i As Integer, mes As Integer

        rs_Tercero = f_dsDataSet("SELECT Cod_Tercero FROM CON_AUXILIAR_TERCERO GROUP BY Cod_Tercero", "t", cn, g_Tran)
        pgb.Value = 0
        pgb.Maximum = rs_Tercero.Tables(0).Rows.Count
        pgb.Visible = True
        For i = 0 To rs_Tercero.Tables(0).Rows.Count - 1
            ' Grouping by account makes each repeated opening balance count once, not once per
            ' movement.
            rs_Auxiliar_Tercero = f_dsDataSet("SELECT Cod_Cuenta, Nat_Cuenta, Cod_Tercero, Sal_Debito, Sal_Credito, SUM(DEBITO) AS DEBITO, SUM(CREDITO) AS CREDITO FROM CON_AUXILIAR_TERCERO WHERE Cod_Tercero ='" _
            & f_strTextoSQL(rs_Tercero.Tables(0).Rows(i).Item("Cod_Tercero")) & "' " & "GROUP BY Cod_Tercero, Cod_Cuenta, Nat_Cuenta, Sal_Debito, " _
            & "Sal_Credito ORDER BY Cod_Tercero", "t", cn, g_Tran)
            ' The totals restart for each third party.
            dblTerceroSaldoDebito = 0
            dblTerceroSaldoCredito = 0
            For mes = 0 To rs_Auxiliar_Tercero.Tables(0).Rows.Count - 1
                ' Debit-nature accounts add Sal_Debito + Debito - Credito to the debit total; the
                ' others add Sal_Credito + Credito - Debito to the credit total. A debit account
                ' with 100, 50 and 20 adds 130, and a credit account with 40, 10 and 5 adds 45.
                ' The two sides are kept apart and are not netted against each other.
                If rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Nat_Cuenta") = "D" Then
                    dblTerceroSaldoDebito = dblTerceroSaldoDebito + rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Sal_Debito") + rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Debito") - rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Credito")
                Else
                    dblTerceroSaldoCredito = dblTerceroSaldoCredito + rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Sal_Credito") + rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Credito") - rs_Auxiliar_Tercero.Tables(0).Rows(mes).Item("Debito")
                End If
            Next mes
            sSql = "UPDATE CON_AUXILIAR_TERCERO SET Deb_Tercero ='" & Str(dblTerceroSaldoDebito) & "', Cre_Tercero ='" & Str(dblTerceroSaldoCredito) & "' WHERE Cod_Tercero ='" _
            & f_strTextoSQL(rs_Tercero.Tables(0).Rows(i).Item("Cod_Tercero")) & "'"
            Call f_intSQL(sSql, cn, g_Tran)
            pgb.Value = i
        Next i
        pgb.Visible = False
    End Sub

    ''' <summary>
    ''' Loads the report from the Reportes folder under the application directory and passes the
    ''' chosen month names and year as quoted string formulas. It then binds the whole work table
    ''' and shows the report modally; any exception goes to f_blnError.
    ''' </summary>
    Private Sub Imprimir_Auxiliar_Tercero()
        Dim sSql As String
        Try
            With frmReporteNet
                Cursor.Current = Cursors.WaitCursor
                .Text = "Auxiliar de Terceros"
                With .g_Reporte
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Auxiliar_Tercero.rpt", OpenReportMethod.OpenReportByDefault)
                    .DataDefinition.FormulaFields.Item("MesDesde").Text = "'" & cboMesInicio.Text & "'"
                    .DataDefinition.FormulaFields.Item("MesHasta").Text = "'" & cboMesFin.Text & "'"
                    .DataDefinition.FormulaFields.Item("Año").Text = "'" & txtAño.Text & "'"
                    ' No filter is needed, because Seleccionar left only this run's rows in the
                    ' table.
                    sSql = "SELECT * FROM con_auxiliar_tercero "
                    .SetDataSource(f_dtDataTable(sSql, g_strConexion))
                End With
                ' The cursor is restored before the modal dialog opens, so it does not stay busy
                ' while the report is being viewed.
                Cursor.Current = Cursors.Arrow
                .ShowDialog()
            End With
        Catch ex As Exception
            f_blnError("")
        End Try
    End Sub

    Private Sub Frame1_Enter(sender As Object, e As EventArgs) Handles Frame1.Enter

    End Sub
End Class
