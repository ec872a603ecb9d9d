' Collects a year and month and, according to the first report flag found set on mdiContabilidad,
' builds and shows one of several ledger and balance reports through frmReporteNet, or opens
' another form. The balance reports share one pipeline: copy the year's Contabilidad rows into
' Contabilidad_Aux, zero the period columns, load movement before the month into deb_1/cre_1 and
' movement of the month into deb_2/cre_2, roll each amount up the cod_depende chain, commit, then
' compute per-account balances into a report table that a Crystal report reads. These steps run in
' the global transaction g_Tran, which each step begins and commits in turn. The rbtno radio
' button switches the queries between the cod_cue columns and their _niif counterparts.
Imports SySFirebird
Imports SySGlobales
Imports FirebirdSql.Data.FirebirdClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
''' <summary>
''' Each branch of btnAceptar_Click that matches a flag ends with Me.Close, so one opening of the
''' dialog runs one action, and FormClosed then clears the report flags.
''' </summary>
Public Class frmSeleccionarAno
    Friend blnImpBalanceGralRes As Boolean
    Friend blnImpLibroMayorBalances As Boolean
    Friend blnImpLibroDiarioF1 As Boolean
    Friend blnImpLibroDiarioF2 As Boolean
    Friend blnImpBalanceGralCom As Boolean
    Friend blnImpBalanceGralMov As Boolean
    Friend blnImpBalanceGralCua As Boolean
    Friend blnnotas As Boolean
    ''' <summary>
    ''' Uppercase Spanish month name for g_bytMes, set by Mes() and written to the MES_BAL and MES
    ''' columns; it keeps its previous value when g_bytMes is outside 0 to 12.
    ''' </summary>
    Dim sMes As String
    Dim sMesAnt As String
    ''' <summary>
    ''' Balance of the current row before the selected month: opening balance plus the deb_1/cre_1
    ''' movement, signed by the account's nature. It is a form field shared by the print methods and
    ''' overwritten for each row.
    ''' </summary>
    Dim dSaldo As Double
    ''' <summary>
    ''' Balance of the current row after adding the selected month's deb_2/cre_2 to dSaldo; most
    ''' print methods skip rows where it is zero.
    ''' </summary>
    Dim dSaldos As Double
    ''' <summary>
    ''' Closing balance of the one-character account "1". Rows are read in code order and each
    ''' insert carries the value held at that point of the loop, so only rows from "1" onward see
    ''' it.
    ''' </summary>
    Dim dActivo As Double
    Dim sCueActivo As String
    ''' <summary>
    ''' Same for account "2": rows sorted before "2", such as all codes starting with 1, are
    ''' inserted with whatever value this field held before "2" was reached.
    ''' </summary>
    Dim dPasivo As Double
    Dim sCuePasivo As String
    Dim dPatrimonio As Double
    ''' <summary>
    ''' Before-month balance (dSaldo) of account "1", set only by the comparative balance for its
    ''' ACT_ANT column; dPasivoAnt and dPatrimonioAnt play the same role for "2" and "3".
    ''' </summary>
    Dim dActivoAnt As Double
    Dim dPatrimonioAnt As Double
    Dim dPasivoAnt As Double
    ''' <summary>
    ''' Sum_Valor flag of the current row in the comparative and consolidated balances: "S" for
    ''' two-character codes, "N" otherwise.
    ''' </summary>
    Dim strSumaValor As String
    ''' <summary>
    ''' Month debits and credits of the current row (deb_2/cre_2), used by the general ledger and
    ''' the consolidated balance.
    ''' </summary>
    Dim dDebito As Double
    Dim dCredito As Double
    ''' <summary>
    ''' Debits and credits before the month: opening deb_0/cre_0 (or their _niif columns) plus
    ''' deb_1/cre_1.
    ''' </summary>
    Dim dDebitoAnterior As Double
    Dim dCreditoAnterior As Double

    ''' <summary>
    ''' Runs on every close, including the Me.Close calls in btnAceptar_Click, so blnPantalla goes
    ''' False and the report flags on mdiContabilidad are cleared whenever the dialog goes away.
    ''' </summary>
    Private Sub frmSeleccionarano_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        blnPantalla = False
        DescargarVar()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Fills cboMes with months 1 to 12 from MESES (Nom_Mes shown, Cod_Mes as item data), shows
    ''' g_intAño in txtAno and hands the current month's name with cboMes to pg.f_intEncontrarCombo.
    ''' </summary>
    Public Sub New()

        ' Llamada requerida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().


        'CARGAR COMBOS

        LlenarObjeto("MESES", "Nom_Mes", "Cod_Mes", "Cod_Mes > 0 AND Cod_Mes < 13", "Cod_Mes", cboMes, g_strConexion, -1)

        ' This is only the initial text; the year the reports use is copied into g_intAñoActual
        ' when Aceptar is pressed.
        txtAno.Text = g_intAño
        ' MonthName gives the name in the current culture, so the match depends on Nom_Mes in
        ' MESES having the same spelling.
        pg.f_intEncontrarCombo(cboMes, MonthName(Month(Now), False))

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub EjecutarConParametros(strSQL As String, ParamArray valores() As Object)
        Using cmd As IDbCommand = cn.CreateCommand()
            cmd.CommandText = strSQL
            ' Attaching g_Tran makes the statement part of the work the caller later commits or
            ' rolls back with the rest of the inserts.
            cmd.Transaction = g_Tran
            For i As Integer = 0 To valores.Length - 1
                Dim prm As IDbDataParameter = cmd.CreateParameter()
                prm.ParameterName = "@p" & i
                prm.Value = valores(i)
                cmd.Parameters.Add(prm)
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Resets deb_1, cre_1, deb_2 and cre_2 on every row of contabilidad_aux inside g_Tran.
    ''' Movimiento_Balance adds into ancestor rows with deb_1 = deb_1 + value, so these columns must
    ''' start at zero; rows with no movement then keep zero.
    ''' </summary>
    Private Sub Saldos_Cero()

        Dim strSQL As String

        strSQL = "UPDATE contabilidad_aux SET deb_1 = 0, deb_2 = 0, cre_1 = 0, cre_2 =0"

        f_intSQL(strSQL, cn, g_Tran)

    End Sub


    ''' <summary>
    ''' Adds the given debit and credit to deb_1 and cre_1 of the account named by strCod_Depende.
    ''' It then repeats for each account above it, following cod_depende (cod_depende_niif for the
    ''' IFRS chart) until it reaches "-". Example: with the chain 110505, 1105, 11, 1, "-", a call with
    ''' "1105", 100 and 0 adds 100 to deb_1 of 1105, 11 and 1. Nothing is added when no matching row
    ''' has an empty cod_ter.
    ''' </summary>
    Private Sub Sumar_Valor_Anterior(strCod_Depende As String, strDeb_1 As String, strCre_1 As String)

        Dim dsAux As DataSet
        Dim dsDepende1 As DataSet
        Dim strCod_Cue As String
        Dim strSQL As String

        ' rbtno decides which code column identifies the account, and the same choice decides
        ' whether cod_depende or cod_depende_niif gives the next step up.
        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & strCod_Depende & "'" & _
                 " AND tradicional = 'S' AND cod_ter ='" & "'"
        Else
            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & strCod_Depende & "'" & _
                " AND tradicional = 'S' AND cod_ter ='" & "'"
        End If

        ' The first row of this result supplies the parent code; the UPDATE below uses the same
        ' WHERE and so adds to every matching row.
        dsAux = f_dsDataSet(strSQL, "t", cn, g_Tran)

        ' Lets the form repaint during long rebuilds; it runs once per call, not once per step of
        ' the walk.
        Application.DoEvents()
        If dsAux.Tables(0).Rows.Count > 0 Then
            If rbtno.Checked = True Then
                ' Str writes the amount with a period as decimal separator, regardless of regional
                ' settings, before it is spliced into the SQL text.
                strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(strDeb_1) & ", cre_1 = cre_1 + " & Str(strCre_1) & _
                 " WHERE cod_cue ='" & strCod_Depende & "'" & _
                 " AND tradicional = 'S' AND cod_ter ='" & "'"
            Else
                strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(strDeb_1) & ", cre_1 = cre_1 + " & Str(strCre_1) & _
                 " WHERE cod_cue_niif ='" & strCod_Depende & "'" & _
                 " AND tradicional = 'S' AND cod_ter ='" & "'"
            End If

            f_intSQL(strSQL, cn, g_Tran)

            ' The parent code is taken from the row read before the UPDATE; IIf only picks which
            ' column name to read.
            strCod_Cue = dsAux.Tables(0).Rows(0)(IIf(rbtno.Checked, "cod_depende", "cod_depende_niif"))

            ' Every account on the chain must exist with tradicional = 'S'. A missing parent
            ' leaves the table empty, Rows(0) throws, and the whole rebuild ends in the caller's
            ' error handler. A chain that loops back on itself never reaches "-", so this loop
            ' does not end.
            While strCod_Cue <> "-"
                If rbtno.Checked = True Then
                    strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & strCod_Cue & "'" & " and tradicional = 'S'"
                    ' This SELECT is needed only to read the next parent code; the amount added
                    ' does not depend on it.
                    dsDepende1 = f_dsDataSet(strSQL, "t", cn, g_Tran)
                    strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(strDeb_1) & ", cre_1 = cre_1 + " & Str(strCre_1) & _
                     " WHERE cod_cue ='" & strCod_Cue & "'" & _
                     " AND tradicional = 'S' AND cod_ter ='" & "'"

                Else
                    strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & strCod_Cue & "'" & " and tradicional = 'S'"
                    dsDepende1 = f_dsDataSet(strSQL, "t", cn, g_Tran)
                    strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(strDeb_1) & ", cre_1 = cre_1 + " & Str(strCre_1) & _
                 " WHERE cod_cue_niif ='" & strCod_Cue & "'" & _
                 " AND tradicional = 'S' AND cod_ter ='" & "'"
                End If

                f_intSQL(strSQL, cn, g_Tran)
                strCod_Cue = dsDepende1.Tables(0).Rows(0)(IIf(rbtno.Checked, "cod_depende", "cod_depende_niif"))

            End While
        End If

    End Sub

    ''' <summary>
    ''' Performs the same upward walk as Sumar_Valor_Anterior, for the selected month's amounts. It
    ''' has no cod_ter filter.
    ''' </summary>
    Private Sub Sumar_Valor_Rango_Seleccionado(strCod_Depende As String, strDeb_2 As String, strCre_2 As String)

        Dim dsAux As DataSet
        Dim dsDepende2 As DataSet
        Dim strCod_Cue As String
        Dim strSQL As String

        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & strCod_Depende & "'and tradicional = 'S'"
        Else
            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & strCod_Depende & "'and tradicional = 'S'"
        End If

        ' Unlike the previous-period walk, rows with a non-empty cod_ter also match here and are
        ' updated together.
        dsAux = f_dsDataSet(strSQL, "t", cn, g_Tran)

        If dsAux.Tables(0).Rows.Count > 0 Then
            If rbtno.Checked = True Then
                strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(strDeb_2) & "', cre_2 = cre_2 + '" & Str(strCre_2) & _
                 "' WHERE cod_cue ='" & strCod_Depende & "' and tradicional = 'S'"
            Else
                strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(strDeb_2) & "', cre_2 = cre_2 + '" & Str(strCre_2) & _
                 "' WHERE cod_cue_niif ='" & strCod_Depende & "' and tradicional = 'S'"
            End If

            f_intSQL(strSQL, cn, g_Tran)

            If rbtno.Checked = True Then
                strCod_Cue = dsAux.Tables(0).Rows(0)("cod_depende")
            Else
                strCod_Cue = dsAux.Tables(0).Rows(0)("cod_depende_niif")
            End If

            ' DoEvents runs once, after the first update; the walk below does not yield to the UI.
            Application.DoEvents()

            ' When several rows match a parent code, all of them receive the amounts, but only the
            ' first row read decides the next code up.
            While strCod_Cue <> "-"
                If rbtno.Checked = True Then
                    strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & strCod_Cue & "'and tradicional = 'S'"
                    dsDepende2 = f_dsDataSet(strSQL, "t", cn, g_Tran)
                    strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(strDeb_2) & "', cre_2 = cre_2 + '" & Str(strCre_2) & _
                     "' WHERE cod_cue ='" & strCod_Cue & "'and tradicional = 'S'"
                Else
                    strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & strCod_Cue & "'and tradicional = 'S'"
                    dsDepende2 = f_dsDataSet(strSQL, "t", cn, g_Tran)
                    strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(strDeb_2) & "', cre_2 = cre_2 + '" & Str(strCre_2) & _
                 "' WHERE cod_cue_niif ='" & strCod_Cue & "'and tradicional = 'S'"
                End If

                f_intSQL(strSQL, cn, g_Tran)
                If rbtno.Checked = True Then
                    strCod_Cue = dsDepende2.Tables(0).Rows(0)("cod_depende")
                Else
                    strCod_Cue = dsDepende2.Tables(0).Rows(0)("cod_depende_niif")
                End If

            End While

        End If

    End Sub

    ''' <summary>
    ''' Fills contabilidad_aux with movement from view_con_encabezado_detalle in two passes. The
    ''' first pass sets deb_1/cre_1 on each posted account to its debits and credits before the
    ''' selected month, then adds them up the hierarchy with Sumar_Valor_Anterior; the second pass
    ''' does the same for the selected month into deb_2/cre_2 with Sumar_Valor_Rango_Seleccionado.
    ''' It must follow Saldos_Cero and run inside an open g_Tran, because both passes read and write
    ''' through it.
    ''' </summary>
    Private Sub Movimiento_Balance()

        Dim dsCod_Cue As DataSet
        Dim dsMovimiento As DataSet
        Dim intx As Integer
        Dim strSQL As String

        strSQL = ""

        ' Item data 13 makes both passes take all twelve months: the first for codes '1' to
        ' '399999999999', the second for '4' to '599999999999'. For months 1 to 12 the first pass
        ' takes the months before g_bytMes and the second exactly g_bytMes.
        If ItemData(cboMes, cboMes.SelectedIndex) = 13 Then

            If g_strTipoServidor = "SQL SERVER" Then
                If rbtno.Checked = True Then
                    ' Codes compare as strings, so this range holds every code starting with 1, 2
                    ' or 3; for example '110505' lies between '1' and '399999999999', while '4105'
                    ' does not.
                    strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) BETWEEN '1' AND '12' " & _
                    "AND cod_cue BETWEEN '1' AND '399999999999' and tradicional = 'S' GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) BETWEEN '1' AND '12' AND NIIF = 'S' " & _
                    "AND cod_cue_niif BETWEEN '1' AND '399999999999' GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) BETWEEN '1' AND '12' " & _
                "AND cod_cue BETWEEN '1' AND '399999999999' GROUP BY cod_cue ORDER BY cod_cue"
            End If

        Else
            If g_strTipoServidor = "SQL SERVER" Then
                If rbtno.Checked = True Then
                    ' For March (g_bytMes = 3) this sums January and February. In monthly mode
                    ' both passes leave out vouchers whose cod_tmc is 'CCA'.
                    strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) <'" & g_bytMes & "' AND cod_tmc <> 'CCA' and tradicional = 'S' GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) <'" & g_bytMes & "' AND NIIF = 'S' AND cod_tmc <> 'CCA' GROUP BY cod_cue_niif ORDER BY cod_cue_niif"

                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) <'" & g_bytMes & "' AND cod_tmc <> 'CCA' GROUP BY cod_cue ORDER BY cod_cue"
            End If
        End If

        ' One row per account with its summed debito and credito, ordered by code.
        dsCod_Cue = f_dsDataSet(strSQL, "t", cn, g_Tran)

        '*********** SALDO ANTERIOR **********
        pgb.Value = 0
        ' The bar counts the accounts of the first pass and is reset to zero for the second.
        pgb.Visible = True

        If dsCod_Cue.Tables(0).Rows.Count > 0 Then
            pgb.Maximum = dsCod_Cue.Tables(0).Rows.Count

            With dsCod_Cue.Tables(0)
                For intx = 0 To dsCod_Cue.Tables(0).Rows.Count - 1
                    If rbtno.Checked = True Then
                        ' The posted account itself is overwritten with SET, and its ancestors
                        ' receive the amounts through Sumar_Valor_Anterior. Rows arrive ordered by
                        ' cod_cue, so where a parent's code is a prefix of its child's, as with
                        ' 1105 and 110505, the parent is set before the child's amounts are added
                        ' into it. Example: 110505 with 300 debit and 100 credit before March gets
                        ' deb_1 = 300, cre_1 = 100.
                        strSQL = "UPDATE contabilidad_aux SET deb_1 ='" & Str(.Rows(intx)("debito")) & "', cre_1 ='" & Str(.Rows(intx)("credito")) & _
                                 "' WHERE cod_cue ='" & .Rows(intx)("cod_cue") & "' and " & "tradicional = '" & "S" & "'"
                        f_intSQL(strSQL, cn, g_Tran)

                        strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & .Rows(intx)("cod_cue") & "' and " & "tradicional = '" & "S" & "'"
                    Else
                        strSQL = "UPDATE contabilidad_aux SET deb_1 ='" & Str(.Rows(intx)("debito")) & "', cre_1 ='" & Str(.Rows(intx)("credito")) & _
                                 "' WHERE cod_cue_niif ='" & .Rows(intx)("cod_cue_niif") & "' and " & "tradicional = '" & "S" & "'"
                        f_intSQL(strSQL, cn, g_Tran)

                        strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & .Rows(intx)("cod_cue_niif") & "' and " & "tradicional = '" & "S" & "'"
                    End If

                    ' Rereads the row just updated to get its parent code and the deb_1/cre_1
                    ' values now stored; those stored values are what gets passed upward.
                    dsMovimiento = f_dsDataSet(strSQL, "t", cn, g_Tran)

                    With dsMovimiento.Tables(0)

                        ' An account with movement but no tradicional = 'S' row in
                        ' contabilidad_aux gets nothing and passes nothing upward.
                        If .Rows.Count <> 0 Then
                            If rbtno.Checked = True Then
                                ' The walk starts at the parent, not at the account, because the
                                ' account's own amounts were already set above.
                                Sumar_Valor_Anterior(.Rows(0)("cod_depende"), .Rows(0)("deb_1"), .Rows(0)("cre_1"))
                            Else
                                Sumar_Valor_Anterior(.Rows(0)("cod_depende_niif"), .Rows(0)("deb_1"), .Rows(0)("cre_1"))
                            End If
                        End If

                    End With

                    pgb.Value = intx

                Next

            End With

        End If


        '*********** SALDO DEL RANGO SELECCIONADO ********
        If ItemData(cboMes, cboMes.SelectedIndex) = 13 Then

            ' Year mode for the second pass: codes starting with 4 or 5 by string comparison,
            ' summed over all twelve months into deb_2/cre_2.
            If g_strTipoServidor = "SQL SERVER" Then
                If rbtno.Checked = True Then
                    strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) BETWEEN '1' " & _
                    " AND '12' AND cod_cue BETWEEN '4' AND '599999999999' and tradicional = 'S' GROUP BY cod_cue ORDER BY cod_cue"

                Else
                    strSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) BETWEEN '1' " & _
                    " AND '12' AND NIIF = 'S' AND cod_cue_niif BETWEEN '4' AND '599999999999' GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) BETWEEN '1'  AND '12' " & _
                "AND cod_cue BETWEEN '4' AND '599999999999' GROUP BY cod_cue ORDER BY cod_cue"
            End If
        Else
            If g_strTipoServidor = "SQL SERVER" Then
                If rbtno.Checked = True Then
                    ' Monthly mode takes exactly g_bytMes of g_intAñoActual. Example: a March
                    ' debit of 50 on 110505 gives it deb_2 = 50, and 1105, 11 and 1 each gain 50
                    ' through the walk.
                    strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) ='" & g_bytMes & "' AND cod_tmc <> 'CCA' and tradicional = 'S' GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) ='" & g_bytMes & "' AND NIIF = 'S' AND cod_tmc <> 'CCA' GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " & _
                "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) ='" & g_bytMes & "' AND cod_tmc <> 'CCA' GROUP BY cod_cue ORDER BY cod_cue"
            End If

        End If

        dsCod_Cue = f_dsDataSet(strSQL, "t", cn, g_Tran)

        pgb.Value = 0

        If dsCod_Cue.Tables(0).Rows.Count > 0 Then
            pgb.Maximum = dsCod_Cue.Tables(0).Rows.Count

            With dsCod_Cue.Tables(0)

                For intx = 0 To dsCod_Cue.Tables(0).Rows.Count - 1

                    If rbtno.Checked = True Then
                        ' As in the first pass, the posted account is set and its ancestors are
                        ' added to.
                        strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & Str(.Rows(intx)("debito")) & "', cre_2 ='" & Str(.Rows(intx)("credito")) & _
                                 "' WHERE cod_cue ='" & .Rows(intx)("cod_cue") & "' and " & "tradicional = '" & "S" & "'"
                        f_intSQL(strSQL, cn, g_Tran)
                        strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & .Rows(intx)("cod_cue") & "' and " & "tradicional = '" & "S" & "'"
                    Else
                        strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & Str(.Rows(intx)("debito")) & "', cre_2 ='" & Str(.Rows(intx)("credito")) & _
                                 "' WHERE cod_cue_niif ='" & .Rows(intx)("cod_cue_niif") & "' and " & "tradicional = '" & "S" & "'"
                        f_intSQL(strSQL, cn, g_Tran)

                        strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & .Rows(intx)("cod_cue_niif") & "' and " & "tradicional = '" & "S" & "'"
                    End If


                    dsMovimiento = f_dsDataSet(strSQL, "t", cn, g_Tran)


                    ' As in the first pass, an account posted in the month with no row here (the
                    ' consolidated balance leaves codes above 7999999999 out) adds nothing.
                    With dsMovimiento.Tables(0)
                        If .Rows.Count = 0 Then
                        ElseIf rbtno.Checked = True Then
                            Sumar_Valor_Rango_Seleccionado(.Rows(0)("cod_depende"), .Rows(0)("deb_2"), .Rows(0)("cre_2"))
                        Else
                            Sumar_Valor_Rango_Seleccionado(.Rows(0)("cod_depende_niif"), .Rows(0)("deb_2"), .Rows(0)("cre_2"))
                        End If

                    End With

                    pgb.Value = intx
                Next

                pgb.Visible = False

            End With

        End If


    End Sub

    ''' <summary>
    ''' Clears most of the report flags on mdiContabilidad that btnAceptar_Click tests, plus several
    ''' others and frmTercero.g_blnMovimientoTercero; blnConciliacionCheque, blnnotas,
    ''' blnpresupuesto and blnplancontable are not touched here. It runs on FormClosed and after
    ''' several reports, and a repeated call only sets the same flags False again.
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
        End With
        frmTercero.g_blnMovimientoTercero = False
    End Sub

    ''' <summary>
    ''' Maps g_bytMes to the uppercase Spanish month name and sMesAnt to the previous month, "0" for
    ''' January. Month 0 sets only sMes; values outside 0 to 12 match no case and leave both fields
    ''' as they were.
    ''' </summary>
    Private Sub Mes()
        Select Case g_bytMes
            Case 0
                sMes = "INICIAL"
            Case 1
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

    ''' <summary>
    ''' Turns the rebuilt contabilidad_aux into CON_BALANCE_GRAL_RES. It reads codes '1' to
    ''' '3999999999' with empty cod_ter, empties the table, inserts one row per account with a
    ''' non-zero closing balance together with the running class totals, commits, and opens
    ''' Con_Balance_Gral_Res.rpt over the whole table. The read uses g_strConexion after
    ''' BalanceGeneralRes has committed, so it sees the rolled-up amounts.
    ''' </summary>
    Private Sub ImprimirBalanceGeneralRes()

        Dim strSQL As String
        Dim dsAuxBalance As DataTable
        Dim intx As Integer
        Dim ds As DataTable

        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE cod_cue >='1' AND cod_cue" & _
                     " <='3999999999' AND cod_ter='' AND tradicional = 'S'" & _
                     "ORDER BY cod_cue;"
        Else
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE cod_cue_niif >='1'" & _
                     " AND cod_cue_niif <='3999999999' AND cod_ter='' AND tradicional = 'S'ORDER BY cod_cue_niif;"
        End If

        dsAuxBalance = f_dtDataTable(strSQL, g_strConexion)

        ' A new g_Tran covers the delete and all inserts; an error before Commit leaves it open
        ' for the caller's handler to roll back.
        g_Tran = cn.BeginTransaction

        strSQL = "DELETE FROM CON_BALANCE_GRAL_RES;"

        f_intSQL(strSQL, cn, g_Tran)

        ' Sets sMes for the MES_BAL column.
        Mes()

        pgb.Value = 0
        pgb.Maximum = dsAuxBalance.Rows.Count
        pgb.Visible = True

        For intx = 0 To dsAuxBalance.Rows.Count - 1

            dSaldos = 0
            ds = dsAuxBalance

            If dsAuxBalance.Rows.Count > 0 Then
                If rbtno.Checked = True Then
                    ' Debit-nature accounts (nat_cue "D") grow with debits, all others with
                    ' credits. Example: sal_0 = 1000, deb_1 = 300, cre_1 = 100 gives dSaldo =
                    ' 1200; with deb_2 = 50 and cre_2 = 200, dSaldos = 1050. A credit account with
                    ' sal_0 = 500, cre_1 = 200, deb_1 = 50 gives dSaldo = 650.
                    If ds.Rows(intx)("nat_cue") = "D" Then
                        dSaldo = (ds.Rows(intx)("sal_0") + ds.Rows(intx)("deb_1")) - ds.Rows(intx)("cre_1")
                        dSaldos = (dSaldo + ds.Rows(intx)("deb_2")) - ds.Rows(intx)("cre_2")
                    Else
                        dSaldo = (ds.Rows(intx)("sal_0") + ds.Rows(intx)("cre_1")) - ds.Rows(intx)("deb_1")
                        dSaldos = (dSaldo + ds.Rows(intx)("cre_2")) - ds.Rows(intx)("deb_2")
                    End If
                Else
                    If ds.Rows(intx)("nat_cue") = "D" Then
                        dSaldo = (ds.Rows(intx)("sal_0_niif") + ds.Rows(intx)("deb_1")) - ds.Rows(intx)("cre_1")
                        dSaldos = (dSaldo + ds.Rows(intx)("deb_2")) - ds.Rows(intx)("cre_2")
                    Else
                        dSaldo = (ds.Rows(intx)("sal_0_niif") + ds.Rows(intx)("cre_1")) - ds.Rows(intx)("deb_1")
                        dSaldos = (dSaldo + ds.Rows(intx)("cre_2")) - ds.Rows(intx)("deb_2")
                    End If
                End If
            End If

            ' Only the one-character codes 1, 2 and 3 feed the totals, and the inner Len tests
            ' repeat the outer one. The code is read from Cod_Cue in both modes.
            If Len(ds.Rows(intx)("Cod_Cue")) = 1 Then

                If Len(ds.Rows(intx)("Cod_Cue")) = 1 And ds.Rows(intx)("Cod_Cue") = "1" Then
                    sCueActivo = ds.Rows(intx)("Cod_Cue")
                    dActivo = dSaldos
                ElseIf Len(ds.Rows(intx)("Cod_Cue")) = 1 And ds.Rows(intx)("Cod_Cue") = "2" Then
                    sCuePasivo = ds.Rows(intx)("Cod_Cue")
                    dPasivo = dSaldos
                ElseIf Len(ds.Rows(intx)("Cod_Cue")) = 1 And ds.Rows(intx)("Cod_Cue") = "3" Then
                    dPatrimonio = dSaldos
                End If
            End If

            ' Accounts whose closing balance is zero are left out of the report table.
            If dSaldos <> 0 Then
                If rbtno.Checked = True Then
                    ' The account code and name go in through EjecutarConParametros as @p0 and
                    ' @p1; the amounts are formatted with Str and placed inside quotes.
                    strSQL = "INSERT INTO CON_BALANCE_GRAL_RES (COD_CUE, NOM_CUE, SAL_CUE, TOT_ACT, TOT_PAS, TOT_PAT, MES_BAL, ANNO) VALUES(@p0" & _
                             ",@p1,'" & Str(dSaldos) & "','" & Str(dActivo) & "','" & Str(dPasivo) & _
                             "','" & Str(dPatrimonio) & "','" & sMes & "','" & g_intAñoActual & "')"
                    EjecutarConParametros(strSQL, ds.Rows(intx)("Cod_Cue"), ds.Rows(intx)("Nom_Cue"))
                Else
                    strSQL = "INSERT INTO CON_BALANCE_GRAL_RES (COD_CUE, NOM_CUE, SAL_CUE, TOT_ACT, TOT_PAS, TOT_PAT, MES_BAL, ANNO) VALUES(@p0" & _
                             ",@p1,'" & Str(dSaldos) & "','" & Str(dActivo) & "','" & Str(dPasivo) & _
                             "','" & Str(dPatrimonio) & "','" & sMes & "','" & g_intAñoActual & "')"
                    EjecutarConParametros(strSQL, ds.Rows(intx)("Cod_Cue_niif"), ds.Rows(intx)("Nom_Cue_niif"))
                End If

            End If

            pgb.Value = intx

        Next

        g_Tran.Commit()

        pgb.Visible = False

        Cursor.Current = Cursors.WaitCursor
        ' ShowDialog blocks until the user closes the viewer, and only then does the caller go on
        ' to DescargarVar.
        With frmReporteNet
            .Text = "Balance General Resumen"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Balance_Gral_Res.rpt", OpenReportMethod.OpenReportByDefault)
                ' Formula values are wrapped in single quotes so that Crystal reads them as string
                ' literals.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("Encabezado").Text = "'Balance General Resumen'"
                strSQL = "SELECT * FROM CON_BALANCE_GRAL_RES "
                .SetDataSource(f_dtDataTable(strSQL, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With


    End Sub

    ''' <summary>
    ''' Drives the summary balance. Inside one g_Tran it replaces contabilidad_aux with the year's
    ''' Contabilidad rows with codes from '1', zeroes the period columns and loads the movements,
    ''' commits, then prints. Any exception, including one from the printing step, reaches
    ''' f_blnError, and when that returns True the current g_Tran is rolled back through
    ''' DeshacerTransaccion.
    ''' </summary>
    Private Sub BalanceGeneralRes()

        Dim strSQL As String

        Try
            g_Tran = cn.BeginTransaction


            strSQL = "DELETE FROM CONTABILIDAD_AUX;"

            f_intSQL(strSQL, cn, g_Tran)

            ' SELECT * copies column by position, so Contabilidad_Aux must have the same columns
            ' in the same order as Contabilidad. This copy has no tradicional filter.
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con=" & g_intAñoActual & " AND cod_cue" & _
                     " >='1' ORDER BY COD_CUE;"

            f_intSQL(strSQL, cn, g_Tran)

            ' Must precede Movimiento_Balance, which adds into the deb and cre columns of ancestor
            ' rows.
            Saldos_Cero()

            Movimiento_Balance()


            ' Committing before printing lets the reads through g_strConexion see the rebuilt
            ' table.
            g_Tran.Commit()

            ImprimirBalanceGeneralRes()

            DescargarVar()

        Catch ex As Exception
            Dim strError As String

            strError = ""

            If f_blnError(strError) Then
                DeshacerTransaccion(g_Tran)
                pgb.Visible = False
                Exit Sub
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Checks txtAno and cboMes in order and stops at the first failure with a message and focus on
    ''' that field. It accepts text of at least four characters whose Val lies between 1990 and the
    ''' current year, plus a chosen month. Examples: "199" fails the length test, "1985" fails the
    ''' 1990 floor, and next year's number fails the current-year test.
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
    ''' Validates, copies the year and month into the globals g_intAñoActual and g_bytMes that every
    ''' report method reads, then runs the action of the first mdiContabilidad flag that is True, in
    ''' the fixed order below. If no flag is set, nothing runs and the dialog stays open.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim Resultado As Boolean

        ' Resultado is never changed after this line, so each test below depends only on its flag.
        Resultado = True

        If Not DatosOk() Then Exit Sub

        ' The text is converted implicitly to the global's type; DatosOk has already rejected
        ' empty or short input.
        g_intAñoActual = txtAno.Text

        ' The month comes from the item data of the selected cboMes entry, which the constructor
        ' filled from Cod_Mes.
        g_bytMes = ItemData(cboMes, cboMes.SelectedIndex)

        ' This dialog stays open under frmTipoConciliacion: the cheque reconciliation reads the year from its txtAno.
        If Resultado And mdiContabilidad.blnConciliacionCheque Then
            With frmTipoConciliacion
                .ShowDialog()
            End With
            Me.Close()
        ElseIf Resultado And mdiContabilidad.blnLibroMayorBalances Then
            LibroMayorBalances()
            DescargarVar()
            Me.Close()
        ElseIf Resultado And mdiContabilidad.blnBalanceGeneralRes Then
            BalanceGeneralRes()
            DescargarVar()
            Me.Close()
        ElseIf Resultado And mdiContabilidad.blnLibroDiarioF1 Then
            LibroDiarioF1()
            DescargarVar()
            Me.Close()
        ElseIf Resultado And mdiContabilidad.blnLibroDiarioF2 Then
            LibroDiarioF2()
            DescargarVar()
            Me.Close()
        ElseIf Resultado And mdiContabilidad.blnBalanceGComparativo Then
            BalanceGComparativo()
            Me.Close()
        ElseIf Resultado And mdiContabilidad.blnnotas Then
            notas()
            Me.Close()
        ElseIf Resultado And mdiContabilidad.blnBalancePConsolidado Then
            BalancePConsolidado()
            Me.Close()
        ElseIf Resultado And mdiContabilidad.blnBalanceCuadre Then
            BalanceCuadre()
            Me.Close()
        ElseIf Resultado And mdiContabilidad.blnLibDiaMayorizado Then
            LibroDiarioMayorizado()
            DescargarVar()
            Me.Close()
        ElseIf Resultado And mdiContabilidad.blnpresupuesto Then
            ' For presupuesto and plan contable the dialog only opens another MDI child; the
            ' chosen year and month stay set in the globals.
            With frmPresupuesto
                .MdiParent = mdiContabilidad
                .Show()
                .Activate()
            End With

            Me.Close()

        ElseIf Resultado And mdiContabilidad.blnplancontable Then
            With frmPlanContable
                .MdiParent = mdiContabilidad
                .Show()
                .Activate()
            End With
            Me.Close()

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds contabilidad_aux like the summary balance but copies only tradicional = 'S' rows,
    ''' then reads the rows with niv_cuenta of 3 or less and an empty cod_ter and prints them
    ''' through ImprimirLibroMayorBalances. An error anywhere jumps to Err_Imprimir, which rolls
    ''' back g_Tran when f_blnError returns True.
    ''' </summary>
    Private Sub LibroMayorBalances()
        Dim strSQL As String

        Application.DoEvents()
        '****************************************************

        On Error GoTo Err_Imprimir

        g_Tran = cn.BeginTransaction


        strSQL = "DELETE FROM CONTABILIDAD_AUX;"

        f_intSQL(strSQL, cn, g_Tran)

        If rbtno.Checked = True Then
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con =" & g_intAñoActual & " AND tradicional = 'S' and cod_cue" & _
                 " >='1' ORDER BY COD_CUE;"
        Else
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con =" & g_intAñoActual & " AND tradicional = 'S' and cod_cue" & _
                 " >='1' ORDER BY COD_CUE_niif;"
        End If


        f_intSQL(strSQL, cn, g_Tran)

        Saldos_Cero()

        Movimiento_Balance()


        g_Tran.Commit()
        '**************************
        Dim dsAuxBalance As DataSet

        If rbtno.Checked = True Then
            ' This read comes after the commit, so the rolled-up deb_1/cre_1/deb_2/cre_2 values
            ' are present.
            dsAuxBalance = f_dsDataSet("SELECT * FROM Contabilidad_Aux WHERE niv_cuenta <= 3 AND cod_ter = '' AND tradicional = 'S' " & _
                                     "ORDER BY Cod_Cue", "t", cn, g_Tran)
        Else
            dsAuxBalance = f_dsDataSet("SELECT * FROM Contabilidad_Aux WHERE niv_cuenta <= 3 AND cod_ter = '' AND tradicional = 'S' " & _
                                     "ORDER BY Cod_Cue_niif", "t", cn, g_Tran)
        End If
        ImprimirLibroMayorBalances(dsAuxBalance)

        Exit Sub
