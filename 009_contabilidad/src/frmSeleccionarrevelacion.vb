' Builds the accounting reports of the accounting module for a chosen year, month, statement type
' and standard: the local chart (tradicional = 'S') or the NIIF chart. btnAceptar_Click validates
' the input, copies year and month into globals and runs the single report whose flag is set on
' mdiContabilidad. The balance reports copy the year's Contabilidad rows into Contabilidad_Aux and
' zero the movement columns. Movimiento_Balance then fills movement before the month and in the
' month, and rolls it up the cod_depende chain, all inside g_Tran. After the commit, an Imprimir
' routine computes balances by account nature, fills a work table and hands it to frmReporteNet's
' Crystal report. The NIIF statements run calculos twice to fill val_enero in con_concepto_niif
' before printing.
#Region "Librerias"
Imports System.Data
Imports SyS
Imports SqlS
Imports CrystalDecisions.CrystalReports.Engine
#End Region

''' <summary>
''' Report dialog. The user picks year, month, statement type and local or NIIF accounts. A flag set
''' on mdiContabilidad before opening decides which report btnAceptar builds. Most reports rebuild
''' Contabilidad_Aux for the chosen year, compute the month's movements into it, write a work table
''' and feed that table to a Crystal report.
''' </summary>
Public Class frmSeleccionarrevelacion

#Region "Variables del Formulario"

    Friend blnImpBalanceGralRes As Boolean
    Friend blnImpLibroMayorBalances As Boolean
    Friend blnImpLibroDiarioF1 As Boolean
    Friend blnImpLibroDiarioF2 As Boolean
    Friend blnImpBalanceGralCom As Boolean
    Friend blnImpBalanceGralMov As Boolean
    Friend blnImpBalanceGralCua As Boolean

    Friend blnnotas As Boolean

    ''' <summary>
    ''' Month name from Mes(), written into the MES_BAL or MES column of the work tables. It stays
    ''' Nothing until Mes() runs, so each Imprimir routine calls Mes() before its inserts.
    ''' </summary>
    Dim sMes As String
    ''' <summary>
    ''' For the row being processed, dSaldo is the balance before the month and dSaldos the closing
    ''' balance. Both are form-level, so every Imprimir routine overwrites them row by row. The
    ''' class-total logic reads whatever they hold after the nature calculation.
    ''' </summary>
    Dim sMesAnt As String, dSaldo As Double, dSaldos As Double
    ''' <summary>
    ''' Kept at form level so the class totals found on rows '1', '2' and '3' carry over to the rows
    ''' that follow.
    ''' </summary>
    Dim dActivo As Double, sCueActivo As String
    Dim dPasivo As Double, sCuePasivo As String
    Dim dPatrimonio As Double
    ''' <summary>
    ''' Prior-period class totals. Only ImprimirBalanceGComparativo sets them, from dSaldo on the
    ''' class rows '1', '2' and '3'. Like the current totals, they carry forward to every later row
    ''' that is inserted.
    ''' </summary>
    Dim dActivoAnt As Double
    Dim dPatrimonioAnt As Double
    Dim dPasivoAnt As Double
    ''' <summary>
    ''' 'S' or 'N' written to the Sum_Valor column. It is recomputed for each row from the length of
    ''' the account code before the insert.
    ''' </summary>
    Dim strSumaValor As String
    ''' <summary>
    ''' Month movement (deb_2, cre_2) of the current row, used by the ledger and the consolidated
    ''' balance. Both reset these at the top of each row.
    ''' </summary>
    Dim dDebito As Double
    Dim dCredito As Double
    ''' <summary>
    ''' Opening debit and credit of a ledger row: the year's opening figure plus the movement before
    ''' the month. Used only by ImprimirLibroMayorBalances.
    ''' </summary>
    Dim dDebitoAnterior As Double
    Dim dCreditoAnterior As Double

