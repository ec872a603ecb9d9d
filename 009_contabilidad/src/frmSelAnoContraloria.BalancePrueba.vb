' Builds and shows a trial balance for the current year. BalancePrueba refills CONTABILIDAD_AUX
' from Contabilidad inside a transaction held in the shared g_Tran, copying either every row or
' only rows with an empty cod_ter, runs the balance helpers, commits, then calls
' ImprimirBalancePrueba. That method opens a second transaction on g_Tran, rebuilds
' CON_BALANCE_GRAL_MOV from the auxiliary rows up to the chosen account level, commits and hands
' the table to the report form. The rbtno option picks traditional or NIIF account codes in both
' steps.
Imports System.Math

Partial Public Class frmSelAnoContraloria
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects CONTABILIDAD_AUX to be filled already; it has no error handler, so a failure here
    ''' reaches the handler in BalancePrueba, which rolls back g_Tran, by then holding this method's
    ''' transaction.
    ''' </summary>
    Private Sub ImprimirBalancePrueba()
        Dim strSQL As String
        Dim dtsBalance As DataSet
        Dim i As Integer

        System.Windows.Forms.Application.DoEvents()

        g_Tran = cn.BeginTransaction()

        'vacia la tabla de balance 

        strSQL = "DELETE FROM CON_BALANCE_GRAL_MOV;"
        ' The table is emptied first so the report shows only this run's rows.
        SqlS.f_intSQL(strSQL, cn, g_Tran)

        ' Mes runs before the loop; sMes, written to MES_BAL for every row, is only read after
        ' this call.
        Mes()


        ' The level from cboNivel is embedded with apostrophes doubled; the ordering column
        ' matches the code column the inserts will use.
        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM contabilidad_aux WHERE Niv_Cuenta <='" & Replace(cboNivel.Text, "'", "''") & "' and tradicional = 'S' ORDER BY cod_cue, nom_cue, cod_ter"
        Else
            strSQL = "SELECT * FROM contabilidad_aux WHERE Niv_Cuenta <='" & Replace(cboNivel.Text, "'", "''") & "'AND tradicional = 'S' ORDER BY cod_cue_niif, nom_cue, cod_ter"
        End If
        dtsBalance = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)

        pgb.Maximum = dtsBalance.Tables(0).Rows.Count
        pgb.Value = 0
        pgb.Visible = True

        With dtsBalance.Tables(0)
            For i = 0 To .Rows.Count - 1
                ' These totals are class-level fields, so each row resets them to keep values from
                ' the previous account out.
                dSaldo = 0
                dSaldos = 0
                dDebito = 0
                dCredito = 0

                ' Codes exactly two characters long get S in Sum_Valor, e.g. 11 gives S and 1105
                ' gives N.
                If Len(.Rows(i).Item(If(rbtno.Checked, "Cod_Cue", "Cod_Cue_niif"))) = 2 Then
                    strSumaValor = "S"
                Else
                    strSumaValor = "N"
                End If

                ' Debit-nature accounts: sal_0 1000, deb_1 200, cre_1 50 give an opening 1150;
                ' deb_2 300, cre_2 100 give a closing 1350.
                If .Rows(i).Item("nat_cue") = "D" Then
                    If rbtno.Checked = True Then
                        dSaldo = Round(.Rows(i).Item("sal_0") + .Rows(i).Item("deb_1") - .Rows(i).Item("cre_1"), 2)

                        dDebito = Round(.Rows(i).Item("deb_2"), 2)
                        dCredito = Round(.Rows(i).Item("cre_2"), 2)
                        dSaldos = Round(dSaldo + dDebito - dCredito, 2)

                    Else
                        dSaldo = Round(.Rows(i).Item("sal_0_niif") + .Rows(i).Item("deb_1") - .Rows(i).Item("cre_1"), 2)

                        dDebito = Round(.Rows(i).Item("deb_2"), 2)
                        dCredito = Round(.Rows(i).Item("cre_2"), 2)
                        dSaldos = Round(dSaldo + dDebito - dCredito, 2)

                    End If

                Else
                    ' Any nat_cue other than D is handled as credit nature, so signs flip: sal_0
                    ' 1000, cre_1 200, deb_1 50 give 1150; cre_2 300, deb_2 100 give 1350.
                    If rbtno.Checked = True Then
                        dSaldo = Round(.Rows(i).Item("sal_0") + .Rows(i).Item("cre_1") - .Rows(i).Item("deb_1"), 2)

                        dDebito = Round(.Rows(i).Item("deb_2"), 2)
                        dCredito = Round(.Rows(i).Item("cre_2"), 2)
                        dSaldos = Round(dSaldo + dCredito - dDebito, 2)

                    Else
                        dSaldo = Round(.Rows(i).Item("sal_0_niif") + .Rows(i).Item("cre_1") - .Rows(i).Item("deb_1"), 2)

                        dDebito = Round(.Rows(i).Item("deb_2"), 2)
                        dCredito = Round(.Rows(i).Item("cre_2"), 2)
                        dSaldos = Round(dSaldo + dCredito - dDebito, 2)

                    End If

                End If


                ' Rows whose opening balance and period movements are all zero are skipped; their
                ' closing balance would be zero too.
                If dDebito <> 0 Or dCredito <> 0 Or dSaldo <> 0 Then
                    If rbtno.Checked = True Then

                        ' Str always uses a period as decimal separator, whatever the culture, and
                        ' puts a leading space before non-negative numbers.
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_MOV (COD_CUE, NOM_CUE, SAL_ANT, MOV_DEB, MOV_CRE, SAL_MES, MES_BAL, ANNO, Sum_Valor) VALUES(" _
                            & "'" & Replace(.Rows(i).Item("Cod_Cue").ToString(), "'", "''") & "'" _
                            & "," & "'" & Replace(.Rows(i).Item("Nom_Cue").ToString(), "'", "''") & "'" _
                            & "," & "'" & Str(dSaldo) & "'" _
                            & "," & "'" & Str(dDebito) & "'" _
                             & "," & "'" & Str(dCredito) & "'" _
                            & "," & "'" & Str(dSaldos) & "'" _
                            & "," & "'" & sMes & "'" _
                            & "," & "'" & g_intAñoActual & "'" _
                            & "," & "'" & strSumaValor & "'" _
                            & ");"

                    Else

                        ' The NIIF branch writes the NIIF code and NIIF account name into the same
                        ' columns.
                        strSQL = "INSERT INTO CON_BALANCE_GRAL_MOV (COD_CUE, NOM_CUE, SAL_ANT, MOV_DEB, MOV_CRE, SAL_MES, MES_BAL, ANNO, Sum_Valor) VALUES(" _
                        & "'" & Replace(.Rows(i).Item("Cod_Cue_niif").ToString(), "'", "''") & "'" _
                        & "," & "'" & Replace(.Rows(i).Item("Nom_Cue_niif").ToString(), "'", "''") & "'" _
                        & "," & "'" & Str(dSaldo) & "'" _
                        & "," & "'" & Str(dDebito) & "'" _
                        & "," & "'" & Str(dCredito) & "'" _
                        & "," & "'" & Str(dSaldos) & "'" _
                        & "," & "'" & sMes & "'" _
                        & "," & "'" & g_intAñoActual & "'" _
                        & "," & "'" & strSumaValor & "'" _
                        & ");"
                    End If

                    SqlS.f_intSQL(strSQL, cn, g_Tran)
                End If
                pgb.Value = i


            Next

            pgb.Visible = False
            ' Commits before the report reads the table through g_strConexion, a connection
            ' separate from the cn transaction.
            g_Tran.Commit()

            System.Windows.Forms.Application.DoEvents()

            Cursor.Current = Cursors.WaitCursor

            With frmReporteNet
                .Text = "Balance General de Prueba"
                With .g_Reporte
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Balance_Gral_Mov1.rpt")
                    ' Values are wrapped in single quotes so the report formulas receive string
                    ' literals.
                    .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                    .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                    .DataDefinition.FormulaFields("Encabezado").Text = "'Balance General de Prueba'"

                    'LLENA EL DATASET 
                    strSQL = "SELECT * FROM CON_BALANCE_GRAL_MOV "
                    .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))

                End With
                Cursor.Current = Cursors.Arrow
                ' Shown modally, so this method returns only after the report form is closed.
                .ShowDialog()
            End With
        End With
    End Sub
    Private Sub BalancePrueba()

        ' Errors here, and from the helpers and ImprimirBalancePrueba called below, jump to L0.
        On Error GoTo L0

        Dim strSQL As String

        System.Windows.Forms.Application.DoEvents()
        g_Tran = cn.BeginTransaction()
        'vacia la tabla principal que recibe la 
        '  información de balances

        strSQL = "DELETE FROM CONTABILIDAD_AUX;"

        SqlS.f_intSQL(strSQL, cn, g_Tran)

        ' With chkTercero checked, every row of the year is copied, third parties included, and
        ' the per-third-party movement runs as well.
        If chkTercero.Checked = True Then

            If rbtno.Checked = True Then
                strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con ='" & g_intAñoActual & "' and tradicional = 'S' ORDER BY Cod_Cue, Cod_Ter, Nom_Cue"
            Else
                strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con ='" & g_intAñoActual & "' and tradicional = 'S' ORDER BY Cod_Cue_niif, Cod_Ter, Nom_Cue"
            End If

            SqlS.f_intSQL(strSQL, cn, g_Tran)

            Saldos_Cero()
            Movimiento_Balance_Con_Terceros()


        Else

            If rbtno.Checked = True Then

                ' Only rows with an empty cod_ter are copied, giving account-level totals without
                ' third-party detail.
                strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con ='" & g_intAñoActual & "' AND tradicional = 'S' and cod_ter ='' ORDER BY cod_cue, nom_cue"
            Else
                strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con ='" & g_intAñoActual & "' AND tradicional = 'S' and cod_ter ='' ORDER BY cod_cue_niif, nom_cue"
            End If
            SqlS.f_intSQL(strSQL, cn, g_Tran)
            Saldos_Cero()
        End If

        ' Runs in both branches, after any third-party movement.
        Movimiento_Balance_Sin_Terceros()
        ' Committed before printing, because ImprimirBalancePrueba starts a new transaction in the
        ' same g_Tran.
        g_Tran.Commit()
        ImprimirBalancePrueba()
        DescargarVar()
        Exit Sub
L0:
        Dim strMensaje As String = ""

        ' The rollback and hiding of the progress bar happen only when f_blnError returns True.
        If pg.f_blnError(strMensaje) = True Then
            SqlS.DeshacerTransaccion(g_Tran)
            pgb.Visible = False
        End If
        Exit Sub

    End Sub


End Class