' Errors raised inside ImprimirLibroMayorBalances also land here, and g_Tran is then the
' transaction that method began.
Err_Imprimir:
        Dim strError As String

        strError = ""

        If f_blnError(strError) Then
            DeshacerTransaccion(g_Tran)
        End If

    End Sub


    ''' <summary>
    ''' Empties CON_LIBRO_MAYOR_BALANCES and writes one row per account with any non-zero amount:
    ''' initial debits and credits (opening plus before the month), the month's movement, and their
    ''' sums as the new totals. Example: deb_0 = 500, deb_1 = 200, deb_2 = 50 gives DEB_INICIAL 700,
    ''' DEB_MOVIMIENTO 50 and DEB_NUEVO 750. It then commits and shows Con_Libro_Mayor_Balances.rpt
    ''' over the whole table.
    ''' </summary>
    Private Sub ImprimirLibroMayorBalances(dsAuxBalance As DataSet)

        Dim strSQL As String
        Dim intx As Integer

        g_Tran = cn.BeginTransaction

        strSQL = "DELETE FROM CON_LIBRO_MAYOR_BALANCES;"

        f_intSQL(strSQL, cn, g_Tran)

        pgb.Maximum = dsAuxBalance.Tables(0).Rows.Count
        pgb.Value = 0

        pgb.Visible = True

        For intx = 0 To dsAuxBalance.Tables(0).Rows.Count - 1

            ' These are form fields shared with other methods, so they are cleared for every row.
            dSaldo = 0
            dSaldos = 0
            dDebito = 0
            dCredito = 0
            dDebitoAnterior = 0
            dCreditoAnterior = 0

            If rbtno.Checked = True Then
                dDebitoAnterior = dsAuxBalance.Tables(0).Rows(intx)("deb_0") + dsAuxBalance.Tables(0).Rows(intx)("deb_1")
                dDebito = dsAuxBalance.Tables(0).Rows(intx)("deb_2")
                dCreditoAnterior = dsAuxBalance.Tables(0).Rows(intx)("cre_0") + dsAuxBalance.Tables(0).Rows(intx)("cre_1")
                dCredito = dsAuxBalance.Tables(0).Rows(intx)("cre_2")
            Else
                dDebitoAnterior = dsAuxBalance.Tables(0).Rows(intx)("deb_0_niif") + dsAuxBalance.Tables(0).Rows(intx)("deb_1")
                dDebito = dsAuxBalance.Tables(0).Rows(intx)("deb_2")
                dCreditoAnterior = dsAuxBalance.Tables(0).Rows(intx)("cre_0_niif") + dsAuxBalance.Tables(0).Rows(intx)("cre_1")
                dCredito = dsAuxBalance.Tables(0).Rows(intx)("cre_2")
            End If


            ' An account is written when any of the four amounts is non-zero, even if its debits
            ' and credits cancel each other out.
            If dDebito <> 0 Or dCredito <> 0 Or dDebitoAnterior <> 0 Or dCreditoAnterior <> 0 Then
                If rbtno.Checked = True Then
                    ' SUM_VALOR is "S" only for four-character codes. The month name comes from
                    ' MonthName in upper case, not from Mes().
                    strSQL = "INSERT INTO CON_LIBRO_MAYOR_BALANCES" & _
                             "(COD_CUENTA, NOM_CUENTA, DEB_INICIAL, CRE_INICIAL, DEB_MOVIMIENTO, CRE_MOVIMIENTO, DEB_NUEVO, CRE_NUEVO, MES_BALANCE, ANO_BALANCE, SUM_VALOR)" & _
                             " VALUES (@p0,@p1,'" & Str(dDebitoAnterior) & "','" & _
                             Str(dCreditoAnterior) & "','" & Str(dDebito) & "','" & Str(dCredito) & "','" & Str(dDebitoAnterior + dDebito) & "','" & Str(dCreditoAnterior + dCredito) & "','" & UCase(MonthName(g_bytMes, False)) & "','" & g_intAñoActual & "','" & IIf(Len(dsAuxBalance.Tables(0).Rows(intx)("Cod_Cue")) = 4, "S", "N") & "')"
                    EjecutarConParametros(strSQL, dsAuxBalance.Tables(0).Rows(intx)("Cod_Cue"), dsAuxBalance.Tables(0).Rows(intx)("Nom_Cue"))
                Else
                    strSQL = "INSERT INTO CON_LIBRO_MAYOR_BALANCES" & _
                             "(COD_CUENTA, NOM_CUENTA, DEB_INICIAL, CRE_INICIAL, DEB_MOVIMIENTO, CRE_MOVIMIENTO, DEB_NUEVO, CRE_NUEVO, MES_BALANCE, ANO_BALANCE, SUM_VALOR)" & _
                             " VALUES (@p0,@p1,'" & Str(dDebitoAnterior) & "','" & _
                             Str(dCreditoAnterior) & "','" & Str(dDebito) & "','" & Str(dCredito) & "','" & Str(dDebitoAnterior + dDebito) & "','" & Str(dCreditoAnterior + dCredito) & "','" & UCase(MonthName(g_bytMes, False)) & "','" & g_intAñoActual & "','" & IIf(Len(dsAuxBalance.Tables(0).Rows(intx)("Cod_Cue")) = 4, "S", "N") & "')"
                    EjecutarConParametros(strSQL, dsAuxBalance.Tables(0).Rows(intx)("Cod_Cue_niif"), dsAuxBalance.Tables(0).Rows(intx)("Nom_Cue_niif"))
                End If
            End If


        Next

        g_Tran.Commit()

        '***********MOSTRAR REPORTE******************

        With frmReporteNet

            Cursor.Current = Cursors.WaitCursor
            .Text = "Auxiliares de Caja por Fecha"              'Escribo en el formato del reporte
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Libro_Mayor_Balances.rpt", OpenReportMethod.OpenReportByDefault) 'Cargo el reporte en forma directa con Crystal Report
                .SetDataSource(f_dtDataTable("SELECT * FROM con_libro_mayor_balances ", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()

        End With

    End Sub

    ''' <summary>
    ''' Builds no table. It loads Con_Libro_Diario_F1.rpt, passes the month name and year as
    ''' formulas and binds every view_con_encabezado_detalle row dated in g_bytMes of
    ''' g_intAñoActual. The progress bar goes to 50 and back to 0 only after the viewer closes.
    ''' </summary>
    Private Sub LibroDiarioF1()

        '************* IMPRIMIR LIBRO DIARIO SIMPLIFICADO ******************
        'Aumenta valor para informe
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True


        '***********MOSTRAR REPORTE******************

        With frmReporteNet

            Cursor.Current = Cursors.WaitCursor
            .Text = "Libro Diario Oficial"              'Escribo en el formato del reporte
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Libro_Diario_F1.rpt", OpenReportMethod.OpenReportByDefault)  'Cargo el reporte en forma directa con Crystal Report
                .DataDefinition.FormulaFields("NombreMes").Text = "'" & UCase(MonthName(g_bytMes, False)) & "'"       'Asigno los valores a las propiedades del reporte
                .DataDefinition.FormulaFields("Año").Text = "'" & g_intAñoActual & "'" 'Asigno los valores a las propiedades del reporte
                ' Only SQL SERVER and FIREBIRDSQL get a data source; the two queries differ only
                ' in their date-part syntax.
                If g_strTipoServidor = "SQL SERVER" Then
                    .SetDataSource(f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE MONTH(FEC_ENC) = " & g_bytMes & " AND YEAR(FEC_ENC) = " & g_intAñoActual, g_strConexion))
                ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                    .SetDataSource(f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE extract (MONTH from FEC_ENC) = " & g_bytMes & " AND extract (YEAR from FEC_ENC) = " & g_intAñoActual, g_strConexion))
                End If

            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With

        'ADVERTENCIA  PARA SABER QUE TERMINÓ
        'Aumenta valor para informe
        pgb.Value = 50
        pgb.Value = 0

    End Sub


    ''' <summary>
    ''' Same flow as LibroDiarioF1 with the same data query; only the layout file
    ''' Con_Libro_Diario_F2.rpt differs.
    ''' </summary>
    Private Sub LibroDiarioF2()

        '************* IMPRIMIR LIBRO DIARIO SIMPLIFICADO ******************

        'Aumenta valor para informe
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True


        '***********MOSTRAR REPORTE******************

        With frmReporteNet

            Cursor.Current = Cursors.WaitCursor
            .Text = "Libro Diario Oficial"              'Escribo en el formato del reporte
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Libro_Diario_F2.rpt", OpenReportMethod.OpenReportByDefault) 'Cargo el reporte en forma directa con Crystal Report
                .DataDefinition.FormulaFields("NombreMes").Text = "'" & UCase(MonthName(g_bytMes, False)) & "'"       'Asigno los valores a las propiedades del reporte
                .DataDefinition.FormulaFields("Año").Text = "'" & g_intAñoActual & "'" 'Asigno los valores a las propiedades del reporte
                If g_strTipoServidor = "SQL SERVER" Then
                    .SetDataSource(f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE MONTH(FEC_ENC) = " & g_bytMes & " AND YEAR(FEC_ENC) = " & g_intAñoActual, g_strConexion))
                ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                    .SetDataSource(f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE extract (MONTH from FEC_ENC) = " & g_bytMes & " AND extract (YEAR from FEC_ENC) = " & g_intAñoActual, g_strConexion))
                End If
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With

        'ADVERTENCIA  PARA SABER QUE TERMINÓ

        'Aumenta valor para informe
        pgb.Value = 50
        pgb.Value = 0

    End Sub
    ''' <summary>
    ''' Writes CON_BALANCE_GRAL_COM with each account's balance before the month (SAL_ANT, from
    ''' dSaldo) and after it (SAL_CUE, from dSaldos), plus both versions of the class 1, 2 and 3
    ''' totals, then shows Con_Balance_Gral_Com.rpt. Rows with a zero closing balance are skipped
    ''' even when the earlier balance was not zero.
    ''' </summary>
    Private Sub ImprimirBalanceGComparativo()

        Dim strSQL As String
        Dim dsAuxBalance As DataSet
        Dim intx As Integer

        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE cod_cue >='1' " & _
                     "AND cod_cue <='3999999999' AND cod_ter='' AND tradicional='S' " & _
                     "ORDER BY cod_cue;"

        Else
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE cod_cue_niif >='1' " & _
                     "AND cod_cue_niif <='3999999999' AND cod_ter='' AND tradicional='S' " & _
                     "ORDER BY cod_cue_niif;"

        End If


        dsAuxBalance = f_dsDataSet(strSQL, "t", cn, g_Tran)

        g_Tran = cn.BeginTransaction

        strSQL = "DELETE FROM CON_BALANCE_GRAL_COM;"

        f_intSQL(strSQL, cn, g_Tran)

        Mes()

        With dsAuxBalance.Tables(0)
            pgb.Maximum = .Rows.Count
            pgb.Value = 0
            pgb.Visible = True

            For intx = 0 To .Rows.Count - 1

                If .Rows.Count > 0 Then
                    If rbtno.Checked = True Then
                        If .Rows(intx)("nat_cue") = "D" Then
                            dSaldo = (.Rows(intx)("sal_0") + .Rows(intx)("deb_1")) - .Rows(intx)("cre_1")
                            dSaldos = (dSaldo + .Rows(intx)("deb_2")) - .Rows(intx)("cre_2")
                        Else
                            dSaldo = (.Rows(intx)("sal_0") + .Rows(intx)("cre_1")) - .Rows(intx)("deb_1")
                            dSaldos = (dSaldo + .Rows(intx)("cre_2")) - .Rows(intx)("deb_2")
                        End If

                    Else
                        If .Rows(intx)("nat_cue") = "D" Then
                            dSaldo = (.Rows(intx)("sal_0_niif") + .Rows(intx)("deb_1")) - .Rows(intx)("cre_1")
                            dSaldos = (dSaldo + .Rows(intx)("deb_2")) - .Rows(intx)("cre_2")
                        Else
                            dSaldo = (.Rows(intx)("sal_0_niif") + .Rows(intx)("cre_1")) - .Rows(intx)("deb_1")
                            dSaldos = (dSaldo + .Rows(intx)("cre_2")) - .Rows(intx)("deb_2")
                        End If
                    End If
                End If

                ' "S" for two-character codes such as 11, "N" for all others.
                If Len(.Rows(intx)("Cod_Cue")) = 2 Then
                    strSumaValor = "S"
                Else
                    strSumaValor = "N"
                End If

                If Len(.Rows(intx)("Cod_Cue")) = 1 Then
                    If Len(.Rows(intx)("Cod_Cue")) = 1 And .Rows(intx)("Cod_Cue") = "1" Then
                        sCueActivo = .Rows(intx)("COD_CUE")
                        ' Account 1's before-month balance; dPasivoAnt and dPatrimonioAnt follow
                        ' the same pattern for 2 and 3.
                        dActivoAnt = dSaldo
                        dActivo = dSaldos
                    ElseIf Len(.Rows(intx)("Cod_Cue")) = 1 And .Rows(intx)("Cod_Cue") = "2" Then
                        sCuePasivo = .Rows(intx)("Cod_Cue")
                        dPasivoAnt = dSaldo
                        dPasivo = dSaldos
                    ElseIf Len(.Rows(intx)("Cod_Cue")) = 1 And .Rows(intx)("Cod_Cue") = "3" Then
                        dPatrimonio = dSaldos
                        dPatrimonioAnt = dSaldo
                    End If

                End If

                If dSaldos <> 0 Then

                    If rbtno.Checked = True Then
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_COM (COD_CUE, NOM_CUE, SAL_CUE, SAL_ANT, TOT_ACT, ACT_ANT, TOT_PAS, " & _
                                 "PAS_ANT, TOT_PAT, PAT_ANT, MES_BAL, ANNO, Sum_Valor) VALUES (" & _
                                 "@p0,@p1" & _
                                 ",'" & Str(dSaldos) & "','" & Str(dSaldo) & "','" & Str(dActivo) & _
                                 "','" & Str(dActivoAnt) & "','" & Str(dPasivo) & _
                                 "','" & Str(dPasivoAnt) & "','" & Str(dPatrimonio) & "','" & Str(dPatrimonioAnt) & _
                                 "','" & sMes & "','" & g_intAñoActual & "','" & strSumaValor & "')"
                        EjecutarConParametros(strSQL, .Rows(intx)("Cod_Cue"), .Rows(intx)("Nom_Cue"))

                    Else

                        strSQL = "INSERT INTO CON_BALANCE_GRAL_COM (COD_CUE, NOM_CUE, SAL_CUE, SAL_ANT, TOT_ACT, ACT_ANT, TOT_PAS, " & _
                         "PAS_ANT, TOT_PAT, PAT_ANT, MES_BAL, ANNO, Sum_Valor) VALUES (" & _
                         "@p0,@p1" & _
                         ",'" & Str(dSaldos) & "','" & Str(dSaldo) & "','" & Str(dActivo) & _
                         "','" & Str(dActivoAnt) & "','" & Str(dPasivo) & _
                         "','" & Str(dPasivoAnt) & "','" & Str(dPatrimonio) & "','" & Str(dPatrimonioAnt) & _
                         "','" & sMes & "','" & g_intAñoActual & "','" & strSumaValor & "')"
                        EjecutarConParametros(strSQL, .Rows(intx)("Cod_Cue_niif"), .Rows(intx)("Nom_Cue_niif"))

                    End If

                End If

                pgb.Value = intx

            Next

            pgb.Visible = False
        End With

        g_Tran.Commit()

        Cursor.Current = Cursors.WaitCursor
        With frmReporteNet
            .Text = "Balance General Comparativo"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Balance_Gral_Com.rpt", OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("Encabezado").Text = "'Balance General Comparativo'"
                strSQL = "SELECT * FROM CON_BALANCE_GRAL_COM "
                .SetDataSource(f_dtDataTable(strSQL, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' Same pipeline as BalanceGeneralRes, copying only tradicional = 'S' rows and filtering on
    ''' cod_cue_niif in NIIF mode. On error, Err_Comparativo rolls back g_Tran when f_blnError
    ''' returns True and hides the progress bar.
    ''' </summary>
    Private Sub BalanceGComparativo()

        Dim strSQL As String


        On Error GoTo Err_Comparativo

        g_Tran = cn.BeginTransaction

        strSQL = "DELETE FROM CONTABILIDAD_AUX;"

        f_intSQL(strSQL, cn, g_Tran)

        If rbtno.Checked = True Then
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con=" & g_intAñoActual & _
                     " AND tradicional= 'S' and cod_cue >='1' ORDER BY COD_CUE;"
        Else
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con=" & g_intAñoActual & _
                     " AND tradicional= 'S' and cod_cue_niif >='1' ORDER BY COD_CUE;"
        End If


        f_intSQL(strSQL, cn, g_Tran)

        Saldos_Cero()

        Movimiento_Balance()


        g_Tran.Commit()

        ImprimirBalanceGComparativo()

        DescargarVar()


        Exit Sub

Err_Comparativo:

        Dim strError As String

        strError = ""

        If f_blnError(strError) Then
            DeshacerTransaccion(g_Tran)
            pgb.Visible = False
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Writes CON_BALANCE_GRAL_MOV with the balance before the month, the month's debits and
    ''' credits and the closing balance for each aux row of the year whose closing balance is
    ''' non-zero, then shows Con_Balance_Gral_Mov.rpt. Both rbtno branches run the same query
    ''' ordered by cod_cue.
    ''' </summary>
    Private Sub ImprimirBalancePConsolidado()

        Dim intx As Integer
        Dim strSQL As String
        Dim dsAuxBalance As DataSet

        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE anno_con=" & g_intAñoActual & " AND tradicional= 'S' " & _
                 "ORDER BY cod_cue;"

        Else
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE anno_con=" & g_intAñoActual & " AND tradicional= 'S' " & _
                "ORDER BY cod_cue;"
        End If

        dsAuxBalance = f_dsDataSet(strSQL, "t", cn, g_Tran)

        Mes()

        g_Tran = cn.BeginTransaction

        strSQL = "DELETE FROM CON_BALANCE_GRAL_MOV;"

        f_intSQL(strSQL, cn, g_Tran)

        Application.DoEvents()

        With dsAuxBalance.Tables(0)
            pgb.Maximum = .Rows.Count
            pgb.Value = 0
            pgb.Visible = True


            For intx = 0 To .Rows.Count - 1

                dSaldo = 0
                dSaldos = 0
                dDebito = 0
                dCredito = 0

                If .Rows.Count > 0 Then

                    If rbtno.Checked = True Then
                        If .Rows(intx)("nat_cue") = "D" Then
                            dSaldo = ((.Rows(intx)("sal_0") + .Rows(intx)("deb_1")) - .Rows(intx)("cre_1"))
                            dSaldos = (dSaldo + .Rows(intx)("deb_2")) - .Rows(intx)("cre_2")
                        Else
                            dSaldo = ((.Rows(intx)("sal_0") + .Rows(intx)("cre_1")) - .Rows(intx)("deb_1"))
                            dSaldos = (dSaldo + .Rows(intx)("cre_2")) - .Rows(intx)("deb_2")
                        End If

                    Else
                        If .Rows(intx)("nat_cue") = "D" Then
                            dSaldo = ((.Rows(intx)("sal_0_niif") + .Rows(intx)("deb_1")) - .Rows(intx)("cre_1"))
                            dSaldos = (dSaldo + .Rows(intx)("deb_2")) - .Rows(intx)("cre_2")
                        Else
                            dSaldo = ((.Rows(intx)("sal_0_niif") + .Rows(intx)("cre_1")) - .Rows(intx)("deb_1"))
                            dSaldos = (dSaldo + .Rows(intx)("cre_2")) - .Rows(intx)("deb_2")
                        End If
                    End If

                    ' MOV_DEB and MOV_CRE hold the rolled-up month amounts. Example: a debit
                    ' account with dSaldo 1200, deb_2 50 and cre_2 200 is stored as 1200, 50, 200
                    ' and 1050.
                    dDebito = .Rows(intx)("deb_2")
                    dCredito = .Rows(intx)("cre_2")

                End If

                If Len(.Rows(intx)("Cod_Cue")) = 2 Then
                    strSumaValor = "S"
                Else
                    strSumaValor = "N"
                End If

                If dSaldos <> 0 Then

                    If rbtno.Checked = True Then
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_MOV (COD_CUE, NOM_CUE, SAL_ANT, MOV_DEB, MOV_CRE, SAL_MES, MES_BAL, ANNO, Sum_Valor) VALUES(" & _
                        "@p0,@p1,'" & Str(dSaldo) & "','" & Str(dDebito) & _
                        "','" & Str(dCredito) & "','" & Str(dSaldos) & "','" & sMes & "','" & g_intAñoActual & "','" & _
                        strSumaValor & "')"
                        EjecutarConParametros(strSQL, .Rows(intx)("Cod_Cue"), .Rows(intx)("Nom_Cue"))
                    Else
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_MOV (COD_CUE, NOM_CUE, SAL_ANT, MOV_DEB, MOV_CRE, SAL_MES, MES_BAL, ANNO, Sum_Valor) VALUES(" & _
                        "@p0,@p1,'" & Str(dSaldo) & "','" & Str(dDebito) & _
                        "','" & Str(dCredito) & "','" & Str(dSaldos) & "','" & sMes & "','" & g_intAñoActual & "','" & _
                        strSumaValor & "')"
                        EjecutarConParametros(strSQL, .Rows(intx)("Cod_Cue_niif"), .Rows(intx)("Nom_Cue_niif"))
                    End If

                End If

                pgb.Value = intx

            Next

            pgb.Visible = False

        End With

        g_Tran.Commit()

        Application.DoEvents()

        Cursor.Current = Cursors.WaitCursor

        With frmReporteNet
            .Text = "Balance General Consolidado"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Balance_Gral_Mov.rpt", OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("Encabezado").Text = "'Balance General Consolidado'"
                strSQL = "SELECT * FROM CON_BALANCE_GRAL_MOV "
                .SetDataSource(f_dtDataTable(strSQL, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' Copies into contabilidad_aux only codes '1' to '7999999999' by string comparison, with empty
    ''' cod_ter and tradicional = 'S', so posted accounts outside that set find no row. It then runs
    ''' the usual zeroing, movement load, commit and print, with Err_Consolidado rolling back on
    ''' error.
    ''' </summary>
    Private Sub BalancePConsolidado()

        Dim strSQL As String


        '****************************************************

        On Error GoTo Err_Consolidado

        Application.DoEvents()


        g_Tran = cn.BeginTransaction

        strSQL = "DELETE FROM CONTABILIDAD_AUX;"

        f_intSQL(strSQL, cn, g_Tran)

        If rbtno.Checked = True Then
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con='" & g_intAñoActual & "'" & _
                " AND cod_cue >='1' AND cod_cue <='7999999999' AND cod_ter ='' and tradicional ='S' ORDER BY cod_cue"
        Else
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con='" & g_intAñoActual & "'" & _
                 " AND cod_cue_niif >='1' AND cod_cue_niif <='7999999999' AND cod_ter ='' and tradicional ='S' ORDER BY cod_cue_niif"
        End If


        f_intSQL(strSQL, cn, g_Tran)

        Saldos_Cero()

        Movimiento_Balance()


        g_Tran.Commit()

        ImprimirBalancePConsolidado()

        DescargarVar()

        Exit Sub
Err_Consolidado:
        Dim strError As String

        strError = ""

        If f_blnError(strError) Then
            DeshacerTransaccion(g_Tran)
        End If


    End Sub
    ''' <summary>
    ''' Writes one CON_BALANCE_GRAL_CUA row per aux account whose niv_cuenta is 1, holding its
    ''' closing balance even when that is zero, then shows Con_Balance_Gral_Cua.rpt.
    ''' </summary>
    Private Sub ImprimirBalanceCuadre()

        Dim intx As Integer
        Dim strSQL As String
        Dim dsAuxBalance As DataSet

        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM Contabilidad_Aux where tradicional = 'S' " & "ORDER BY cod_cue;"
        Else
            strSQL = "SELECT * FROM Contabilidad_Aux WHERE tradicional = 'S' " & "ORDER BY cod_cue_niif;"
        End If
        dsAuxBalance = f_dsDataSet(strSQL, "t", cn, g_Tran)

        Mes()

        g_Tran = cn.BeginTransaction

        strSQL = "DELETE FROM CON_BALANCE_GRAL_CUA;"

        f_intSQL(strSQL, cn, g_Tran)

        ' The delete is committed in its own transaction before the inserts begin, so a failure
        ' during the inserts leaves the table empty instead of holding the previous run.
        g_Tran.Commit()

        g_Tran = cn.BeginTransaction


        With dsAuxBalance.Tables(0)


            pgb.Maximum = .Rows.Count
            pgb.Value = 0
            pgb.Visible = True


            For intx = 0 To .Rows.Count - 1

                If .Rows.Count > 0 Then

                    If rbtno.Checked = True Then

                        If .Rows(intx)("nat_cue") = "D" Then
                            dSaldo = (.Rows(intx)("sal_0") + .Rows(intx)("deb_1")) - .Rows(intx)("cre_1")
                            dSaldos = (dSaldo + .Rows(intx)("deb_2")) - .Rows(intx)("cre_2")
                        Else
                            dSaldo = (.Rows(intx)("sal_0") + .Rows(intx)("cre_1")) - .Rows(intx)("deb_1")
                            dSaldos = (dSaldo + .Rows(intx)("cre_2")) - .Rows(intx)("deb_2")
                        End If
                    Else

                        If .Rows(intx)("nat_cue") = "D" Then
                            dSaldo = (.Rows(intx)("sal_0_niif") + .Rows(intx)("deb_1")) - .Rows(intx)("cre_1")
                            dSaldos = (dSaldo + .Rows(intx)("deb_2")) - .Rows(intx)("cre_2")
                        Else
                            dSaldo = (.Rows(intx)("sal_0_niif") + .Rows(intx)("cre_1")) - .Rows(intx)("deb_1")
                            dSaldos = (dSaldo + .Rows(intx)("cre_2")) - .Rows(intx)("deb_2")
                        End If

                    End If
                End If

                ' Balances are computed for every row, but only level-1 rows are inserted.
                If .Rows(intx)("niv_cuenta") = 1 Then

                    If rbtno.Checked = True Then
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_CUA (COD_CUE, NOM_CUE, SAL_CUE, MES_BAL, ANNO) VALUES (@p0,@p1" & _
                                 ",'" & Str(dSaldos) & "','" & sMes & "','" & g_intAñoActual & "')"
                        EjecutarConParametros(strSQL, .Rows(intx)("Cod_Cue"), .Rows(intx)("Nom_Cue"))
                    Else
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_CUA (COD_CUE, NOM_CUE, SAL_CUE, MES_BAL, ANNO) VALUES (@p0,@p1" & _
                                  ",'" & Str(dSaldos) & "','" & sMes & "','" & g_intAñoActual & "')"
                        EjecutarConParametros(strSQL, .Rows(intx)("Cod_Cue_niif"), .Rows(intx)("Nom_Cue_niif"))
                    End If

                End If

                pgb.Value = intx

            Next

            pgb.Visible = False

        End With

        g_Tran.Commit()

        Application.DoEvents()

        Cursor.Current = Cursors.WaitCursor

        With frmReporteNet
            .Text = "Balance General de Verificación de Cuadre"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Balance_Gral_Cua.rpt", OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("Encabezado").Text = "'Balance General de Verificación de Cuadre'"
                strSQL = "SELECT * FROM CON_BALANCE_GRAL_CUA "
                .SetDataSource(f_dtDataTable(strSQL, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With


    End Sub

    ''' <summary>
    ''' Same pipeline again, copying every tradicional = 'S' row of the year with codes from '1'
    ''' (cod_cue_niif in NIIF mode); errors go to Err_Comparativo, which rolls back when f_blnError
    ''' returns True.
    ''' </summary>
    Private Sub BalanceCuadre()

        Dim strSQL As String


        On Error GoTo Err_Comparativo
        Application.DoEvents()
        g_Tran = cn.BeginTransaction

        strSQL = "DELETE FROM CONTABILIDAD_AUX;"

        f_intSQL(strSQL, cn, g_Tran)

        If rbtno.Checked = True Then
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con=" & g_intAñoActual & _
                " AND cod_cue >='1' and tradicional = 'S' "
        Else
            strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con=" & g_intAñoActual & _
                " AND cod_cue_niif >='1' and tradicional = 'S' "

        End If

        f_intSQL(strSQL, cn, g_Tran)

        Saldos_Cero()

        Movimiento_Balance()


        g_Tran.Commit()

        ImprimirBalanceCuadre()

        DescargarVar()

        Exit Sub

Err_Comparativo:

        Dim strError As String

        strError = ""

        If f_blnError(strError) Then

            DeshacerTransaccion(g_Tran)

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Copies the month's voucher lines (type, account, debit, credit) from
    ''' view_con_encabezado_detalle into CON_LIBDIAMAYORIZADO and commits. If no rows arrived it
    ''' tells the user, clears blnLibDiaMayorizado and stops; otherwise it stamps every row with
    ''' sMes and the year in a second transaction and shows Con_Libro_Diario_Mayorizado.rpt.
    ''' </summary>
    Private Sub LibroDiarioMayorizado()
        Dim strSQL As String
        Dim dsdDiario As DataSet

        '**************************************************
        On Error GoTo Err_diariomayorizado
        Application.DoEvents()
        ' The progress values are fixed markers (86 of 100), not tied to any row count.
        pgb.Maximum = 100
        pgb.Value = 86
        pgb.Visible = True


        g_Tran = cn.BeginTransaction

        strSQL = "DELETE FROM CON_LIBDIAMAYORIZADO;"

        f_intSQL(strSQL, cn, g_Tran)

        If g_strTipoServidor = "SQL SERVER" Then
            If rbtno.Checked = True Then
                strSQL = "INSERT INTO CON_LIBDIAMAYORIZADO (COD_TMC, NOM_TMC, COD_CUE, NOM_CUE, DEB_LIB, CRE_LIB) " & _
                         "SELECT COD_TMC, NOM_TMC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET " & _
                         "FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                         "WHERE MONTH(FEC_ENC)=" & g_bytMes & " AND TRADICIONAL = 'S' AND YEAR(FEC_ENC)=" & g_intAñoActual & ";"
            Else
                ' NIIF mode stores the NIIF code and name in the COD_CUE and NOM_CUE columns, so
                ' one report layout serves both charts.
                strSQL = "INSERT INTO CON_LIBDIAMAYORIZADO (COD_TMC, NOM_TMC, COD_CUE, NOM_CUE, DEB_LIB, CRE_LIB) " & _
                         "SELECT COD_TMC, NOM_TMC, COD_CUE_NIIF, NOM_CUE_NIIF, DEB_DET, CRE_DET " & _
                         "FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                         "WHERE MONTH(FEC_ENC)=" & g_bytMes & " AND NIIF = 'S' AND YEAR(FEC_ENC)=" & g_intAñoActual & ";"

            End If
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then

            strSQL = "INSERT INTO CON_LIBDIAMAYORIZADO (COD_TMC, NOM_TMC, COD_CUE, NOM_CUE, DEB_LIB, CRE_LIB) " & _
                     "SELECT COD_TMC, NOM_TMC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET " & _
                     "FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                     "WHERE extract (MONTH from FEC_ENC) =" & g_bytMes & " AND extract (YEAR from FEC_ENC) =" & g_intAñoActual & ";"
        End If

        f_intSQL(strSQL, cn, g_Tran)

        g_Tran.Commit()

        g_Tran = cn.BeginTransaction

        strSQL = "SELECT * FROM CON_LIBDIAMAYORIZADO;"

        dsdDiario = f_dsDataSet(strSQL, "t", cn, g_Tran)

        ' The count is read through the transaction begun just after the copy was committed; the
        ' Commit before Exit Sub closes that transaction.
        If dsdDiario.Tables(0).Rows.Count = 0 Then
            g_Tran.Commit()
            MsgBox("No hay datos que mostrar.", MsgBoxStyle.Information, g_strApp)
            mdiContabilidad.blnLibDiaMayorizado = False
            pgb.Visible = False
            Exit Sub
        End If

        Mes()

        ' The INSERT ... SELECT does not fill MES and ANNO, so one UPDATE sets them on all rows.
        strSQL = "UPDATE CON_LIBDIAMAYORIZADO SET MES='" & sMes & "',ANNO='" & g_intAñoActual & "';"

        f_intSQL(strSQL, cn, g_Tran)
        g_Tran.Commit()
        Application.DoEvents()
        pgb.Visible = True

        '*********************************************
        Cursor.Current = Cursors.WaitCursor

        With frmReporteNet
            .Text = "Libro Diario Mayorizado"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Libro_Diario_Mayorizado.rpt", OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                strSQL = "SELECT * FROM CON_LIBDIAMAYORIZADO "
                .SetDataSource(f_dtDataTable(strSQL, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
            pgb.Visible = False
        End With

        Exit Sub

Err_diariomayorizado:
        Dim strError As String

        strError = ""

        If f_blnError(strError) Then

            pgb.Visible = False
            DeshacerTransaccion(g_Tran)

            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Disables rbtsi when g_strnormaniif is "N" and loads the button images from frmImg. On Error
    ''' Resume Next lets the form open even when an image key is not found.
    ''' </summary>
    Private Sub frmSeleccionarAno_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next

        If g_strnormaniif = "N" Then
            rbtsi.Enabled = False
        End If




        btnAceptar.Image = frmImg.img.Images.Item("ok")

        btnCancelar.Image = frmImg.img.Images.Item("prohibido")


        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Uses dbo. table names, so the query is written for SQL Server. The year filter is the
    ''' year typed in this dialog.
    ''' </summary>
    Private Sub notas()

        Dim strSQL As String
        Dim ds As DataTable

        ' Joins revelation notes to their NIIF concept and to the movement details that share
        ' cod_concepto, for notes of the working year marked mostrar = 'S'; cod_nota and nota are
        ' renamed cod_marca and nom_marca for the report.
        strSQL = "SELECT dbo.con_revelaciones_niif.cod_concepto, dbo.con_concepto_niif.nom_concepto, dbo.con_revelaciones_niif.cod_nota as cod_marca, dbo.con_revelaciones_niif.nota as nom_marca, dbo.CON_DETALLE_MOVIMIENTO.cod_cue, dbo.con_revelaciones_niif.anno, dbo.con_revelaciones_niif.mostrar FROM  dbo.con_revelaciones_niif INNER JOIN dbo.con_concepto_niif ON dbo.con_revelaciones_niif.cod_concepto = dbo.con_concepto_niif.cod_concepto INNER JOIN dbo.CON_DETALLE_MOVIMIENTO ON dbo.con_concepto_niif.cod_concepto = dbo.CON_DETALLE_MOVIMIENTO.cod_concepto WHERE dbo.con_revelaciones_niif.anno = '" & g_intAñoActual & "' and dbo.con_revelaciones_niif.mostrar = 'S' "
        ' Principal notes of cod_tipo '2' fill up to three nota/codigo formula pairs; with more
        ' than three rows, none of these formulas is set.
        ds = f_dtDataTable("SELECT * FROM con_revelaciones_niif WHERE cod_tipo ='2' and principal = 'S' and mostrar = 'S' ", g_strConexion)

        ' Errors from here on jump to L0; the queries above run before this handler is in place.
        On Error GoTo L0

        ' The main window stays disabled while the modal viewer is open.
        mdiContabilidad.Enabled = False

        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\notas.rpt", OpenReportMethod.OpenReportByDefault)
            .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields("nombre1").Text = "'ELABORADO BAJO NORMAS NIIF DE INFORMACION FINANCIERA'"

            If ds.Rows.Count = 1 Then
                .g_Reporte.DataDefinition.FormulaFields("nota1").Text = "'" & ds.Rows(0)("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo1").Text = "'" & ds.Rows(0)("cod_nota") & "'"
            ElseIf ds.Rows.Count = 2 Then
                .g_Reporte.DataDefinition.FormulaFields("nota1").Text = "'" & ds.Rows(0)("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo1").Text = "'" & ds.Rows(0)("cod_nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("nota2").Text = "'" & ds.Rows(1)("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo2").Text = "'" & ds.Rows(1)("cod_nota") & "'"
            ElseIf ds.Rows.Count = 3 Then
                .g_Reporte.DataDefinition.FormulaFields("nota1").Text = "'" & ds.Rows(0)("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo1").Text = "'" & ds.Rows(0)("cod_nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("nota2").Text = "'" & ds.Rows(1)("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo2").Text = "'" & ds.Rows(1)("cod_nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("nota3").Text = "'" & ds.Rows(2)("nota") & "'"
                .g_Reporte.DataDefinition.FormulaFields("codigo3").Text = "'" & ds.Rows(2)("cod_nota") & "'"

            End If
            .g_Reporte.SetDataSource(f_dtDataTable(strSQL, g_strConexion))


            .Text = "NOTAS A LOS ESTADOS FINANCIEROS NIIF"
            .ShowDialog()
        End With

' Normal flow also reaches this label after the viewer closes, so mdiContabilidad is re-enabled
' and f_blnError is called whether or not an error occurred.
L0:
        mdiContabilidad.Enabled = True
        Dim strError As String

        strError = ""

        f_blnError(strError)

    End Sub
    ''' <summary>
    ''' Empty handler; the year is checked only in DatosOk when Aceptar is pressed.
    ''' </summary>
    Private Sub txtAno_TextChanged(sender As Object, e As EventArgs) Handles txtAno.TextChanged

    End Sub
End Class