#End Region
    ''' <summary>
    ''' Clears the report flags so the next opening of the dialog doesn't start the last report
    ''' again.
    ''' </summary>
    Private Sub frmSeleccionarrevelacion_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        blnPantalla = False
        ' btnAceptar_Click ends each report with Me.Close, so this handler also runs after every
        ' report. The flags are therefore cleared whether or not the report routine cleared them
        ' itself.
        DescargarVar()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the month and type combos and defaults the year before the form is shown. The Load
    ''' handler runs later and adjusts the standard option and the concept values.
    ''' </summary>
    Sub New()
        InitializeComponent()
        ' Months 1 to 12 and statement types above 0 are loaded, each keeping its code as item
        ' data.
        SqlS.LlenarObjeto("MESES", "Nom_Mes", "Cod_Mes", "Cod_Mes > 0 AND Cod_Mes < 13",
                          "Cod_Mes", cboMes, g_strConexion, -1)

        SqlS.LlenarObjeto("con_tipo_niif", "Nom_tipo", "Cod_tipo", "Cod_tipo > 0",
                         "Cod_tipo", cbotipo, g_strConexion, -1)

        ' Defaults to the working year. DatosOk later requires a four-digit value between 1990 and
        ' the current year.
        txtAno.Text = CStr(g_intAñoTrabajo)
        ' The current month is chosen by name in the current culture. Nom_Mes must match that
        ' text, or no month is preselected and DatosOk asks for one.
        pg.f_intEncontrarCombo(cboMes, MonthName(Month(Now())))
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which clears the report flags, so cancelling also drops the
    ''' pending report request.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Contabilidad_Aux is copied with SELECT *, so its rows arrive with whatever movement values
    ''' contabilidad holds. Zeroing is required because the month pass only touches accounts with
    ''' movement and the rollups add with deb_2 = deb_2 + ...
    ''' </summary>
    Private Sub Saldos_Cero()

        Dim strSQL As String
        strSQL = "UPDATE contabilidad_aux SET deb_1 = 0, deb_2 = 0, cre_1 = 0, cre_2 =0"
        ' Runs in the caller's open transaction g_Tran, so the zeroing commits or rolls back
        ' together with the copy into Contabilidad_Aux and the movement pass.
        SqlS.f_intSQL(strSQL, cn, g_Tran)
    End Sub

    ''' <summary>
    ''' Doubles single quotes for use inside a SQL literal, e.g. D'AGUA becomes D''AGUA. Nothing and
    ''' DBNull give an empty string.
    ''' </summary>
    Private Function f_strLiteral(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

#Region "CALCULOS"

    ''' <summary>
    ''' Walks the cod_depende chain from strCod_Depende upward until a row whose cod_depende is '-'.
    ''' The same amounts are added at every level. Each code in the chain must have a row, and the
    ''' chain must reach '-' with no cycle, or the loop fails or never ends. Only the first level is
    ''' filtered by cod_ter = '' in the SELECT; the UPDATEs at every level are.
    ''' </summary>
    Private Sub Sumar_Valor_Anterior(ByVal strCod_Depende As String, ByVal strDeb_1 As String, ByVal strCre_1 As String)

        Dim DsDepende As DataSet
        Dim strSQL As String
        Dim strCod_Depende_Nuevo As String

        ' rbtno.Checked picks the rows marked tradicional = 'S'. Otherwise the rows marked niif =
        ' 'S' are used, here and in every other query that branches on rbtno.
        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(strCod_Depende) & "' AND tradicional = 'S' AND cod_ter =''"
        Else
            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(strCod_Depende) & "' AND niif = 'S' AND cod_ter =''"
        End If
        ' Reads the first parent row to learn its own cod_depende, which starts the climb below.
        ' The amounts are added to this parent before the loop begins.
        DsDepende = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
        Application.DoEvents()
        If DsDepende.Tables(0).Rows.Count > 0 Then
            If rbtno.Checked = True Then
                ' The amount is added to the stored value, not assigned. A parent shared by
                ' several posting accounts therefore collects all of them: 110505 with deb_1 100
                ' and 110510 with deb_1 50 under parent 1105 leave 150 on 1105.
                strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(CStr(strDeb_1)) & ", cre_1 = cre_1 + " & Str(CStr(strCre_1)) & " WHERE cod_cue ='" & f_strLiteral(strCod_Depende) & "' AND tradicional = 'S' AND cod_ter =''"
            Else
                strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(CStr(strDeb_1)) & ", cre_1 = cre_1 + " & Str(CStr(strCre_1)) & " WHERE cod_cue ='" & f_strLiteral(strCod_Depende) & "' AND niif = 'S' AND cod_ter =''"
            End If
            SqlS.f_intSQL(strSQL, cn, g_Tran)
            ' This parent's cod_depende names the next level up. The loop adds the same pair at
            ' each level until it meets '-'.
            strCod_Depende_Nuevo = CStr(DsDepende.Tables(0).Rows(0).Item("cod_depende"))

            ' '-' marks the top of a chain. For 110505 whose parents are 1105, 11 and 1 (1 having
            ' cod_depende '-'), the amount is added to 1105, 11 and 1, and the posting account
            ' keeps its own figure.
            Do Until strCod_Depende_Nuevo = "-"
                If rbtno.Checked = True Then
                    strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(strCod_Depende_Nuevo) & "' and tradicional = 'S'"

                Else
                    strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(strCod_Depende_Nuevo) & "' and niif = 'S'"

                End If
                ' Rows(0) of this SELECT supplies the next cod_depende. The UPDATE that follows
                ' works by code and standard and does not use the row.
                DsDepende = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
                If rbtno.Checked = True Then
                    strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(CStr(strDeb_1)) & ", cre_1 = cre_1 + " & Str(CStr(strCre_1)) & " WHERE cod_cue ='" & f_strLiteral(strCod_Depende_Nuevo) & "' AND tradicional = 'S' AND cod_ter =''"
                Else
                    strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(CStr(strDeb_1)) & ", cre_1 = cre_1 + " & Str(CStr(strCre_1)) & " WHERE cod_cue ='" & f_strLiteral(strCod_Depende_Nuevo) & "' AND niif = 'S' AND cod_ter =''"
                End If
                SqlS.f_intSQL(strSQL, cn, g_Tran)
                strCod_Depende_Nuevo = CStr(DsDepende.Tables(0).Rows(0).Item("cod_depende"))
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Same walk as Sumar_Valor_Anterior for the month amounts, with no cod_ter filter, so rows for
    ''' third parties under the same code are updated too.
    ''' </summary>
    Private Sub Sumar_Valor_Rango_Seleccionado(ByVal strCod_Depende As String, ByVal strDeb_2 As String, ByVal strCre_2 As String)

        Dim DsDepende As DataSet
        Dim strSQL As String
        Dim strCod_Depende_Nuevo As String

        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(strCod_Depende) & "'and tradicional = 'S'"
        Else
            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(strCod_Depende) & "'and niif = 'S'"
        End If
        DsDepende = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
        If DsDepende.Tables(0).Rows.Count > 0 Then
            If rbtno.Checked = True Then
                ' Added to the running value, so a parent collects the month movement of all its
                ' children. For example, children with deb_2 30 and 20 give the parent 50 plus any
                ' amount it held itself.
                strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(CStr(strDeb_2)) & "', cre_2 = cre_2 + '" & Str(CStr(strCre_2)) & "' WHERE cod_cue ='" & f_strLiteral(strCod_Depende) & "' and tradicional = 'S'"
            Else
                strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(CStr(strDeb_2)) & "', cre_2 = cre_2 + '" & Str(CStr(strCre_2)) & "' WHERE cod_cue ='" & f_strLiteral(strCod_Depende) & "' and niif = 'S'"
            End If
            SqlS.f_intSQL(strSQL, cn, g_Tran)
            ' Same climb as Sumar_Valor_Anterior. The loop ends only when a row's cod_depende is
            ' '-'.
            strCod_Depende_Nuevo = CStr(DsDepende.Tables(0).Rows(0).Item("cod_depende"))
            Application.DoEvents()
            ' At each level the SELECT runs first to get the next cod_depende, then the UPDATE
            ' adds the same month amounts to every row with that code for the chosen standard.
            Do Until strCod_Depende_Nuevo = "-"
                If rbtno.Checked = True Then
                    strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(strCod_Depende_Nuevo) & "'and tradicional = 'S'"
                    DsDepende = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
                    strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(CStr(strDeb_2)) & "', cre_2 = cre_2 + '" & Str(CStr(strCre_2)) & "' WHERE cod_cue ='" & f_strLiteral(strCod_Depende_Nuevo) & "'and tradicional = 'S'"
                Else
                    strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(strCod_Depende_Nuevo) & "'and niif = 'S'"
                    DsDepende = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
                    strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(CStr(strDeb_2)) & "', cre_2 = cre_2 + '" & Str(CStr(strCre_2)) & "' WHERE cod_cue ='" & f_strLiteral(strCod_Depende_Nuevo) & "'and niif = 'S'"

                End If
                SqlS.f_intSQL(strSQL, cn, g_Tran)
                strCod_Depende_Nuevo = CStr(DsDepende.Tables(0).Rows(0).Item("cod_depende"))
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Fills the movement columns of Contabilidad_Aux for the selected period and standard. It must
    ''' run after the year's rows are copied and zeroed, inside the caller's open g_Tran, because
    ''' every query and update here passes cn and g_Tran.
    ''' </summary>
    Private Sub Movimiento_Balance()

        Dim strSQL As String = ""
        Dim dsMovimiento As DataSet
        Dim dsSaldoActualizado As DataSet
        Dim intCont As Integer

        ' Two passes. The first fills deb_1/cre_1 with movement before the period, the second
        ' fills deb_2/cre_2 with the period itself. Each posting account's amounts are then added
        ' up its cod_depende chain. For month code 13, the first pass takes the whole year for
        ' accounts 1 to 3 and the second the whole year for accounts 4 to 5.
        If pg.ItemData(cboMes, cboMes.SelectedIndex) = 13 Then

            ' Each server type needs its own date syntax: YEAR() and MONTH() on SQL Server,
            ' extract() on Firebird. If g_strTipoServidor matches neither, strSQL stays empty.
            If g_strTipoServidor = "SQL SERVER" Then

                If rbtno.Checked = True Then
                    ' Codes are compared as text, so '1' to '399999999999' takes classes 1 to 3,
                    ' for example '11' and '3105', but not '4'. The month-13 queries have no
                    ' cod_tmc filter.
                    strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                   "view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & CStr(g_intAñoActual) & _
                   "' AND MONTH(fec_enc) BETWEEN '1' AND '12' AND cod_cue BETWEEN '1' AND '399999999999' and tradicional = 'S' " & _
                   "GROUP BY cod_cue ORDER BY cod_cue"

                Else
                    ' The NIIF form groups on cod_cue_niif, so the update loop below reads the
                    ' debito and credito of each NIIF code and looks it up as cod_cue in
                    ' Contabilidad_Aux.
                    strSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                   "view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & CStr(g_intAñoActual) & _
                   "' AND MONTH(fec_enc) BETWEEN '1' AND '12' AND cod_cue_niif BETWEEN '1' AND '399999999999' " & _
                   "GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then

                ' The Firebird form has no tradicional or niif filter and always returns the
                ' column cod_cue.
                strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                       "view_con_encabezado_detalle WHERE extract (YEAR from fec_enc) ='" & CStr(g_intAñoActual) & _
                       "' AND extract (MONTH from fec_enc) BETWEEN '1' AND '12' AND cod_cue BETWEEN '1' AND '399999999999' " & _
                       "GROUP BY cod_cue ORDER BY cod_cue"

            End If
        Else

            ' Months before the selected one: for April (4) this is January to March. Entries with
            ' cod_tmc 'CCA' are excluded here and in the month pass.
            If g_strTipoServidor = "SQL SERVER" Then

                If rbtno.Checked = True Then
                    ' MONTH(fec_enc) < g_bytMes. For January (1) no month qualifies, so the result
                    ' is empty and deb_1 and cre_1 keep the zeros written by Saldos_Cero.
                    strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                  "view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & CStr(g_intAñoActual) & _
                  "' AND MONTH(fec_enc) <'" & CStr(g_bytMes) & _
                  "' AND cod_tmc <> 'CCA' and tradicional = 'S' GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    ' NIIF prior movement is grouped by cod_cue_niif with no niif filter on the
                    ' view rows.
                    strSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                   "view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & CStr(g_intAñoActual) & _
                   "' AND MONTH(fec_enc) <'" & CStr(g_bytMes) & _
                   "' AND cod_tmc <> 'CCA' GROUP BY cod_cue_niif ORDER BY cod_cue_niif"

                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                  "view_con_encabezado_detalle WHERE extract (YEAR from fec_enc) ='" & CStr(g_intAñoActual) & _
                  "' AND extract (MONTH from fec_enc) <'" & CStr(g_bytMes) & _
                  "' AND cod_tmc <> 'CCA' GROUP BY cod_cue ORDER BY cod_cue"
            End If
        End If

        dsMovimiento = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
        ' The bar is reset and shown for the first pass. Maximum is set only when rows exist, so
        ' an empty pass leaves the previous Maximum in place.
        pgb.Value = 0
        pgb.Visible = True
        ' With no prior movement the loop is skipped. The month pass below still runs.
        If dsMovimiento.Tables(0).Rows.Count > 0 Then
            pgb.Maximum = dsMovimiento.Tables(0).Rows.Count

            For intCont = 0 To dsMovimiento.Tables(0).Rows.Count - 1

                With dsMovimiento.Tables(0)

                    If rbtno.Checked = True Then
                        ' Str, not CStr, writes amounts with '.' as the decimal separator whatever
                        ' the regional settings. 1234.5 becomes " 1234.5", with a leading space
                        ' for non-negative numbers. The SET replaces the posting account's own
                        ' value; parents are updated by addition.
                        strSQL = "UPDATE contabilidad_aux SET deb_1 ='" & _
                        Str(.Rows(intCont).Item("debito")) & "', cre_1 ='" & Str(.Rows(intCont).Item("credito")) & _
                        "' WHERE cod_cue ='" & f_strLiteral(.Rows(intCont).Item("cod_cue")) & "' and " & _
                       "tradicional = '" & "S" & "'"
                        ' The update touches every Contabilidad_Aux row with this code and
                        ' standard, including rows carrying a third party under the same code.
                        SqlS.f_intSQL(strSQL, cn, g_Tran)

                        ' Re-reads the row to get its cod_depende and the values just written.
                        ' These feed the rollup to the parents.
                        strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(.Rows(intCont).Item("cod_cue")) & "' and " & _
                       "tradicional = '" & "S" & "'"

                    Else
                        strSQL = "UPDATE contabilidad_aux SET deb_1 ='" & _
                        Str(.Rows(intCont).Item("debito")) & "', cre_1 ='" & Str(.Rows(intCont).Item("credito")) & _
                        "' WHERE cod_cue ='" & f_strLiteral(.Rows(intCont).Item("cod_cue_niif")) & "' and " & _
                       "niif = '" & "S" & "'"
                        SqlS.f_intSQL(strSQL, cn, g_Tran)

                        strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(.Rows(intCont).Item("cod_cue_niif")) & "' and " & _
                       "niif = '" & "S" & "'"
                    End If

                    ' The row is read through cn and g_Tran so that the update just made in the
                    ' same transaction is visible.
                    dsSaldoActualizado = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
                End With

                With dsSaldoActualizado.Tables(0)
                    ' An account with movement but no Contabilidad_Aux row for the chosen standard
                    ' is skipped in this pass.
                    If .Rows.Count <> 0 Then
                        ' Passes the values of the first matching row. An account with debito 200
                        ' gets deb_1 200, and 200 is then added to each of its ancestors.
                        Sumar_Valor_Anterior(CStr(.Rows(0).Item("cod_depende")), CStr(.Rows(0).Item("deb_1")), CStr(.Rows(0).Item("cre_1")))
                    End If
                End With
                ' Value runs from 0 to Count - 1, so the bar stops one step short of Maximum.
                pgb.Value = intCont
            Next
        End If

        ' Movement of the selected month only: for April (4), MONTH(fec_enc) = 4.
        If pg.ItemData(cboMes, cboMes.SelectedIndex) = 13 Then
            If g_strTipoServidor = "SQL SERVER" Then
                If rbtno.Checked = True Then
                    strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                      "view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & CStr(g_intAñoActual) & _
                      "' AND MONTH(fec_enc) BETWEEN '1'  AND '12' AND cod_cue BETWEEN '4' AND '599999999999' and tradicional = 'S' " & _
                      "GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                    "view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & CStr(g_intAñoActual) & _
                    "' AND MONTH(fec_enc) BETWEEN '1'  AND '12' AND cod_cue_niif BETWEEN '4' AND '599999999999' " & _
                    "GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                       "view_con_encabezado_detalle WHERE extract (YEAR from fec_enc) ='" & CStr(g_intAñoActual) & _
                       "' AND extract (MONTH from fec_enc) BETWEEN '1'  AND '12' AND cod_cue BETWEEN '4' AND '599999999999' " & _
                       "GROUP BY cod_cue ORDER BY cod_cue"

            End If
        Else
            If g_strTipoServidor = "SQL SERVER" Then
                If rbtno.Checked = True Then

                    strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                  "view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & CStr(g_intAñoActual) & _
                  "' AND MONTH(fec_enc) ='" & CStr(g_bytMes) & _
                  "' AND cod_tmc <> 'CCA' and tradicional = 'S' GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                  "view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & CStr(g_intAñoActual) & _
                  "' AND MONTH(fec_enc) ='" & CStr(g_bytMes) & _
                  "' AND cod_tmc <> 'CCA' GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM " & _
                  "view_con_encabezado_detalle WHERE extract (YEAR from fec_enc) ='" & CStr(g_intAñoActual) & _
                  "' AND extract (MONTH from fec_enc) ='" & CStr(g_bytMes) & _
                  "' AND cod_tmc <> 'CCA' GROUP BY cod_cue ORDER BY cod_cue"
            End If
        End If

        ' Replaces the prior-movement result. dsSaldoActualizado is reused for the re-reads below.
        dsMovimiento = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
        ' The bar stays visible from the first pass. It is hidden at the end only when this pass
        ' found rows.
        pgb.Value = 0
        If dsMovimiento.Tables(0).Rows.Count > 0 Then

            pgb.Maximum = dsMovimiento.Tables(0).Rows.Count
            For intCont = 0 To dsMovimiento.Tables(0).Rows.Count - 1
                With dsMovimiento.Tables(0)
                    If rbtno.Checked = True Then
                        ' Assigns deb_2 and cre_2 on the posting account. Accounts with no month
                        ' movement keep the 0 from Saldos_Cero unless a child's rollup adds to
                        ' them.
                        strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & _
                        Str(.Rows(intCont).Item("debito")) & "', cre_2 ='" & Str(.Rows(intCont).Item("credito")) & _
                        "' WHERE cod_cue ='" & f_strLiteral(.Rows(intCont).Item("cod_cue")) & "' and " & _
                        "tradicional = '" & "S" & "'"
                        SqlS.f_intSQL(strSQL, cn, g_Tran)

                        strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(.Rows(intCont).Item("cod_cue")) & "' and " & _
                       "tradicional = '" & "S" & "'"

                    Else

                        strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & _
                        Str(.Rows(intCont).Item("debito")) & "', cre_2 ='" & Str(.Rows(intCont).Item("credito")) & _
                        "' WHERE cod_cue ='" & f_strLiteral(.Rows(intCont).Item("cod_cue_niif")) & "' and " & _
                        "niif = '" & "S" & "'"
                        SqlS.f_intSQL(strSQL, cn, g_Tran)

                        strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(.Rows(intCont).Item("cod_cue_niif")) & "' and " & _
                       "niif = '" & "S" & "'"
                    End If

                    dsSaldoActualizado = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)

                End With
                ' Rows(0) is read without a count check. Every account returned by the month query
                ' must have a Contabilidad_Aux row, or the error reaches the caller's handler.
                With dsSaldoActualizado.Tables(0)
                    ' A month debit of 40 on 110505 sets deb_2 to 40 there and adds 40 at 1105, 11
                    ' and 1.
                    Sumar_Valor_Rango_Seleccionado(CStr(.Rows(0).Item("cod_depende")), CStr(.Rows(0).Item("deb_2")), CStr(.Rows(0).Item("cre_2")))
                End With
                pgb.Value = intCont
            Next
            pgb.Visible = False
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Clears the report flags on mdiContabilidad and the third-party movement flag on frmTercero.
    ''' </summary>
    Private Sub DescargarVar()

        With mdiContabilidad
            .blnBalanceGeneralRes = False
            .blnBalanceCuadre = False
            .blnBalanceGeneralVeri = False
            .blnEstadoPG = False
            .blnEstadoPGAcueducto = False
            .blnBalanceGComparativo = False
            .blnBalancePrueba = False
            .blnEstadoCajaBancos = False
            .blnEstadoPGSComun = False
            .blnBalancePConsolidado = False
            .blnBalanceGeneral = False
            .blnLibDiaMayorizado = False
            .blnLibroMayorBalances = False
            .blnLibroDiarioF2 = False
            .blnLibroDiarioF1 = False
            .blnnotas = False
            .blnestadosifinanciera = False
        End With

        ' frmTercero's movement flag is reset together with the report flags each time this
        ' routine runs.
        frmTercero.g_blnMovimientoTercero = False
    End Sub
    ''' <summary>
    ''' Month names for the work tables. 0 gives "INICIAL" and leaves sMesAnt unchanged. A value
    ''' outside 0 to 12 keeps the names from the previous call.
    ''' </summary>
    Private Sub Mes()

        ' Reads g_bytMes, which btnAceptar_Click sets from the selected month's code before any
        ' report routine calls this.
        Select Case g_bytMes
            Case 0
                sMes = "INICIAL"
            Case 1
                ' January has no previous month name, so sMesAnt is set to the text "0".
                sMes = "ENERO" : sMesAnt = "0"
            Case 2
                sMes = "FEBRERO" : sMesAnt = "ENERO"
            Case 3
                sMes = "MARZO" : sMesAnt = "FEBRERO"
            Case 4
                sMes = "ABRIL" : sMesAnt = "MARZO"
            Case 5
                sMes = "MAYO" : sMesAnt = "ABRIL"
            Case 6
                sMes = "JUNIO" : sMesAnt = "MAYO"
            Case 7
                sMes = "JULIO" : sMesAnt = "JUNIO"
            Case 8
                sMes = "AGOSTO" : sMesAnt = "JULIO"
            Case 9
                sMes = "SEPTIEMBRE" : sMesAnt = "AGOSTO"
            Case 10
                sMes = "OCTUBRE" : sMesAnt = "SEPTIEMBRE"
            Case 11
                sMes = "NOVIEMBRE" : sMesAnt = "OCTUBRE"
            Case 12
                sMes = "DICIEMBRE" : sMesAnt = "NOVIEMBRE"

        End Select
    End Sub

#Region "BALANCE RESUMEN"

    ''' <summary>
    ''' Balance summary for classes 1 to 3. For every account it computes the closing balance by
    ''' nature, writes the nonzero ones with the running class totals into CON_BALANCE_GRAL_RES, and
    ''' shows Con_Balance_Gral_Res.rpt.
    ''' </summary>
    Private Sub ImprimirBalanceGeneralRes()
        Dim strSQL As String
        Dim dtBalance As DataTable
        Dim intCont As Integer


        If rbtno.Checked = True Then
            ' cod_cue is compared as text, so '11', '3105' and '3999999999' fall inside the range
            ' and '4' or '41' fall outside.
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE cod_cue >='1' AND cod_cue <='3999999999' AND cod_ter='' AND tradicional = 'S'" & _
                   "ORDER BY cod_cue;"
        Else
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE cod_cue >='1' AND cod_cue <='3999999999' AND cod_ter='' AND niif = 'S'" & _
                  "ORDER BY cod_cue;"
        End If
        ' Read through g_strConexion after BalanceGeneralRes has committed, so the movement
        ' computed by Movimiento_Balance is visible.
        dtBalance = SqlS.f_dtDataTable(strSQL, g_strConexion)

        ' The rows were read through a separate connection. The transaction starts here so the
        ' delete and all inserts commit or fail together.
        g_Tran = cn.BeginTransaction
        ' Last run's rows are cleared so the report shows this period only. The delete is inside
        ' the new transaction, so on failure the old rows stay.
        strSQL = "DELETE FROM CON_BALANCE_GRAL_RES;"
        SqlS.f_intSQL(strSQL, cn, g_Tran)
        ' Sets sMes for the MES_BAL column from g_bytMes.
        Mes()
        pgb.Value = 0
        pgb.Maximum = dtBalance.Rows.Count
        pgb.Visible = True

        For intCont = 0 To dtBalance.Rows.Count - 1
            dSaldos = 0
            With dtBalance

                If dtBalance.Rows.Count > 0 Then
                    If rbtno.Checked = True Then
                        ' Balance by account nature. dSaldo is the balance before the period and
                        ' dSaldos the closing balance. Debit nature: sal_0 100, deb_1 30, cre_1 10
                        ' gives dSaldo 120, and deb_2 5, cre_2 25 gives dSaldos 100. For credit
                        ' nature debits and credits swap roles.
                        If dtBalance.Rows(intCont).Item("nat_cue") = "D" Then
                            dSaldo = dtBalance.Rows(intCont).Item("sal_0") + _
                                     dtBalance.Rows(intCont).Item("deb_1") - _
                                     dtBalance.Rows(intCont).Item("cre_1")


                            dSaldos = CDbl(dSaldo) + dtBalance.Rows(intCont).Item("deb_2") - _
                                      dtBalance.Rows(intCont).Item("cre_2")
                        Else
                            dSaldo = dtBalance.Rows(intCont).Item("sal_0") + _
                                     dtBalance.Rows(intCont).Item("cre_1") - _
                                     dtBalance.Rows(intCont).Item("deb_1")


                            dSaldos = CDbl(dSaldo) + dtBalance.Rows(intCont).Item("cre_2") - _
                                      dtBalance.Rows(intCont).Item("deb_2")
                        End If
                    Else

                        If dtBalance.Rows(intCont).Item("nat_cue") = "D" Then
                            ' NIIF balances start from sal_0_niif. The deb and cre movement
                            ' columns are the same ones Movimiento_Balance filled for the chosen
                            ' standard.
                            dSaldo = dtBalance.Rows(intCont).Item("sal_0_niif") + _
                                    dtBalance.Rows(intCont).Item("deb_1") - _
                                    dtBalance.Rows(intCont).Item("cre_1")


                            dSaldos = CDbl(dSaldo) + dtBalance.Rows(intCont).Item("deb_2") - _
                                      dtBalance.Rows(intCont).Item("cre_2")
                        Else
                            dSaldo = dtBalance.Rows(intCont).Item("sal_0_niif") + _
                                     dtBalance.Rows(intCont).Item("cre_1") - _
                                     dtBalance.Rows(intCont).Item("deb_1")


                            dSaldos = CDbl(dSaldo) + dtBalance.Rows(intCont).Item("cre_2") - _
                                      dtBalance.Rows(intCont).Item("deb_2")
                        End If

                    End If

                End If


                ' The class rows '1', '2' and '3' set the asset, liability and equity totals.
                ' ORDER BY cod_cue puts each class row before its sub-accounts, so every inserted
                ' row carries the totals of the classes reached so far.
                If Len(dtBalance.Rows(intCont).Item("Cod_Cue")) = 1 Then

                    If Len(dtBalance.Rows(intCont).Item("Cod_Cue")) = 1 And _
                      dtBalance.Rows(intCont).Item("Cod_Cue") = "1" Then

                        sCueActivo = dtBalance.Rows(intCont).Item("Cod_Cue")
                        ' With class '1' at a closing balance of 5000, TOT_ACT is 5000 on this row
                        ' and on every later inserted row.
                        dActivo = dSaldos

                    ElseIf Len(dtBalance.Rows(intCont).Item("Cod_Cue")) = 1 And _
                        dtBalance.Rows(intCont).Item("Cod_Cue") = "2" Then

                        sCuePasivo = dtBalance.Rows(intCont).Item("Cod_Cue")
                        dPasivo = dSaldos

                    ElseIf Len(dtBalance.Rows(intCont).Item("Cod_Cue")) = 1 And _
                        dtBalance.Rows(intCont).Item("Cod_Cue") = "3" Then

                        ' A class with no row in the range leaves its total at the value the field
                        ' already held, which is 0 on a fresh form.
                        dPatrimonio = dSaldos
                    End If

                End If

                ' Only accounts with a nonzero closing balance reach the report.
                If dSaldos <> 0 Then
                    If rbtno.Checked = True Then
                        ' The account name has its apostrophes doubled, and the amounts go through
                        ' Str so the decimal separator is always '.'. The year is written from
                        ' g_intAñoActual.
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_RES (COD_CUE, NOM_CUE, SAL_CUE, TOT_ACT, " & _
                        "TOT_PAS, TOT_PAT, MES_BAL, ANNO) VALUES('" & f_strLiteral(dtBalance.Rows(intCont).Item("Cod_Cue")) & _
                        "','" & Replace(dtBalance.Rows(intCont).Item("Nom_Cue") & "", "'", "''") & "','" & Str(dSaldos) & _
                        "','" & Str(dActivo) & "','" & Str(dPasivo) & "','" & Str(dPatrimonio) & _
                        "','" & sMes & "','" & g_intAñoActual & "');"
                    Else
                        ' NIIF rows take their name from Nom_Cue_niif. The code is still taken
                        ' from Cod_Cue.
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_RES (COD_CUE, NOM_CUE, SAL_CUE, TOT_ACT, " & _
                       "TOT_PAS, TOT_PAT, MES_BAL, ANNO) VALUES('" & f_strLiteral(dtBalance.Rows(intCont).Item("Cod_Cue")) & _
                       "','" & Replace(dtBalance.Rows(intCont).Item("Nom_Cue_niif") & "", "'", "''") & "','" & Str(dSaldos) & _
                       "','" & Str(dActivo) & "','" & Str(dPasivo) & "','" & Str(dPatrimonio) & _
                       "','" & sMes & "','" & g_intAñoActual & "');"
                    End If
                    SqlS.f_intSQL(strSQL, cn, g_Tran)
                End If
            End With
            pgb.Value = intCont
        Next intCont
        ' Committed before the report reads CON_BALANCE_GRAL_RES through g_strConexion.
        g_Tran.Commit()
        pgb.Visible = False
        ' The wait cursor covers loading the .rpt file and reading the work table.
        Cursor.Current = Cursors.WaitCursor
        With frmReporteNet
            .Text = "Balance General Resumen"
            With .g_Reporte
                ' The layout is loaded from the Reportes folder under the application directory.
                ' Formula fields receive Crystal string literals wrapped in single quotes.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Balance_Gral_Res.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("Encabezado").Text = "'Balance General Resumen'"

                strSQL = "SELECT * FROM CON_BALANCE_GRAL_RES "
                ' The report receives a DataTable read from the committed work table, not the
                ' transaction's connection.
                .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            ' ShowDialog blocks until the report window closes. Only then does the caller clear
            ' the flags and close this dialog.
            .ShowDialog()
        End With
    End Sub

    ' ****************************************************************************************************
    '   Descripcion: Rutina que genera el balance general resumen, copiando los datos de la tabla
    '               contabilidad a la auxiliar, sumando de acuerdo a la naturaleza.
    ' ****************************************************************************************************
    Private Sub BalanceGeneralRes()
        ' Order matters: clear the work table, copy the year's accounts, zero the movement
        ' columns, compute movements, commit, then print. The report step reads through
        ' g_strConexion, not cn/g_Tran, so the data must already be committed.
        Try
            ' The transaction stored in g_Tran is also the one Saldos_Cero and Movimiento_Balance
            ' use, so the copy, zeroing and movement commit together.
            g_Tran = cn.BeginTransaction
            ' Contabilidad_Aux is shared by every balance report, so it is emptied before each
            ' copy.
            Dim strSQL As String = "DELETE FROM CONTABILIDAD_AUX;"
            SqlS.f_intSQL(strSQL, cn, g_Tran)
            If rbtno.Checked = True Then
                ' INSERT ... SELECT * needs Contabilidad and Contabilidad_Aux to have the same
                ' columns in the same order.
                strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con=" & g_intAñoActual & " AND tradicional = 'S'and cod_cue >='1' ORDER BY COD_CUE;"
                SqlS.f_intSQL(strSQL, cn, g_Tran)
            Else
                ' The NIIF copy takes the year's rows marked niif = 'S'. Movimiento_Balance
                ' matches them by cod_cue against the NIIF codes from the view.
                strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con=" & g_intAñoActual & " AND niif = 'S'and cod_cue >='1' ORDER BY COD_CUE;"

                SqlS.f_intSQL(strSQL, cn, g_Tran)
            End If

            Saldos_Cero()
            Movimiento_Balance()
            g_Tran.Commit()

            ' ImprimirBalanceGeneralRes starts its own transaction and stores it in the same
            ' g_Tran variable.
            ImprimirBalanceGeneralRes()
            ' Flags are cleared only when printing ends without error. The Me.Close in
            ' btnAceptar_Click clears them in any case.
            DescargarVar()
        Catch ex As Exception
            ' The transaction is rolled back only when f_blnError returns True.
            If f_blnError() Then
                ' If the error comes from the printing step, g_Tran already holds the printing
                ' transaction, so that is the one rolled back.
                SqlS.DeshacerTransaccion(g_Tran)
                pgb.Visible = False
                Exit Sub
            End If
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Checks run in this order: empty, negative, fewer than four digits, later than the current
    ''' year, earlier than 1990, then no month. "199" fails on length, a year after the current one
    ''' fails the year check.
    ''' </summary>
    Private Function DatosOk() As Boolean
        DatosOk = False
        If txtAno.TextLength = 0 Then
            MsgBox("Digite el año a trabajar.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtAno.Focus()
            Exit Function
        ElseIf Val(txtAno.Text) < 0 Then
            MsgBox("El año a trabajar no puede ser menor de cero.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtAno.Focus()
            Exit Function
        ElseIf Len(txtAno.Text) < 4 Then
            MsgBox("Digite el año a trabajar.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtAno.Focus()
            Exit Function
        ElseIf Val(txtAno.Text) > Year(Now) Then
            MsgBox("El año digitado es mayor que el actual.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtAno.Focus()
            Exit Function
        ElseIf Val(txtAno.Text) < 1990 Then
            MsgBox("El año digitado no puede ser menor a 1990.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtAno.Focus()
            Exit Function
        ElseIf cboMes.Text = "" Then
            MsgBox("Seleccione el mes a trabajar.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboMes.Focus()
            Exit Function

        End If
        DatosOk = True
    End Function

    ''' <summary>
    ''' The year and month are copied into globals before dispatch because every report routine
    ''' reads g_intAñoActual and g_bytMes, not the controls.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' _datosOK is never set to False after this point. Every branch below also tests it
        ' alongside its flag.
        Dim _datosOK As Boolean = True

        If Not DatosOk() Then Exit Sub

        ' CShort is safe here because DatosOk has already limited the year to between 1990 and the
        ' current year.
        g_intAñoActual = CShort(txtAno.Text)
        ' ItemData returns the month code stored by LlenarObjeto for the selected item, not its
        ' list position.
        g_bytMes = CByte(pg.ItemData(cboMes, cboMes.SelectedIndex))

        ' Check reconciliation is handled first and closes this dialog before opening its own.
        If _datosOK And mdiContabilidad.blnConciliacionCheque Then
            Me.Close()
            With frmTipoConciliacion
                .ShowDialog()
            End With
            Exit Sub
        End If

        ' Only one report runs: the first flag found set, in this order, wins.
        If _datosOK And mdiContabilidad.blnLibroMayorBalances Then
            ' The ledger, both journals and the posted journal clear the flags here. The balance
            ' routines clear them themselves after printing.
            LibroMayorBalances()
            DescargarVar()
            Me.Close()

        ElseIf _datosOK And mdiContabilidad.blnBalanceGeneralRes Then
            ' BalanceGeneralRes calls DescargarVar only when it succeeds. The Me.Close that
            ' follows clears the flags in either case through FormClosed.
            BalanceGeneralRes()
            Me.Close()

        ElseIf _datosOK And mdiContabilidad.blnLibroDiarioF1 Then
            LibroDiarioF1()
            DescargarVar()
            Me.Close()

        ElseIf _datosOK And mdiContabilidad.blnLibroDiarioF2 Then
            LibroDiarioF2()
            DescargarVar()
            Me.Close()

        ElseIf _datosOK And mdiContabilidad.blnBalanceGComparativo Then
            BalanceGComparativo()
            Me.Close()
        ElseIf _datosOK And mdiContabilidad.blnnotas Then
            ' notas and estadosniif do not call DescargarVar. Their flags are cleared when
            ' Me.Close runs FormClosed.
            notas()
            Me.Close()

        ElseIf _datosOK And mdiContabilidad.blnestadosifinanciera Then
            estadosniif()
            Me.Close()

        ElseIf _datosOK And mdiContabilidad.blnBalancePConsolidado Then
            BalancePConsolidado()
            Me.Close()

        ElseIf _datosOK And mdiContabilidad.blnBalanceCuadre Then
            BalanceCuadre()
            Me.Close()

        ElseIf _datosOK And mdiContabilidad.blnLibDiaMayorizado Then
            LibroDiarioMayorizado()
            DescargarVar()
            Me.Close()
        ElseIf _datosOK And mdiContabilidad.blnpresupuesto Then
            ' frmPresupuesto opens as an MDI child. This dialog closes right after, which clears
            ' the report flags.
            With frmPresupuesto
                .MdiParent = mdiContabilidad
                .Show()
                .Activate()
            End With
            Me.Close()
        ElseIf _datosOK And mdiContabilidad.blnplancontable Then
            ' This Close runs FormClosed, which disposes this form, before frmPlanContable is
            ' shown.
            Me.Close()
            With frmPlanContable
                .MdiParent = mdiContabilidad
                .Show()
                .Activate()
            End With
            Me.Close()
        End If
    End Sub

#Region "LIBRO MAYOR DE BALANCES"

    ''' <summary>
    ''' Same preparation as BalanceGeneralRes. The ledger is then built from levels 1 to 3 only,
    ''' without third-party rows.
    ''' </summary>
    Private Sub LibroMayorBalances()
        ' Lets the UI repaint before the long copy and movement work starts.
        Application.DoEvents()

        ' Any error jumps to L0, where the transaction is rolled back only when f_blnError returns
        ' True.
        On Error GoTo L0
        Dim dtAuxBalance As DataSet

        g_Tran = cn.BeginTransaction
        ' The work table is emptied inside the transaction, so a failure before the commit keeps
        ' the previous contents.
        SqlS.f_intSQL("DELETE FROM CONTABILIDAD_AUX;", cn, g_Tran)
        If rbtno.Checked = True Then
            SqlS.f_intSQL("INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con =" & _
                          CStr(g_intAñoActual) & " AND tradicional = 'S' and cod_cue >='1' ORDER BY COD_CUE;", _
                          cn, g_Tran)
        Else
            SqlS.f_intSQL("INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con =" & _
                          CStr(g_intAñoActual) & " AND niif = 'S' and cod_cue >='1' ORDER BY COD_CUE;", _
                          cn, g_Tran)
        End If

        Saldos_Cero()

        Movimiento_Balance()
        g_Tran.Commit()

        If rbtno.Checked = True Then
            ' niv_cuenta <= 3 keeps the top three levels of the chart. cod_ter = '' leaves out
            ' third-party rows even though the copy included them.
            dtAuxBalance = SqlS.f_dsDataSet("SELECT * FROM Contabilidad_Aux WHERE niv_cuenta <= 3 AND cod_ter = '' AND " & _
                                            "tradicional = 'S' ORDER BY Cod_Cue", "t", cn, g_Tran)
        Else
            dtAuxBalance = SqlS.f_dsDataSet("SELECT * FROM Contabilidad_Aux WHERE niv_cuenta <= 3 AND cod_ter = '' AND " & _
                                          "niif = 'S' ORDER BY Cod_Cue", "t", cn, g_Tran)
        End If
        ' The dataset is read before the print routine's new transaction begins, and is passed in.
        ImprimirLibroMayorBalances(dtAuxBalance)
        Exit Sub

L0:     If f_blnError() Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ' ****************************************************************************************************
    '   Descripcion: Rutina que genera el reporte auxiliar de Mayores y Balances
    ' ****************************************************************************************************
    Private Sub ImprimirLibroMayorBalances(ByVal dsAuxBalance As DataSet)
        Dim strSQL As String
        Dim intCont As Integer

        ' New transaction for the ledger work table. It is committed before the report reads the
        ' table through g_strConexion.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("DELETE FROM CON_LIBRO_MAYOR_BALANCES;", cn, g_Tran)
        ' Maximum is the number of rows read, but the loop never advances Value, so the bar stays
        ' at 0.
        pgb.Maximum = dsAuxBalance.Tables(0).Rows.Count
        pgb.Value = 0
        pgb.Visible = True
        For intCont = 0 To dsAuxBalance.Tables(0).Rows.Count - 1

            ' All six figures are reset for each row, so no value carries over from the previous
            ' account.
            dSaldo = 0
            dSaldos = 0
            dDebito = 0
            dCredito = 0
            dDebitoAnterior = 0
            dCreditoAnterior = 0

            If rbtno.Checked = True Then

                ' Opening columns join the year's opening figures and the movement before the
                ' month. deb_0 50 and deb_1 20 give DEB_INICIAL 70; a deb_2 of 10 then gives
                ' DEB_NUEVO 80.
                dDebitoAnterior = dsAuxBalance.Tables(0).Rows(intCont).Item("deb_0") + _
                                      dsAuxBalance.Tables(0).Rows(intCont).Item("deb_1")
                dDebito = dsAuxBalance.Tables(0).Rows(intCont).Item("deb_2")
                dCreditoAnterior = dsAuxBalance.Tables(0).Rows(intCont).Item("cre_0") + _
                                      dsAuxBalance.Tables(0).Rows(intCont).Item("cre_1")

                dCredito = dsAuxBalance.Tables(0).Rows(intCont).Item("cre_2")
            Else
                ' NIIF openings come from deb_0_niif and cre_0_niif. Movement columns are shared
                ' with the local standard.
                dDebitoAnterior = dsAuxBalance.Tables(0).Rows(intCont).Item("deb_0_niif") + _
                                     dsAuxBalance.Tables(0).Rows(intCont).Item("deb_1")
                dDebito = dsAuxBalance.Tables(0).Rows(intCont).Item("deb_2")

                dCreditoAnterior = dsAuxBalance.Tables(0).Rows(intCont).Item("cre_0_niif") + _
                                        dsAuxBalance.Tables(0).Rows(intCont).Item("cre_1")

                dCredito = dsAuxBalance.Tables(0).Rows(intCont).Item("cre_2")
            End If

            ' A row is written when any of the four figures is nonzero, so an account with
            ' movement that nets to zero still appears.
            If dDebito <> 0 Or dCredito <> 0 Or dDebitoAnterior <> 0 Or dCreditoAnterior <> 0 Then
                If rbtno.Checked = True Then
                    ' MES_BALANCE uses MonthName in the current culture, upper-cased, instead of
                    ' the names from Mes() used by the balance tables. SUM_VALOR is 'S' only for
                    ' four-character codes, e.g. '1105' but not '11'.
                    strSQL = "INSERT INTO CON_LIBRO_MAYOR_BALANCES(COD_CUENTA, NOM_CUENTA, DEB_INICIAL, " & _
                       "CRE_INICIAL, DEB_MOVIMIENTO, CRE_MOVIMIENTO, DEB_NUEVO, CRE_NUEVO, " & _
                       "MES_BALANCE, ANO_BALANCE, SUM_VALOR) " & _
                       "VALUES ('" & f_strLiteral(dsAuxBalance.Tables(0).Rows(intCont).Item("Cod_Cue")) & "','" & _
                       Replace(dsAuxBalance.Tables(0).Rows(intCont).Item("Nom_Cue") & "", "'", "''") & "','" & _
                       Str(dDebitoAnterior) & "','" & Str(dCreditoAnterior) & "','" & _
                       Str(dDebito) & "','" & Str(dCredito) & "','" & Str(dDebitoAnterior + dDebito) & "','" & Str(dCreditoAnterior + dCredito) & "','" & UCase(MonthName(CInt(g_bytMes), False)) & "','" & g_intAñoActual & "','" & _
                       IIf(Len(dsAuxBalance.Tables(0).Rows(intCont).Item("Cod_Cue")) = 4, "S", "N") & _
                       "');"
                Else
                    strSQL = "INSERT INTO CON_LIBRO_MAYOR_BALANCES(COD_CUENTA, NOM_CUENTA, DEB_INICIAL, " & _
                       "CRE_INICIAL, DEB_MOVIMIENTO, CRE_MOVIMIENTO, DEB_NUEVO, CRE_NUEVO, " & _
                       "MES_BALANCE, ANO_BALANCE, SUM_VALOR) " & _
                       "VALUES ('" & f_strLiteral(dsAuxBalance.Tables(0).Rows(intCont).Item("Cod_Cue")) & "','" & _
                       Replace(dsAuxBalance.Tables(0).Rows(intCont).Item("Nom_Cue_niif") & "", "'", "''") & "','" & _
                       Str(dDebitoAnterior) & "','" & Str(dCreditoAnterior) & "','" & _
                       Str(dDebito) & "','" & Str(dCredito) & "','" & Str(dDebitoAnterior + dDebito) & "','" & Str(dCreditoAnterior + dCredito) & "','" & UCase(MonthName(CInt(g_bytMes), False)) & "','" & g_intAñoActual & "','" & _
                       IIf(Len(dsAuxBalance.Tables(0).Rows(intCont).Item("Cod_Cue")) = 4, "S", "N") & _
                       "');"
                End If
                SqlS.f_intSQL(strSQL, cn, g_Tran)
            End If

        Next intCont
        ' The commit happens before the report reads con_libro_mayor_balances through
        ' g_strConexion.
        g_Tran.Commit()

        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Auxiliares de Caja por Fecha"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Libro_Mayor_Balances.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                ' No formula fields are set for this layout. It relies only on the work table's
                ' columns.
                .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM con_libro_mayor_balances ", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With

    End Sub

#End Region

#Region "LIBRO DIARIO OFICIAL"

    ''' <summary>
    ''' Reads the view directly for the month; no work table is built. The progress bar is only a
    ''' visual cue.
    ''' </summary>
    Private Sub LibroDiarioF1()
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Libro Diario Oficial"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Libro_Diario_F1.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                ' MonthName follows the current culture; the name is upper-cased for the header.
                .DataDefinition.FormulaFields("NombreMes").Text = "'" & UCase(MonthName(CInt(g_bytMes), False)) & "'"
                ' The year goes in as a quoted Crystal string.
                .DataDefinition.FormulaFields("Año").Text = "'" & CStr(g_intAñoActual) & "'"
                If g_strTipoServidor = "SQL SERVER" Then
                    ' Month and year are compared as numbers without quotes, unlike the
                    ' Movimiento_Balance queries.
                    .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE " & _
                                                        "MONTH(FEC_ENC) = " & g_bytMes & " AND YEAR(FEC_ENC) = " & g_intAñoActual, g_strConexion))
                ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                    .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE " & _
                                                        "extract (MONTH from FEC_ENC) = " & g_bytMes & " AND extract (YEAR from FEC_ENC) = " & g_intAñoActual, g_strConexion))
                End If

            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
        ' Set to 50 and then 0 after the report window closes. The bar itself stays visible.
        pgb.Value = 50
        pgb.Value = 0
    End Sub

    ''' <summary>
    ''' Same as LibroDiarioF1 with the Con_Libro_Diario_F2 layout. The data query and formula fields
    ''' are identical.
    ''' </summary>
    Private Sub LibroDiarioF2()
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Libro Diario Oficial"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Libro_Diario_F2.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("NombreMes").Text = "'" & UCase(MonthName(CInt(g_bytMes), False)) & "'"
                .DataDefinition.FormulaFields("Año").Text = "'" & CStr(g_intAñoActual) & "'"
                If g_strTipoServidor = "SQL SERVER" Then
                    .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE " & _
                                                     "MONTH(FEC_ENC) = " & g_bytMes & " AND YEAR(FEC_ENC) = " & g_intAñoActual, g_strConexion))
                ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                    .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE " & _
                                                        "extract (MONTH from FEC_ENC) = " & g_bytMes & " AND extract (YEAR from FEC_ENC) = " & g_intAñoActual, g_strConexion))
                End If

            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With

        pgb.Value = 50
        pgb.Value = 0
    End Sub

#End Region

#Region "BALANCE GENERAL COMPARATIVO"

    ''' <summary>
    ''' Comparative balance. SAL_ANT is the balance before the month and SAL_CUE the closing
    ''' balance. Each row also carries both versions of the class totals.
    ''' </summary>
    Private Sub ImprimirBalanceGComparativo()
        ' Comparative balance for classes 1 to 3. It writes each nonzero account with its balance
        ' before the month and its closing balance, plus both sets of class totals, into
        ' CON_BALANCE_GRAL_COM, then shows Con_Balance_Gral_Com.rpt.
        Dim strSQL As String
        Dim dtBalance As DataSet
        Dim intCont As Integer

        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE cod_cue >='1' AND cod_cue <='3999999999' AND " & _
            "cod_ter=''" & " AND tradicional='S' ORDER BY cod_cue;"
        Else
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE cod_cue >='1' AND cod_cue <='3999999999' AND " & _
            "cod_ter=''" & " AND niif='S' ORDER BY cod_cue;"
        End If
        ' Read through cn and g_Tran after BalanceGComparativo committed. The summary balance
        ' reads through g_strConexion instead.
        dtBalance = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
        ' The transaction starts after the read, so the delete and all inserts below commit or
        ' fail together.
        g_Tran = cn.BeginTransaction
        strSQL = "DELETE FROM CON_BALANCE_GRAL_COM;"
        SqlS.f_intSQL(strSQL, cn, g_Tran)
        Mes()
        With dtBalance.Tables(0)
            pgb.Maximum = .Rows.Count
            pgb.Value = 0
            pgb.Visible = True
            For intCont = 0 To .Rows.Count - 1
                If .Rows.Count > 0 Then
                    If rbtno.Checked = True Then
                        If CStr(.Rows(intCont).Item("nat_cue")) = "D" Then
                            ' CDbl wraps the whole expression. The arithmetic on the row Objects
                            ' is evaluated first and the result is then converted.
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0") + _
                                          .Rows(intCont).Item("deb_1") - .Rows(intCont).Item("cre_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("deb_2") - .Rows(intCont).Item("cre_2"))
                        Else
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0") + _
                                         .Rows(intCont).Item("cre_1") - .Rows(intCont).Item("deb_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("cre_2") - .Rows(intCont).Item("deb_2"))
                        End If
                    Else
                        If CStr(.Rows(intCont).Item("nat_cue")) = "D" Then
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0_niif") + _
                                          .Rows(intCont).Item("deb_1") - .Rows(intCont).Item("cre_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("deb_2") - .Rows(intCont).Item("cre_2"))
                        Else
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0_niif") + _
                                         .Rows(intCont).Item("cre_1") - .Rows(intCont).Item("deb_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("cre_2") - .Rows(intCont).Item("deb_2"))
                        End If
                    End If
                End If
                ' SUM_VALOR is 'S' only for two-character codes.
                If Len(.Rows(intCont).Item("Cod_Cue")) = 2 Then
                    strSumaValor = "S"
                Else
                    strSumaValor = "N"
                End If
                If Len(.Rows(intCont).Item("Cod_Cue")) = 1 Then
                    If Len(.Rows(intCont).Item("Cod_Cue")) = 1 And _
                      .Rows(intCont).Item("Cod_Cue") = "1" Then

                        ' For class '1', ACT_ANT and TOT_ACT come from the same row. Balances
                        ' before the month of 4000 and at the close of 5000 give 4000 and 5000 on
                        ' every later row.
                        sCueActivo = .Rows(intCont).Item("COD_CUE")
                        ' The prior-period class total comes from dSaldo and the current one from
                        ' dSaldos.
                        dActivoAnt = dSaldo
                        dActivo = dSaldos

                    ElseIf Len(.Rows(intCont).Item("Cod_Cue")) = 1 And _
                       .Rows(intCont).Item("Cod_Cue") = "2" Then

                        sCuePasivo = .Rows(intCont).Item("Cod_Cue")
                        dPasivoAnt = dSaldo
                        dPasivo = dSaldos

                    ElseIf Len(.Rows(intCont).Item("Cod_Cue")) = 1 And _
                        .Rows(intCont).Item("Cod_Cue") = "3" Then

                        dPatrimonio = dSaldos
                        dPatrimonioAnt = dSaldo
                    End If
                End If
                If dSaldos <> 0 Then
                    If rbtno.Checked = True Then
                        ' SAL_ANT receives dSaldo and SAL_CUE receives dSaldos. dSaldo 120 and
                        ' dSaldos 100 write SAL_ANT 120 and SAL_CUE 100.
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_COM (COD_CUE, NOM_CUE, SAL_CUE, SAL_ANT, TOT_ACT, " & _
                            "ACT_ANT, TOT_PAS, PAS_ANT, TOT_PAT, PAT_ANT, MES_BAL, ANNO, Sum_Valor) " & _
                            "VALUES ('" & f_strLiteral(.Rows(intCont).Item("Cod_Cue")) & "','" & Replace(.Rows(intCont).Item("Nom_Cue") & "", "'", "''") & "','" & _
                             Str(dSaldos) & "','" & Str(dSaldo) & "','" & Str(dActivo) & "','" & _
                             Str(dActivoAnt) & "','" & Str(dPasivo) & "','" & Str(dPasivoAnt) & "','" & _
                             Str(dPatrimonio) & "','" & Str(dPatrimonioAnt) & "','" & sMes & "','" & g_intAñoActual & "','" & strSumaValor & "');"
                    Else
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_COM (COD_CUE, NOM_CUE, SAL_CUE, SAL_ANT, TOT_ACT, " & _
                            "ACT_ANT, TOT_PAS, PAS_ANT, TOT_PAT, PAT_ANT, MES_BAL, ANNO, Sum_Valor) " & _
                            "VALUES ('" & f_strLiteral(.Rows(intCont).Item("Cod_Cue")) & "','" & Replace(.Rows(intCont).Item("Nom_Cue_niif") & "", "'", "''") & "','" & _
                           Str(dSaldos) & "','" & Str(dSaldo) & "','" & Str(dActivo) & "','" & _
                           Str(dActivoAnt) & "','" & Str(dPasivo) & "','" & Str(dPasivoAnt) & "','" & _
                           Str(dPatrimonio) & "','" & Str(dPatrimonioAnt) & "','" & sMes & "','" & g_intAñoActual & "','" & strSumaValor & "');"
                    End If

                    SqlS.f_intSQL(strSQL, cn, g_Tran)
                End If

                pgb.Value = intCont
            Next intCont
        End With
        pgb.Visible = False
        ' The commit comes after the bar is hidden and before the report reads
        ' CON_BALANCE_GRAL_COM through g_strConexion.
        g_Tran.Commit()

        Cursor.Current = Cursors.WaitCursor
        With frmReporteNet
            .Text = "Balance General Comparativo"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Balance_Gral_Com.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("Encabezado").Text = "'Balance General Comparativo'"

                strSQL = "SELECT * FROM CON_BALANCE_GRAL_COM "
                .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Prepares Contabilidad_Aux the same way BalanceGeneralRes does, then prints the comparative
    ''' layout. The flags are cleared only on success.
    ''' </summary>
    Private Sub BalanceGComparativo()
        ' Errors jump to L0. If the error occurs during printing, g_Tran holds the printing
        ' transaction at that point.
        On Error GoTo L0
        Dim strSQL As String

        g_Tran = cn.BeginTransaction
        strSQL = "DELETE FROM CONTABILIDAD_AUX;"

        SqlS.f_intSQL(strSQL, cn, g_Tran)
        If rbtno.Checked = True Then
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con=" & g_intAñoActual & _
           " AND tradicional= 'S' and cod_cue >='1' ORDER BY COD_CUE;"
        Else
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con=" & g_intAñoActual & _
           " AND niif= 'S' and cod_cue >='1' ORDER BY COD_CUE;"
        End If
        SqlS.f_intSQL(strSQL, cn, g_Tran)
        Saldos_Cero()
        Movimiento_Balance()
        g_Tran.Commit()

        ' Runs only after the commit, because the print routine starts a new transaction on the
        ' same g_Tran variable.
        ImprimirBalanceGComparativo()
        DescargarVar()

        Exit Sub

L0:     If f_blnError() Then
            SqlS.DeshacerTransaccion(g_Tran)
            pgb.Visible = False
            Exit Sub
        End If
    End Sub

#End Region

#Region "BALANCE CONSOLIDADO"

    ''' <summary>
    ''' Consolidated balance. For every copied account with a nonzero closing balance it writes the
    ''' balance before the month, the month's debits and credits, and the closing balance into
    ''' CON_BALANCE_GRAL_MOV.
    ''' </summary>
    Private Sub ImprimirBalancePConsolidado()

        Dim intCont As Integer
        Dim strSQL As String

        ' Also filters by anno_con. The copy in Contabilidad_Aux holds only the chosen year in any
        ' case.
        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE anno_con=" & g_intAñoActual & _
                     " AND tradicional= 'S' ORDER BY cod_cue;"
        Else
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE anno_con=" & g_intAñoActual & _
                     " AND niif= 'S' ORDER BY cod_cue;"
        End If

        ' Read before the work-table transaction starts, through cn and the committed g_Tran.
        Dim dtBalance As DataSet = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
        Mes()
        g_Tran = cn.BeginTransaction
        strSQL = "DELETE FROM CON_BALANCE_GRAL_MOV;"
        SqlS.f_intSQL(strSQL, cn, g_Tran)
        Application.DoEvents()
        With dtBalance.Tables(0)

            pgb.Maximum = .Rows.Count
            pgb.Value = 0
            pgb.Visible = True
            For intCont = 0 To .Rows.Count - 1
                ' The four figures are reset for each row before the nature calculation.
                dSaldo = 0
                dSaldos = 0
                dDebito = 0
                dCredito = 0

                If .Rows.Count > 0 Then
                    If rbtno.Checked = True Then
                        If CStr(.Rows(intCont).Item("nat_cue")) = "D" Then
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0") + _
                                           .Rows(intCont).Item("deb_1") - .Rows(intCont).Item("cre_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("deb_2") - .Rows(intCont).Item("cre_2"))

                        Else
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0") + _
                                         .Rows(intCont).Item("cre_1") - .Rows(intCont).Item("deb_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("cre_2") - .Rows(intCont).Item("deb_2"))
                        End If
                    Else
                        If CStr(.Rows(intCont).Item("nat_cue")) = "D" Then
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0_niif") + _
                                           .Rows(intCont).Item("deb_1") - .Rows(intCont).Item("cre_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("deb_2") - .Rows(intCont).Item("cre_2"))

                        Else
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0_niif") + _
                                         .Rows(intCont).Item("cre_1") - .Rows(intCont).Item("deb_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("cre_2") - .Rows(intCont).Item("deb_2"))
                        End If
                    End If
                    ' MOV_DEB and MOV_CRE are the month's movement; SAL_ANT plus or minus them by
                    ' nature gives SAL_MES.
                    dDebito = CDbl(.Rows(intCont).Item("deb_2"))
                    dCredito = CDbl(.Rows(intCont).Item("cre_2"))
                End If
                ' Sum_Valor is 'S' only for two-character codes, e.g. '11', and 'N' for '1' or
                ' '1105'.
                If Len(.Rows(intCont).Item("Cod_Cue")) = 2 Then
                    strSumaValor = "S"
                Else
                    strSumaValor = "N"
                End If

                If dSaldos <> 0 Then
                    If rbtno.Checked = True Then
                        ' Debit-nature example: SAL_ANT 120, MOV_DEB 5, MOV_CRE 25 and SAL_MES
                        ' 100. For credit nature the month credits raise the balance instead.
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_MOV (COD_CUE, NOM_CUE, SAL_ANT, MOV_DEB, MOV_CRE, " & _
                      "SAL_MES, MES_BAL, ANNO, Sum_Valor) VALUES('" & f_strLiteral(.Rows(intCont).Item("Cod_Cue")) & _
                      "','" & Replace(.Rows(intCont).Item("Nom_Cue") & "", "'", "''") & "','" & Str(dSaldo) & "','" & _
                      Str(dDebito) & "','" & Str(dCredito) & "','" & _
                      Str(dSaldos) & "','" & sMes & "','" & g_intAñoActual & "','" & strSumaValor & "');"
                    Else
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_MOV (COD_CUE, NOM_CUE, SAL_ANT, MOV_DEB, MOV_CRE, " & _
                    "SAL_MES, MES_BAL, ANNO, Sum_Valor) VALUES('" & f_strLiteral(.Rows(intCont).Item("Cod_Cue")) & _
                    "','" & Replace(.Rows(intCont).Item("Nom_Cue_niif") & "", "'", "''") & "','" & Str(dSaldo) & "','" & _
                    Str(dDebito) & "','" & Str(dCredito) & "','" & _
                    Str(dSaldos) & "','" & sMes & "','" & g_intAñoActual & "','" & strSumaValor & "');"

                    End If
                    SqlS.f_intSQL(strSQL, cn, g_Tran)
                End If
                pgb.Value = intCont
            Next intCont
        End With
        pgb.Visible = False
        ' Committed before the report reads CON_BALANCE_GRAL_MOV through g_strConexion.
        g_Tran.Commit()

        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        With frmReporteNet
            .Text = "Balance General Consolidado"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Balance_Gral_Mov.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("Encabezado").Text = "'Balance General Consolidado'"
                strSQL = "SELECT * FROM CON_BALANCE_GRAL_MOV "
                .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With

    End Sub

    Private Sub BalancePConsolidado()
        On Error GoTo L0
        Application.DoEvents()
        ' The copy, zeroing and movement run in this one transaction. ImprimirBalancePConsolidado
        ' starts another after the commit.
        g_Tran = cn.BeginTransaction
        Dim strSQL As String = "DELETE FROM CONTABILIDAD_AUX;"
        SqlS.f_intSQL(strSQL, cn, g_Tran)
        If rbtno.Checked = True Then
            ' Only codes '1' to '7999999999' without a third party are copied, so the consolidated
            ' balance covers those classes only.
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad " & _
                        "WHERE anno_con='" & _
                        g_intAñoActual & "' AND cod_cue >='1' AND cod_cue <='7999999999' AND " & _
                        "cod_ter ='' and tradicional ='S' ORDER BY cod_cue"
        Else
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad " & _
                      "WHERE anno_con='" & _
                      g_intAñoActual & "' AND cod_cue >='1' AND cod_cue <='7999999999' AND " & _
                      "cod_ter ='' and niif ='S' ORDER BY cod_cue"
        End If
        ' The copy has no third-party rows, so the month rollup's missing cod_ter filter touches
        ' the same rows as the prior rollup.
        SqlS.f_intSQL(strSQL, cn, g_Tran)

        Saldos_Cero()
        Movimiento_Balance()
        g_Tran.Commit()
        ' Printing reads the committed Contabilidad_Aux. The flags are cleared only if printing
        ' ends without error.
        ImprimirBalancePConsolidado()
        DescargarVar()
        Exit Sub

L0:     If f_blnError() Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

#End Region


#Region "BALANCE CUADRE"

    ''' <summary>
    ''' Level-1 square check. It writes the closing balance of each level-1 account, zero included,
    ''' into CON_BALANCE_GRAL_CUA and shows Con_Balance_Gral_Cua.rpt.
    ''' </summary>
    Private Sub ImprimirBalanceCuadre()
        Dim intCont As Integer
        Dim strSQL As String

        If rbtno.Checked = True Then

            ' No range or cod_ter filter: every copied row is read, and the niv_cuenta test below
            ' decides what is written.
            strSQL = "SELECT * FROM Contabilidad_Aux where tradicional = 'S' ORDER BY cod_cue;"

        Else

            strSQL = "SELECT * FROM Contabilidad_Aux WHERE niif = 'S' ORDER BY cod_cue;"
        End If
        Dim dtBalance As DataSet = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
        Mes()
        g_Tran = cn.BeginTransaction
        ' The delete is committed on its own, so the table stays empty if the later inserts fail.
        strSQL = "DELETE FROM CON_BALANCE_GRAL_CUA;"
        SqlS.f_intSQL(strSQL, cn, g_Tran)

        g_Tran.Commit()
        ' A second transaction holds the inserts. It is committed before the report reads the
        ' table.
        g_Tran = cn.BeginTransaction

        With dtBalance.Tables(0)
            pgb.Maximum = .Rows.Count
            pgb.Value = 0
            pgb.Visible = True
            For intCont = 0 To .Rows.Count - 1

                If .Rows.Count > 0 Then
                    If rbtno.Checked = True Then
                        If CStr(.Rows(intCont).Item("nat_cue")) = "D" Then
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0") + _
                                           .Rows(intCont).Item("deb_1") - .Rows(intCont).Item("cre_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("deb_2") - .Rows(intCont).Item("cre_2"))

                        Else
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0") + _
                                         .Rows(intCont).Item("cre_1") - .Rows(intCont).Item("deb_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("cre_2") - .Rows(intCont).Item("deb_2"))
                        End If
                    Else
                        If CStr(.Rows(intCont).Item("nat_cue")) = "D" Then
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0_niif") + _
                                           .Rows(intCont).Item("deb_1") - .Rows(intCont).Item("cre_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("deb_2") - .Rows(intCont).Item("cre_2"))

                        Else
                            dSaldo = CDbl(.Rows(intCont).Item("sal_0_niif") + _
                                         .Rows(intCont).Item("cre_1") - .Rows(intCont).Item("deb_1"))
                            dSaldos = CDbl(dSaldo + .Rows(intCont).Item("cre_2") - .Rows(intCont).Item("deb_2"))
                        End If
                    End If
                End If

                ' Only level-1 accounts are written, and zero balances are included, unlike the
                ' other balances.
                If .Rows(intCont).Item("niv_cuenta") = 1 Then
                    If rbtno.Checked = True Then
                        ' A class row with dSaldos 0 is still written, so every class appears with
                        ' SAL_CUE 0 or its balance.
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_CUA (COD_CUE, NOM_CUE, SAL_CUE, MES_BAL, ANNO) " & _
                      "VALUES ('" & f_strLiteral(.Rows(intCont).Item("Cod_Cue")) & "','" & Replace(.Rows(intCont).Item("Nom_Cue") & "", "'", "''") & "','" & Str(dSaldos) & "','" & sMes & "','" & g_intAñoActual & "');"
                    Else
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_CUA (COD_CUE, NOM_CUE, SAL_CUE, MES_BAL, ANNO) " & _
                        "VALUES ('" & f_strLiteral(.Rows(intCont).Item("Cod_Cue")) & "','" & Replace(.Rows(intCont).Item("Nom_Cue_niif") & "", "'", "''") & "','" & Str(dSaldos) & "','" & sMes & "','" & g_intAñoActual & "');"
                    End If
                    SqlS.f_intSQL(strSQL, cn, g_Tran)
                End If
                pgb.Value = intCont
            Next intCont
        End With
        pgb.Visible = False
        g_Tran.Commit()

        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        With frmReporteNet
            .Text = "Balance General de Verificación de Cuadre"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Balance_Gral_Cua.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("Encabezado").Text = "'Balance General de Verificación de Cuadre'"
                strSQL = "SELECT * FROM CON_BALANCE_GRAL_CUA "
                .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Copies every account from '1' up, with no upper bound, because the check covers all classes.
    ''' </summary>
    Private Sub BalanceCuadre()
        On Error GoTo L0
        Application.DoEvents()
        g_Tran = cn.BeginTransaction
        Dim strSQL As String = "DELETE FROM CONTABILIDAD_AUX;"
        SqlS.f_intSQL(strSQL, cn, g_Tran)
        If rbtno.Checked = True Then
            ' No upper bound and no ORDER BY in the copy. Row order for printing is set by the
            ' read in ImprimirBalanceCuadre.
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE " & _
                    "anno_con=" & g_intAñoActual & " AND cod_cue >='1' and tradicional = 'S' "
        Else
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE " & _
                    "anno_con=" & g_intAñoActual & " AND cod_cue >='1' and niif = 'S' "
        End If
        SqlS.f_intSQL(strSQL, cn, g_Tran)
        Saldos_Cero()
        Movimiento_Balance()
        g_Tran.Commit()

        ' Printing runs after the commit, with its own two transactions.
        ImprimirBalanceCuadre()
        DescargarVar()

        Exit Sub

L0:     If f_blnError() Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
#End Region

#Region "LIBRO DIARIO MAYORIZADO"

    ''' <summary>
    ''' Journal rows are copied straight from the view for the month; Contabilidad_Aux is not used.
    ''' </summary>
    Private Sub LibroDiarioMayorizado()
        On Error GoTo L0
        Application.DoEvents()
        ' The bar starts at 86 of 100 as a visual cue. No step below advances it.
        pgb.Maximum = 100
        pgb.Value = 86
        pgb.Visible = True

        ' The delete and the copy share this transaction and are committed before the read.
        g_Tran = cn.BeginTransaction
        Dim strSQL As String = "DELETE FROM CON_LIBDIAMAYORIZADO;"
        SqlS.f_intSQL(strSQL, cn, g_Tran)

        If g_strTipoServidor = "SQL SERVER" Then
            If rbtno.Checked = True Then
                ' Copies every detail row of the month with the local codes and names, with no
                ' tradicional filter.
                strSQL = "INSERT INTO CON_LIBDIAMAYORIZADO (COD_TMC, NOM_TMC, COD_CUE, NOM_CUE, DEB_LIB, " & _
                     "CRE_LIB) SELECT COD_TMC, NOM_TMC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET FROM " & _
                    "VIEW_CON_ENCABEZADO_DETALLE WHERE MONTH(FEC_ENC)=" & g_bytMes & " AND YEAR(FEC_ENC)=" & g_intAñoActual & ";"

            Else
                ' NIIF codes and names go into the same COD_CUE and NOM_CUE columns.
                strSQL = "INSERT INTO CON_LIBDIAMAYORIZADO (COD_TMC, NOM_TMC, COD_CUE, NOM_CUE, DEB_LIB, " & _
                    "CRE_LIB) SELECT COD_TMC, NOM_TMC, COD_CUE_NIIF, NOM_CUE_NIIF, DEB_DET, CRE_DET FROM " & _
                    "VIEW_CON_ENCABEZADO_DETALLE WHERE MONTH(FEC_ENC)=" & g_bytMes & " AND YEAR(FEC_ENC)=" & g_intAñoActual & ";"

            End If
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            ' The Firebird form always copies the local codes.
            strSQL = "INSERT INTO CON_LIBDIAMAYORIZADO (COD_TMC, NOM_TMC, COD_CUE, NOM_CUE, DEB_LIB, " & _
                      "CRE_LIB) SELECT COD_TMC, NOM_TMC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET FROM " & _
                      "VIEW_CON_ENCABEZADO_DETALLE WHERE extract (MONTH from FEC_ENC) =" & g_bytMes & " AND extract (YEAR from FEC_ENC) =" & g_intAñoActual & ";"
        End If
        SqlS.f_intSQL(strSQL, cn, g_Tran)

        ' Committed so that the count check and the report both see the copied rows.
        g_Tran.Commit()

        ' A new transaction for the read and the month and year stamping. Both exit paths below
        ' commit it.
        g_Tran = cn.BeginTransaction
        strSQL = "SELECT * FROM CON_LIBDIAMAYORIZADO;"
        Dim dtDiario As DataSet = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)
        ' No entries for the month: the flag is cleared and no report opens.
        If dtDiario.Tables(0).Rows.Count = 0 Then
            MsgBox("No hay datos que mostrar.", MsgBoxStyle.Information, g_strApp)
            mdiContabilidad.blnLibDiaMayorizado = False
            pgb.Visible = False
            ' Commits the read-only transaction so g_Tran is not left open when no report is
            ' shown.
            g_Tran.Commit()
            Exit Sub
        End If

        Mes()
        ' Every row gets the same month name from Mes() and the same year.
        strSQL = "UPDATE CON_LIBDIAMAYORIZADO SET MES='" & sMes & "',ANNO='" & g_intAñoActual & "';"
        SqlS.f_intSQL(strSQL, cn, g_Tran)

        g_Tran.Commit()

        Application.DoEvents()
        ' The bar is shown again while the report loads and is hidden after the window closes.
        pgb.Visible = True

        Cursor.Current = Cursors.WaitCursor
        With frmReporteNet
            .Text = "Libro Diario Mayorizado"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Libro_Diario_Mayorizado.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                strSQL = "SELECT * FROM CON_LIBDIAMAYORIZADO "
                .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
            pgb.Visible = False
        End With
        Exit Sub

L0:     If f_blnError() Then
            pgb.Visible = False
            SqlS.DeshacerTransaccion(g_Tran)


        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs after New. It disables rbtsi when g_strnormaniif is 'N', sets the button images and
    ''' resets the NIIF concept values.
    ''' </summary>
    Private Sub frmSeleccionarrevelacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        If g_strnormaniif = "N" Then
            ' Every report branches on rbtno.Checked. The branch for the other case reads the niif
            ' rows.
            Me.rbtsi.Enabled = False
        End If
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")

        ' Every val_enero is reset to 0 whenever the dialog opens, so calculos starts from zero. A
        ' formula concept that reads a concept not yet computed gets 0 instead of a figure from an
        ' earlier run. Any error here is swallowed by On Error Resume Next.
        Dim strsql As String = "UPDATE con_concepto_niif SET val_enero ='0' "
        SqlS.f_intSQL(strsql, cn, g_Tran)

        ' Restores normal error handling for the rest of the handler.
        On Error GoTo 0
    End Sub
#Region "NOTAS"
    ''' <summary>
    ''' Notes report. Written in SQL Server syntax with the dbo schema prefix.
    ''' </summary>
    Private Sub notas()

        Dim strsql, strsql1 As String
        Dim dtsql As DataTable

        ' The inner join to CON_DETALLE_MOVIMIENTO repeats a note once for each movement detail
        ' row of its concept. A note whose concept has no detail row is left out.
        strsql = "SELECT dbo.con_revelaciones_niif.cod_concepto, " & _
            "dbo.con_concepto_niif.nom_concepto, " & _
            "dbo.con_revelaciones_niif.cod_nota as cod_marca, " & _
            "dbo.con_revelaciones_niif.nota as nom_marca, " & _
            "dbo.CON_DETALLE_MOVIMIENTO.cod_cue, " & _
            "dbo.con_revelaciones_niif.anno, dbo.con_revelaciones_niif.mostrar " & _
            "FROM  dbo.con_revelaciones_niif INNER JOIN " & _
                      "dbo.con_concepto_niif ON dbo.con_revelaciones_niif.cod_concepto = dbo.con_concepto_niif.cod_concepto INNER JOIN " & _
                      "dbo.CON_DETALLE_MOVIMIENTO ON dbo.con_concepto_niif.cod_concepto = dbo.CON_DETALLE_MOVIMIENTO.cod_concepto " & _
                      "WHERE dbo.con_revelaciones_niif.anno = '" & g_intAñoActual & "' and dbo.con_revelaciones_niif.mostrar = 'S' and dbo.con_revelaciones_niif.cod_tipo = '" & pg.ItemData(cbotipo) & "'"

        ' Only the first three principal notes fill nota1..3 and codigo1..3. With none, or more
        ' than three, no note formula is set.
        strsql1 = "SELECT * FROM con_revelaciones_niif WHERE cod_tipo ='" & pg.ItemData(cbotipo) & _
            "' and principal = 'S' and mostrar = 'S' "
        ' This read runs before On Error GoTo L0, so a failure here is not handled by L0.
        dtsql = SqlS.f_dtDataTable(strsql1, g_strConexion)
        On Error GoTo L0
        ' The MDI parent is disabled while the report is shown. Label L0 follows the normal path
        ' too, so it is re-enabled whether the report succeeds or fails.
        mdiContabilidad.Enabled = False
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\notas.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

            ' The entity and information are not upper-cased here, unlike in the balance reports.
            .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"

            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"

            .g_Reporte.DataDefinition.FormulaFields("nombre1").Text = "'ELABORADO BAJO NORMAS NIIF DE INFORMACION FINANCIERA'"

            ' The report name is the visible text of the selected statement type.
            .g_Reporte.DataDefinition.FormulaFields("nominforme").Text = "'" & cbotipo.Text & "'"

            If dtsql.Rows.Count = 1 Then
                ' Note text and code go into quoted Crystal formulas as stored.
                .g_Reporte.DataDefinition.FormulaFields("nota1").Text = "'" & dtsql.Rows(0).Item("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo1").Text = "'" & dtsql.Rows(0).Item("cod_nota") & "'"

            ElseIf dtsql.Rows.Count = 2 Then
                .g_Reporte.DataDefinition.FormulaFields("nota1").Text = "'" & dtsql.Rows(0).Item("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo1").Text = "'" & dtsql.Rows(0).Item("cod_nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("nota2").Text = "'" & dtsql.Rows(1).Item("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo2").Text = "'" & dtsql.Rows(1).Item("cod_nota") & "'"

            ElseIf dtsql.Rows.Count = 3 Then
                .g_Reporte.DataDefinition.FormulaFields("nota1").Text = "'" & dtsql.Rows(0).Item("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo1").Text = "'" & dtsql.Rows(0).Item("cod_nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("nota2").Text = "'" & dtsql.Rows(1).Item("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo2").Text = "'" & dtsql.Rows(1).Item("cod_nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("nota3").Text = "'" & dtsql.Rows(2).Item("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo3").Text = "'" & dtsql.Rows(2).Item("cod_nota") & "'"
            End If


            ' The main data is the joined query above, read through g_strConexion.
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable(strsql, g_strConexion))
            .Text = "NOTAS A LOS ESTADOS FINANCIEROS NIIF"
            .ShowDialog()
        End With
L0:     mdiContabilidad.Enabled = True
        Dim str As String = ""
        ' f_blnError is called with an empty string on both the success and the error path.
        f_blnError(str)

    End Sub

#End Region


#Region "estadosniif"
    ''' <summary>
    ''' NIIF statement of the selected type. It fills val_enero for every concept of the type
    ''' through two calculos passes, then prints the concepts as balance-style rows with
    ''' Con_Balance_niif1.rpt.
    ''' </summary>
    Private Sub estadosniif()
        Dim strsql As String


        ' calculos runs twice. A formula concept reads other concepts' val_enero as stored at that
        ' moment. One that refers to a concept later in dtconcepto's order sees the older value on
        ' the first pass and the current one on the second. Forward references nested more than
        ' one level deep are not settled by two passes.
        calculos()
        calculos()

        With frmReporteNet
            .Text = "Balance General Resumen"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Balance_niif1.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                ' The header joins the type text and the month text, so March gives the type name
                ' followed by "-MES DE:" and the month name.
                .DataDefinition.FormulaFields("Encabezado").Text = "'" & cbotipo.Text & "-MES DE:" & cboMes.Text & "'"


                ' The aliases give the concept rows the column names cod_cue, nom_cue, cod_ter and
                ' sal_cue, the same names as the balance work tables. orden is converted to
                ' integer so it sorts as a number. Concept 0 is left out.
                strsql = "SELECT cod_concepto, convert(integer, orden) as cod_cue, nom_concepto as nom_cue, cod_nota as cod_ter, val_enero as sal_cue FROM CON_CONCEPTO_NIIF WHERE cod_concepto <> 0 and cod_tipo = " & pg.ItemData(cbotipo)
                ' The concepts are read through g_strConexion after both calculos passes have
                ' written val_enero.
                .SetDataSource(SqlS.f_dtDataTable(strsql, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
        ' Re-enables the MDI parent, as notas does.
        mdiContabilidad.Enabled = True
        Dim str As String = ""
        f_blnError(str)

    End Sub

    ''' <summary>
    ''' Fills val_enero of every concept of the selected type. Account concepts add opening balances
    ''' and year-to-date movement; formula concepts combine other concepts' stored values. Each
    ''' concept is written as soon as it is computed, so later concepts in the same pass read the
    ''' new figure.
    ''' </summary>
    Private Sub calculos()
        Dim strsql, strsql1 As String
        Dim dssql As DataSet
        Dim dtconcepto, dtcuentas, dtmovimientos, dtmovimientos1 As DataTable
        Dim intcont, intcont1 As Integer
        Dim dmovimiento, dmovimiento2 As Double
        Dim dansuma As Double = 0

        ' No ORDER BY. The order the table returns decides which formula references already see
        ' this pass's values.
        dtconcepto = SqlS.f_dtDataTable("SELECT * FROM con_concepto_niif WHERE cod_tipo ='" & pg.ItemData(cbotipo) & "' ", g_strConexion)

        If dtconcepto.Rows.Count > 0 Then
            For intcont = 0 To dtconcepto.Rows.Count - 1
                ' formula = 'N' concepts add up real accounts listed in con_concepto_cuenta_niif.
                ' Other concepts list other concept codes in the same cod_cue column and combine
                ' their val_enero.
                If dtconcepto.Rows(intcont).Item("formula") = "N" Then
                    ' dansuma is reset for each concept, so sums do not carry over between
                    ' concepts.
                    dansuma = 0
                    ' Lists the accounts mapped to the concept for the selected type. The cod_cue
                    ' column here holds account codes.
                    dtcuentas = SqlS.f_dtDataTable("SELECT * FROM con_concepto_cuenta_niif WHERE cod_concepto ='" & f_strLiteral(dtconcepto.Rows(intcont).Item("cod_concepto")) & "' and  cod_tipo ='" & pg.ItemData(cbotipo) & "' ", g_strConexion)
                    If dtcuentas.Rows.Count > 0 Then
                        For intcont1 = 0 To dtcuentas.Rows.Count - 1
                            ' The mapped account must have a row in contabilidad for the year with
                            ' tradicional = 'S'. If it doesn't, the user is told to check the
                            ' mapping and calculos stops. This concept and every later one keep
                            ' whatever val_enero they already had.
                            dtmovimientos = SqlS.f_dtDataTable("SELECT * FROM contabilidad WHERE anno_con ='" & g_intAñoActual & "' AND " & _
                                "cod_cue_niif = '" & f_strLiteral(dtcuentas.Rows(intcont1).Item("cod_cue")) & "' AND " & _
                                "tradicional = 'S' ", g_strConexion)
                            ' sal_0_niif of the first matching row is the opening balance. With no
                            ' row it is 0, and the Else further down then stops calculos.
                            If dtmovimientos.Rows.Count > 0 Then
                                dmovimiento = dtmovimientos.Rows(0).Item("sal_0_niif")
                            Else
                                dmovimiento = 0
                            End If

                            ' Year to date, months 1 through the selected month, written in SQL
                            ' Server syntax (YEAR, MONTH, isnull). LIKE 'code%' also picks up
                            ' every sub-account, e.g. '1105' matches '110505' and '110510'. isnull
                            ' turns an empty sum into 0.
                            strsql1 = "SELECT isnull(SUM(deb_det),0) AS debito, isnull(SUM(cre_det),0) AS credito FROM " & _
                         "view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & CStr(g_intAñoActual) & _
                         "' AND MONTH(fec_enc) BETWEEN '1' AND '" & pg.ItemData(cboMes) & "' AND " & _
                         "cod_cue_niif LIKE '" & f_strLiteral(dtcuentas.Rows(intcont1).Item("cod_cue")) & "%' AND " & _
                         "NIIF = 'S' "
                            ' The sum runs through cn and g_Tran, while the mapping and account
                            ' reads use g_strConexion.
                            dssql = SqlS.f_dsDataSet(strsql1, "t", cn, g_Tran)
                            If dtmovimientos.Rows.Count > 0 Then
                                If dssql.Tables(0).Rows.Count > 0 Then
                                    ' The opening balance comes from the exact account row, while
                                    ' the movements include sub-accounts. Debit nature with
                                    ' sal_0_niif 1000, debits 300 and credits 100 adds 1200.
                                    ' Credit nature with the same figures adds 1000 + 100 - 300 =
                                    ' 800.
                                    If dtmovimientos.Rows(0).Item("nat_cue") = "D" Then
                                        dansuma = dansuma + dmovimiento + (CDbl(pg.f_strNulo(dssql.Tables(0).Rows(0).Item("debito"))) - CDbl(pg.f_strNulo(dssql.Tables(0).Rows(0).Item("credito"))))
                                    Else
                                        dansuma = dansuma + dmovimiento + (CDbl(pg.f_strNulo(dssql.Tables(0).Rows(0).Item("credito"))) - CDbl(pg.f_strNulo(dssql.Tables(0).Rows(0).Item("debito"))))
                                    End If
                                Else
                                    ' If the sum returns no row, the concept's running total
                                    ' restarts at 0 and earlier accounts are dropped.
                                    dansuma = 0
                                End If
                            Else
                                MsgBox("revise homologacion niif " & dtcuentas.Rows(intcont1).Item("cod_cue") & " ", MsgBoxStyle.Information, g_strApp)
                                Exit Sub

                            End If
                        Next
                        ' val_enero is written through Str so the decimal separator is always '.',
                        ' whatever the regional settings. The concept keeps this sum for any
                        ' formula concept that reads it later.
                        strsql = "UPDATE con_concepto_niif SET " & _
         "val_enero='" & Global.Microsoft.VisualBasic.Conversion.Str(dansuma) & "' WHERE cod_concepto ='" & _
           f_strLiteral(dtconcepto.Rows(intcont).Item("cod_concepto")) & "' and  cod_tipo ='" & pg.ItemData(cbotipo) & "' "

                        ' Runs only when the concept has at least one mapped account. A concept
                        ' with none keeps its val_enero, which Load set to 0.
                        SqlS.f_intSQL(strsql, cn, g_Tran)
                    End If
                Else
                    ' Running value for a formula concept, reset for each concept.
                    dmovimiento2 = 0
                    dtcuentas = SqlS.f_dtDataTable("SELECT * FROM con_concepto_cuenta_niif WHERE cod_concepto ='" & f_strLiteral(dtconcepto.Rows(intcont).Item("cod_concepto")) & "' and  cod_tipo ='" & pg.ItemData(cbotipo) & "' ", g_strConexion)
                    If dtcuentas.Rows.Count > 0 Then
                        For intcont1 = 0 To dtcuentas.Rows.Count - 1
                            ' For a formula concept the cod_cue column holds a concept code, whose
                            ' current val_enero is read for the same type.
                            dtmovimientos1 = SqlS.f_dtDataTable("SELECT val_enero FROM con_concepto_niif WHERE cod_concepto ='" & f_strLiteral(dtcuentas.Rows(intcont1).Item("cod_cue")) & _
                         "' AND " & "cod_tipo= '" & pg.ItemData(cbotipo) & "' ", g_strConexion)

                            ' SUMA = 'S' adds every referenced concept. Otherwise the first
                            ' nonzero value is the base and the following ones are subtracted.
                            If dtconcepto.Rows(intcont).Item("SUMA") = "S" Then
                                If dtmovimientos1.Rows.Count > 0 Then
                                    ' SUMA = 'S' adds in listed order: values 300 and 200 give
                                    ' 500.
                                    dmovimiento2 = dmovimiento2 + dtmovimientos1.Rows(0).Item("val_enero")
                                Else
                                    ' A referenced concept with no row sets the running value back
                                    ' to 0, dropping every earlier term.
                                    dmovimiento2 = 0
                                End If
                            Else
                                If dtmovimientos1.Rows.Count > 0 Then
                                    If dmovimiento2 = 0 Then
                                        ' While the running value is 0, the next referenced value
                                        ' becomes the base instead of being subtracted. For
                                        ' example, 500, 200, 50 gives 250, and 0, 200, 50 gives
                                        ' 150.
                                        dmovimiento2 = dtmovimientos1.Rows(0).Item("val_enero") - dmovimiento2
                                    Else
                                        dmovimiento2 = dmovimiento2 - dtmovimientos1.Rows(0).Item("val_enero")
                                    End If
                                Else
                                    dmovimiento2 = 0
                                End If
                            End If
                        Next
                        ' Same Str rule as for account concepts, so val_enero always uses '.' as
                        ' the decimal separator.
                        strsql = "UPDATE con_concepto_niif SET " & _
           "val_enero='" & Global.Microsoft.VisualBasic.Conversion.Str(dmovimiento2) & "' WHERE cod_concepto ='" & _
             f_strLiteral(dtconcepto.Rows(intcont).Item("cod_concepto")) & "' and  cod_tipo ='" & pg.ItemData(cbotipo) & "' "

                        SqlS.f_intSQL(strsql, cn, g_Tran)
                    End If

                End If
            Next
        End If

        Dim str As String = ""
        ' Rolls back g_Transaccion, a different variable from the g_Tran used by the updates
        ' above, when f_blnError returns True.
        If f_blnError(str) Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If

        ' Re-enabled here and again in estadosniif after printing.
        mdiContabilidad.Enabled = True
        str = ""
        f_blnError(str)


    End Sub


#End Region
End Class
