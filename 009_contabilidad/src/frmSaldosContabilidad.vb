''' <summary>
''' Shows the yearly balance and month-by-month movement of the account row currently selected in
''' the chart-of-accounts grid on frmPlanContable. The constructor builds twelve month rows, zeroes
''' them and calls Valores. Valores reads the selected row's code, name, nature, opening balance,
''' third-party code and rec_mov flag, queries debit and credit totals for g_intAñoActual, and fills
''' the balance text boxes and the monthly grid. The previous and next buttons move the selection in
''' that other grid through MoverFila, which recomputes everything, so this form needs that grid to
''' have a current row whenever Valores runs. Queries are built for SQL Server or Firebird according
''' to g_strTipoServidor, and on SQL Server g_manejaniif chooses between the traditional and NIIF
''' columns.
''' </summary>
Public Class frmSaldosContabilidad

#Region "Declaraciones Generales"
    ''' <summary>
    ''' Rebuilds dgvMovimiento with exactly twelve rows, one per month, where row n-1 holds month n;
    ''' the monthly totals loop in Valores depends on that layout because it writes to row mes - 1.
    ''' </summary>
    Private Sub LLenarMes()
        ' Setting RowCount to zero drops the existing rows, so repeated calls from the
        ' constructor, Valores and MoverFila do not stack extra months.
        If dgvMovimiento.RowCount > 0 Then dgvMovimiento.RowCount = 0
        Dim fila As DataGridViewRow
        Dim bytMes As Integer
        Cursor.Current = Cursors.WaitCursor
        For bytMes = 1 To 12
            dgvMovimiento.Rows.Add()
            fila = dgvMovimiento.Rows(dgvMovimiento.RowCount - 1)
            ' f_strMes is called with 1 to 12, and its text is stored in upper case in the mes
            ' column.
            fila.Cells("mes").Value = f_strMes(bytMes).ToUpper
        Next bytMes
        Cursor.Current = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Writes 0.00 (N2 format) into every cell from column index 1 onward of every row, leaving the
    ''' month name in column 0, so months with no movement show zero and the accumulation in Valores
    ''' starts from zero.
    ''' </summary>
    Private Sub IniciarGrilla()
        ' Any failing cell assignment is skipped and the loops go on, so this routine does not
        ' raise.
        On Error Resume Next
        Dim i As Byte
        Dim j As Byte
        Cursor.Current = Cursors.WaitCursor
        With dgvMovimiento
            For i = 1 To .Columns.Count
                For j = 0 To .Rows.Count - 1
                    .Item(i, j).Value = Format(0, "N2")
                Next j
            Next i
        End With
        Cursor.Current = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Turns a cell value into text for use inside a quoted SQL literal by doubling each single
    ''' quote, so a code like 12'3 becomes 12''3 and cannot close the literal early; Nothing or
    ''' DBNull become an empty string.
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Recomputes every figure on the form for the current row of frmPlanContable.dgvPlanContable:
    ''' the title, opening balance, year-to-date balance, adjusted balance, and the twelve monthly
    ''' debit, credit and running-balance cells. It runs two queries against
    ''' view_con_encabezado_detalle for the current year, one for the year totals and one grouped by
    ''' month.
    ''' </summary>
    Private Sub Valores()
        Dim tbl As DataTable
        Dim i As Integer
        Dim strSQL As String = ""
        Dim dblDebito As Double
        Dim dblCredito As Double

        With frmPlanContable.dgvPlanContable
            ' When g_manejaniif is N the traditional name and balance columns are used; any other
            ' value selects the _niif columns.
            If g_manejaniif = "N" Then
                Me.Text = "Saldo Año  -->  Cuenta " & .Rows(.CurrentRow.Index).Cells("cod_cue").Value & " " & .Rows(.CurrentRow.Index).Cells("nom_cue").Value
            Else
                Me.Text = "Saldo Año  -->  Cuenta " & .Rows(.CurrentRow.Index).Cells("cod_cue").Value & " " & .Rows(.CurrentRow.Index).Cells("nom_cue_niif").Value
            End If

            If g_manejaniif = "N" Then
                ' f_dblNulo turns an empty sal_0 cell into a number before it is formatted as the
                ' opening balance.
                txtSalIni.Text = Format(f_dblNulo(.Rows(.CurrentRow.Index).Cells("sal_0").Value), "N2")
                Cursor.Current = Cursors.WaitCursor
            Else
                txtSalIni.Text = Format(f_dblNulo(.Rows(.CurrentRow.Index).Cells("sal_0_niif").Value), "N2")
                Cursor.Current = Cursors.WaitCursor
            End If

            ' A blank third-party code means totals for the whole account; otherwise the sums are
            ' limited to rows with that cod_ter.
            If .Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("cod_ter").Value = "" Then

                If g_strTipoServidor = "SQL SERVER" Then
                    If g_manejaniif = "N" Then
                        ' The account filter is a prefix match, so account 1105 also sums 110505,
                        ' 110510 and any other code starting with 1105; tradicional = 'S' keeps
                        ' only traditional-book rows.
                        strSQL = "SELECT SUM(deb_det) AS debito, " & _
                                 "SUM(cre_det) AS credito " & _
                                 "FROM view_con_encabezado_detalle " & _
                                 "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND " & _
                                     "cod_cue LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' and " & _
                                     "tradicional = 'S' "
                    Else
                        ' In NIIF mode the selected row's cod_cue value is matched as a prefix
                        ' against cod_cue_niif, and only rows flagged NIIF = 'S' are summed.
                        strSQL = "SELECT SUM(deb_det) AS debito, " & _
                                 "SUM(cre_det) AS credito " & _
                                     "FROM view_con_encabezado_detalle " & _
                                     "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND " & _
                                     "cod_cue_niif LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' AND " & _
                                         "NIIF = 'S' "
                    End If
                ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                    ' The Firebird form uses EXTRACT for the year and has no tradicional or NIIF
                    ' filter, so g_manejaniif does not change this query.
                    strSQL = "SELECT SUM(deb_det) AS debito, " & _
                             "SUM(cre_det) AS credito " & _
                             "FROM view_con_encabezado_detalle " & _
                             "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND " & _
                                  "cod_cue LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%'"

                End If
            Else
                If g_strTipoServidor = "SQL SERVER" Then
                    If g_manejaniif = "N" Then
                        strSQL = "SELECT SUM(deb_det) AS debito, " & _
                                 "SUM(cre_det) AS credito " & _
                                     "FROM view_con_encabezado_detalle " & _
                                     "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND " & _
                                         "cod_ter='" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_ter").Value) & "' AND " & _
                                         "cod_cue LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' and " & _
                                         "tradicional = 'S' "
                    Else
                        strSQL = "SELECT SUM(deb_det) AS debito, " & _
                                 "SUM(cre_det) AS credito " & _
                                     "FROM view_con_encabezado_detalle " & _
                                     "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND " & _
                                         "cod_ter='" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_ter").Value) & "' AND " & _
                                         "cod_cue_niif LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' AND " & _
                                         "NIIF = 'S' "
                    End If
                ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                    strSQL = "SELECT SUM(deb_det) AS debito, " & _
                             "SUM(cre_det) AS credito " & _
                             "FROM view_con_encabezado_detalle " & _
                             "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND " & _
                                 "cod_ter='" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_ter").Value) & "' AND " & _
                                 "cod_cue LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%'"
                End If
            End If

            ' An aggregate with no GROUP BY returns a single row even when nothing matches, so
            ' Rows(0) exists, and null sums are turned into zero below.
            tbl = SqlS.f_dtDataTable(strSQL, g_strConexion)

            ' A null or zero debit total becomes 0; any other value is kept.
            If f_dblNulo(tbl.Rows(0).Item("debito")) = 0 Then
                dblDebito = 0
            Else
                dblDebito = f_dblNulo(tbl.Rows(0).Item("debito"))
            End If

            ' The credit total is handled the same way, except that a non-zero value is taken
            ' directly from the row.
            If f_dblNulo(tbl.Rows(0).Item("credito")) = 0 Then
                dblCredito = 0
            Else
                dblCredito = tbl.Rows(0).Item("credito")
            End If

            ' Nature D adds debits and subtracts credits; any other nature does the opposite.
            ' Example: opening 1,000, debits 500 and credits 200 give 1,300 for nature D and 700
            ' otherwise.
            If .Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("nat_cue").Value = "D" Then
                If g_manejaniif = "N" Then
                    txtSalAct.Text = FormatNumber(f_Val(.Rows(.CurrentRow.Index).Cells("sal_0").Value) + dblDebito - dblCredito, , , , )
                Else
                    txtSalAct.Text = FormatNumber(f_Val(.Rows(.CurrentRow.Index).Cells("sal_0_niif").Value) + dblDebito - dblCredito, , , , )
                End If

            Else
                If g_manejaniif = "N" Then
                    txtSalAct.Text = FormatNumber(f_Val(.Rows(.CurrentRow.Index).Cells("sal_0").Value) + dblCredito - dblDebito, , , , )
                Else
                    txtSalAct.Text = FormatNumber(f_Val(.Rows(.CurrentRow.Index).Cells("sal_0_niif").Value) + dblCredito - dblDebito, , , , )
                End If

            End If

            ' The year balance box repeats the current balance, and the adjusted balance adds the
            ' amount in txtAju, read through f_Val; for example, 1,300 plus an adjustment of 50
            ' shows 1,350.
            txtSalAno.Text = FormatNumber(f_Val(txtSalAct.Text), , , , )
            txtSalAju.Text = FormatNumber(f_Val(txtSalAct.Text) + f_Val(txtAju.Text), , , , )

            ' LLenarMes and IniciarGrilla each end by restoring the arrow cursor, so the wait
            ' cursor is set again afterwards for the monthly query.
            Cursor.Current = Cursors.Arrow

            ' Clearing and zeroing the grid here keeps totals from the previously shown account
            ' from mixing with those of the newly selected one.
            LLenarMes()
            IniciarGrilla()

            Cursor.Current = Cursors.WaitCursor

            ' With rec_mov N the totals are grouped by month only; otherwise they are grouped by
            ' account code and month, giving one row per sub-account per month, which the loop
            ' below adds together.
            If .Rows(.CurrentRow.Index).Cells("rec_mov").Value = "N" Then
                If g_strTipoServidor = "SQL SERVER" Then
                    If g_manejaniif = "N" Then
                        strSQL = "SELECT MONTH(fec_enc) AS mes, " & _
                                 "SUM(deb_det) AS debito, " & _
                                 "SUM(cre_det) AS credito " & _
                                 "FROM view_con_encabezado_detalle " & _
                                 "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND " & _
                                     "cod_cue LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' and " & _
                                     "tradicional = 'S' " & _
                                 "GROUP BY MONTH(fec_enc)"
                    Else
                        strSQL = "SELECT MONTH(fec_enc) AS mes, " & _
                                 "SUM(deb_det) AS debito, " & _
                                 "SUM(cre_det) AS credito " & _
                                     "FROM view_con_encabezado_detalle " & _
                                     "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND " & _
                                     "cod_cue_niif LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' AND " & _
                                         "NIIF = 'S' " & _
                                     "GROUP BY MONTH(fec_enc)"
                    End If
                ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                    strSQL = "SELECT extract (MONTH from fec_enc) AS mes, " & _
                             "SUM(deb_det) AS debito, " & _
                             "SUM(cre_det) AS credito " & _
                             "FROM view_con_encabezado_detalle " & _
                             "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND " & _
                                 "cod_cue LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' " & _
                             "GROUP BY extract (MONTH from fec_enc)"
                End If
            Else
                ' As in the year query, a blank cod_ter covers the whole account and a filled one
                ' limits the sums to that third party.
                If .Rows(.CurrentRow.Index).Cells("cod_ter").Value = "" Then
                    If g_strTipoServidor = "SQL SERVER" Then
                        If g_manejaniif = "N" Then
                            strSQL = "SELECT cod_cue, MONTH(fec_enc) AS mes, " & _
                                     "SUM(deb_det) AS debito, " & _
                                     "SUM(cre_det) AS credito " & _
                                     "FROM view_con_encabezado_detalle " & _
                                     "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND " & _
                                         "cod_cue LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' and " & _
                                         "tradicional = 'S' " & _
                                     "GROUP BY cod_cue, MONTH(fec_enc)"
                        Else
                            strSQL = "SELECT cod_cue_niif, MONTH(fec_enc) AS mes, " & _
                                     "SUM(deb_det) AS debito, " & _
                                     "SUM(cre_det) AS credito " & _
                                     "FROM view_con_encabezado_detalle " & _
                                     "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND " & _
                                         "cod_cue_niif LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' AND " & _
                                         "NIIF = 'S' " & _
                                     "GROUP BY cod_cue_niif, MONTH(fec_enc)"
                        End If
                    ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                        strSQL = "SELECT cod_cue, extract (MONTH from fec_enc) AS mes, " & _
                                 "SUM(deb_det) AS debito, " & _
                                 "SUM(cre_det) AS credito " & _
                                 "FROM view_con_encabezado_detalle " & _
                                 "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND " & _
                                     "cod_cue LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' " & _
                                 "GROUP BY cod_cue, extract (MONTH from fec_enc)"
                    End If
                Else
                    If g_strTipoServidor = "SQL SERVER" Then
                        If g_manejaniif = "N" Then
                            strSQL = "SELECT cod_cue, MONTH(fec_enc) AS mes, " & _
                                     "SUM(deb_det) AS debito, " & _
                                     "SUM(cre_det) AS credito " & _
                                     "FROM view_con_encabezado_detalle " & _
                                     "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND " & _
                                         "cod_cue LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' AND " & _
                                         "cod_ter ='" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_ter").Value) & "' and " & _
                                         "tradicional = 'S' " & _
                                     "GROUP BY cod_cue, MONTH(fec_enc)"
                        Else
                            strSQL = "SELECT cod_cue_niif, MONTH(fec_enc) AS mes, " & _
                                     "SUM(deb_det) AS debito, " & _
                                     "SUM(cre_det) AS credito " & _
                                     "FROM view_con_encabezado_detalle " & _
                                     "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND " & _
                                         "cod_cue_niif LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' AND " & _
                                         "cod_ter ='" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_ter").Value) & "' AND " & _
                                         "NIIF = 'S' " & _
                                     "GROUP BY cod_cue_niif, MONTH(fec_enc)"
                        End If
                    ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                        strSQL = "SELECT cod_cue, extract (MONTH from fec_enc) AS mes, " & _
                                 "SUM(deb_det) AS debito, " & _
                                 "SUM(cre_det) AS credito " & _
                                 "FROM view_con_encabezado_detalle " & _
                                 "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND " & _
                                     "cod_cue LIKE '" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "%' AND " & _
                                     "cod_ter ='" & TextoSql(.Rows(.CurrentRow.Index).Cells("cod_ter").Value) & "' " & _
                                 "GROUP BY cod_cue, extract (MONTH from fec_enc)"
                    End If
                End If
            End If

            ' Months with no movement return no row and keep the 0.00 written by IniciarGrilla.
            tbl = SqlS.f_dtDataTable(strSQL, g_strConexion)

            ' Each result row adds its sums to grid row mes - 1, reading the earlier text back
            ' through f_Val, so several sub-account rows for the same month accumulate. Example:
            ' two March rows with debits 100 and 40 leave 140.00 in row 2. The -2 arguments leave
            ' the leading digit and digit grouping at regional defaults.
            For i = 0 To tbl.Rows.Count - 1
                dgvMovimiento.Item("debito", CInt(tbl.Rows(i).Item("mes") - 1)).Value = FormatNumber(f_Val(dgvMovimiento.Item("debito", CInt(tbl.Rows(i).Item("mes") - 1)).Value) + f_dblNulo(tbl.Rows(i).Item("debito")), , -2, , -2)
                dgvMovimiento.Item("credito", CInt(tbl.Rows(i).Item("mes") - 1)).Value = FormatNumber(f_Val(dgvMovimiento.Item("credito", CInt(tbl.Rows(i).Item("mes") - 1)).Value) + f_dblNulo(tbl.Rows(i).Item("credito")), , -2, , -2)
            Next i
        End With

        With dgvMovimiento
            ' Builds a running balance in which January starts from txtSalIni and each later month
            ' starts from the previous month's saldo cell, so these lines must run in this order.
            ' For nature D, opening 1,000 with a January debit of 300 and credit of 100 gives
            ' 1,200, and a February credit of 50 then gives 1,150.
            If frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("nat_cue").Value = "D" Then
                .Item("saldo", 0).Value = FormatNumber(f_Val(txtSalIni.Text) + f_Val(dgvMovimiento.Item("debito", 0).Value) - f_Val(dgvMovimiento.Item("credito", 0).Value), , -2, , -2)
                .Item("saldo", 1).Value = FormatNumber(f_Val(.Item("saldo", 0).Value) + f_Val(.Item("debito", 1).Value) - f_Val(.Item("credito", 1).Value), , -2, , -2)
                .Item("saldo", 2).Value = FormatNumber(f_Val(.Item("saldo", 1).Value) + f_Val(.Item("debito", 2).Value) - f_Val(.Item("credito", 2).Value), , -2, , -2)
                .Item("saldo", 3).Value = FormatNumber(f_Val(.Item("saldo", 2).Value) + f_Val(.Item("debito", 3).Value) - f_Val(.Item("credito", 3).Value), , -2, , -2)
                .Item("saldo", 4).Value = FormatNumber(f_Val(.Item("saldo", 3).Value) + f_Val(.Item("debito", 4).Value) - f_Val(.Item("credito", 4).Value), , -2, , -2)
                .Item("saldo", 5).Value = FormatNumber(f_Val(.Item("saldo", 4).Value) + f_Val(.Item("debito", 5).Value) - f_Val(.Item("credito", 5).Value), , -2, , -2)
                .Item("saldo", 6).Value = FormatNumber(f_Val(.Item("saldo", 5).Value) + f_Val(.Item("debito", 6).Value) - f_Val(.Item("credito", 6).Value), , -2, , -2)
                .Item("saldo", 7).Value = FormatNumber(f_Val(.Item("saldo", 6).Value) + f_Val(.Item("debito", 7).Value) - f_Val(.Item("credito", 7).Value), , -2, , -2)
                .Item("saldo", 8).Value = FormatNumber(f_Val(.Item("saldo", 7).Value) + f_Val(.Item("debito", 8).Value) - f_Val(.Item("credito", 8).Value), , -2, , -2)
                .Item("saldo", 9).Value = FormatNumber(f_Val(.Item("saldo", 8).Value) + f_Val(.Item("debito", 9).Value) - f_Val(.Item("credito", 9).Value), , -2, , -2)
                .Item("saldo", 10).Value = FormatNumber(f_Val(.Item("saldo", 9).Value) + f_Val(.Item("debito", 10).Value) - f_Val(.Item("credito", 10).Value), , -2, , -2)
                .Item("saldo", 11).Value = FormatNumber(f_Val(.Item("saldo", 10).Value) + f_Val(.Item("debito", 11).Value) - f_Val(.Item("credito", 11).Value), , -2, , -2)
            Else
                ' For any other nature credits add and debits subtract, so the same January
                ' figures give 1,000 + 100 - 300 = 800.
                .Item("saldo", 0).Value = FormatNumber(f_Val(txtSalIni.Text) + f_Val(dgvMovimiento.Item("credito", 0).Value) - f_Val(dgvMovimiento.Item("debito", 0).Value), , -2, , -2)
                .Item("saldo", 1).Value = FormatNumber(f_Val(.Item("saldo", 0).Value) + f_Val(.Item("credito", 1).Value) - f_Val(.Item("debito", 1).Value), , -2, , -2)
                .Item("saldo", 2).Value = FormatNumber(f_Val(.Item("saldo", 1).Value) + f_Val(.Item("credito", 2).Value) - f_Val(.Item("debito", 2).Value), , -2, , -2)
                .Item("saldo", 3).Value = FormatNumber(f_Val(.Item("saldo", 2).Value) + f_Val(.Item("credito", 3).Value) - f_Val(.Item("debito", 3).Value), , -2, , -2)
                .Item("saldo", 4).Value = FormatNumber(f_Val(.Item("saldo", 3).Value) + f_Val(.Item("credito", 4).Value) - f_Val(.Item("debito", 4).Value), , -2, , -2)
                .Item("saldo", 5).Value = FormatNumber(f_Val(.Item("saldo", 4).Value) + f_Val(.Item("credito", 5).Value) - f_Val(.Item("debito", 5).Value), , -2, , -2)
                .Item("saldo", 6).Value = FormatNumber(f_Val(.Item("saldo", 5).Value) + f_Val(.Item("credito", 6).Value) - f_Val(.Item("debito", 6).Value), , -2, , -2)
                .Item("saldo", 7).Value = FormatNumber(f_Val(.Item("saldo", 6).Value) + f_Val(.Item("credito", 7).Value) - f_Val(.Item("debito", 7).Value), , -2, , -2)
                .Item("saldo", 8).Value = FormatNumber(f_Val(.Item("saldo", 7).Value) + f_Val(.Item("credito", 8).Value) - f_Val(.Item("debito", 8).Value), , -2, , -2)
                .Item("saldo", 9).Value = FormatNumber(f_Val(.Item("saldo", 8).Value) + f_Val(.Item("credito", 9).Value) - f_Val(.Item("debito", 9).Value), , -2, , -2)
                .Item("saldo", 10).Value = FormatNumber(f_Val(.Item("saldo", 9).Value) + f_Val(.Item("credito", 10).Value) - f_Val(.Item("debito", 10).Value), , -2, , -2)
                .Item("saldo", 11).Value = FormatNumber(f_Val(.Item("saldo", 10).Value) + f_Val(.Item("credito", 11).Value) - f_Val(.Item("debito", 11).Value), , -2, , -2)

            End If
        End With

        Cursor.Current = Cursors.Arrow
    End Sub

    Private Sub frmSaldosContabilidad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With dgvMovimiento
            ' Turns off column generation so that only the designer columns such as mes, debito,
            ' credito and saldo are used; Valores has already run from the constructor before Load
            ' fires.
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub frmSaldosContabilidad_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposes the form as soon as it closes, so a closed instance is not shown again.
        MyBase.Dispose()
    End Sub
#End Region

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' The grid must have its month rows and zeros before Valores writes monthly totals into
        ' them, and Valores needs frmPlanContable's grid to have a current row when this form is
        ' created.
        LLenarMes()
        IniciarGrilla()

        ' Add any initialization after the InitializeComponent() call.
        Valores()

    End Sub

    ''' <summary>
    ''' Moves the current row of dgvGrilla one step forward when blnSumas is True or one step back
    ''' when False, wrapping around at both ends, then refreshes this form for the new row.
    ''' </summary>
    Private Sub MoverFila(dgvGrilla As DataGridView, Optional blnSumas As Boolean = True)
        Dim i As Integer
        Dim salto As Integer
        Dim filas As Integer

        salto = dgvGrilla.CurrentRow.Index
        filas = dgvGrilla.Rows.Count

        Select Case blnSumas
            Case False
                'Primer caso la variable debe ser falso
                i = salto - 1
            Case True
                'Segundo caso la variable debe ser verdadero
                i = salto + 1
        End Select

        ' Wrap-around example: with 10 rows, going forward from index 9 gives 10, which becomes 0;
        ' going back from index 0 gives -1, which becomes 9.
        If i < 0 Then
            i = filas - 1
        ElseIf i > filas - 1 Then
            i = 0
        End If

        With dgvGrilla
            .Rows(salto).Selected = False
            .Rows(i).Selected = True
            ' Setting CurrentCell is what changes CurrentRow, which Valores reads; changing
            ' Selected alone only moves the highlight.
            .CurrentCell = .Rows(i).Cells(0)
        End With

        ' Valores rebuilds the month rows itself, so this call only clears the grid one step
        ' earlier.
        LLenarMes()
        Valores()
    End Sub

    Private Sub btnSiguiente_Click(sender As Object, e As EventArgs) Handles btnSiguiente.Click
        ' Uses the default True, so the selection steps to the next account.
        MoverFila(frmPlanContable.dgvPlanContable)
    End Sub

    Private Sub btnAnterior_Click(sender As Object, e As EventArgs) Handles btnAnterior.Click
        ' Passing False steps to the previous account.
        MoverFila(frmPlanContable.dgvPlanContable, False)
    End Sub

    ''' <summary>
    ''' Empty handler, so entering the group box has no effect.
    ''' </summary>
    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Empty handler, so clicking cell content in the monthly grid has no effect.
    ''' </summary>
    Private Sub dgvMovimiento_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMovimiento.CellContentClick

    End Sub
End Class
