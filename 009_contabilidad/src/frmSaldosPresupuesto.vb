''' <summary>
''' Shows a yearly budget balance and a twelve-row monthly breakdown of debits, credits and running
''' balance for the account selected in frmPresupuesto.dgvPlanContable, for the year held in
''' g_intAñoActual. The constructor builds the month rows and then calls Valores. Valores reads
''' every input from the selected row of that other form's grid, builds SQL Server or Firebird
''' queries against view_con_encabezado_detalle, and fills the text boxes and the grid. Valores
''' rebuilds and zeroes the month rows itself before adding query results into them, so the month
''' grid is recomputed on each refresh. The previous and next buttons move the selection in the
''' other form's grid, wrapping at either end, and rerun Valores for the new row.
''' </summary>
Public Class frmSaldosPresupuesto

    Private Sub LLenarMes()
        ' Setting RowCount to 0 removes every existing row, so repeated calls never stack a second
        ' set of months; the guard skips this when the grid is already empty.
        If dgvMovimiento.RowCount > 0 Then dgvMovimiento.RowCount = 0
        Cursor.Current = Cursors.WaitCursor
        ' Adds exactly twelve rows in calendar order, so row index i - 1 belongs to month i;
        ' Valores relies on that mapping when it places query results and computes balances.
        For i = 1 To 12
            dgvMovimiento.Rows.Add()
            With dgvMovimiento.Rows(dgvMovimiento.RowCount - 1)
                .Cells("mes").Value = pg.f_strMes(i).ToUpper
            End With
        Next
        Cursor.Current = Cursors.Arrow
    End Sub

    Private Sub IniciarGrilla()
        ' On Error Resume Next lets any failing cell write be skipped while both loops carry on.
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        With dgvMovimiento
            ' Starts at column 1, so column 0 keeps its value, and writes zero formatted with N2
            ' into the other cells of each row; these zeros are the starting totals that Valores
            ' adds to.
            For intColumna As Byte = 1 To .Columns.Count
                For intFila As Byte = 0 To .Rows.Count - 1
                    .Item(intColumna, intFila).Value = Format(0, "N2")
                Next
            Next
        End With
        Cursor.Current = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Doubles every single quote so a grid value can sit inside a quoted SQL literal; for example
    ''' 10'A becomes 10''A. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Recomputes everything on the form from the row that is current in
    ''' frmPresupuesto.dgvPlanContable, so that grid must have a CurrentRow before this runs. It
    ''' totals the year first, then the months, and each step feeds the next.
    ''' </summary>
    Private Sub Valores()
        Dim strSQL As String = ""
        Dim dblDebito As Double
        Dim dblCredito As Double

        Dim dt As DataTable

        Me.Text = "Saldo Año  -->  Cuenta " & frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value & " " & frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("nom_cue").Value

        ' The apr_ini amount is the starting point both for the year balance and for month 1's
        ' running balance, which reads it back from this text box.
        txtSalIni.Text = Format(pg.f_dblNulo(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("apr_ini").Value), "N2")

        Cursor.Current = Cursors.WaitCursor

        ' The year query is picked by two tests: whether cod_ter holds a single space, and whether
        ' g_strTipoServidor names SQL Server or Firebird. The SQL Server text sums deb_pre and
        ' cre_pre and filters on DEB_DET, while the Firebird text sums deb_det and cre_det.
        If frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_ter").Value = " " Then
            If g_strTipoServidor = "SQL SERVER" Then
                ' LIKE with a trailing % matches the selected cod_cue and every code that begins
                ' with it, so the sum covers all codes under that prefix.
                strSQL = "SELECT SUM(deb_pre) AS debito, SUM(cre_pre) AS credito " & _
                "FROM view_con_encabezado_detalle " & _
                "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND DEB_DET >'0' AND " & _
                "cod_pre LIKE '" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value) & "%'"
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = "SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                "FROM view_con_encabezado_detalle " & _
                "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND " & _
                "cod_cue LIKE '" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value) & "%'"
            End If
        Else
            If g_strTipoServidor = "SQL SERVER" Then
                strSQL = "SELECT SUM(deb_pre) AS debito, SUM(cre_pre) AS credito " & _
                "FROM view_con_encabezado_detalle " & _
                "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND DEB_DET >'0' AND " & _
                "cod_pre LIKE '" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value) & "%'"
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                ' Of the four year queries, only this one narrows by an exact cod_ter match, and
                ' it takes the prefix from the cod_pre cell instead of cod_cue.
                strSQL = "SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                "FROM view_con_encabezado_detalle " & _
                "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND " & _
                "cod_ter='" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_ter").Value) & "' AND " & _
                "cod_pre LIKE '" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_pre").Value) & "%'"
            End If
        End If

        ' An aggregate query without GROUP BY returns one row even when nothing matches, so
        ' Rows(0) exists; its sums are NULL in that case.
        dt = SqlS.f_dtDataTable(strSQL, g_strConexion)
        dblDebito = pg.f_dblNulo(dt.Rows(0).Item("debito"))
        If dblDebito = 0 Then
            dblDebito = 0
        Else
            dblDebito = pg.f_dblNulo(dt.Rows(0).Item("debito"))
        End If
        dblCredito = pg.f_dblNulo(dt.Rows(0).Item("credito"))
        If dblCredito = 0 Then
            dblCredito = 0
        Else
            dblCredito = dt.Rows(0).Item("credito")
        End If
        ' Nature "D" uses apr_ini − expenses − changes, matching the monthly balance. Other natures
        ' use apr_ini + changes − expenses. For example, 1,000 + 300 − 200 = 1,100.
        If frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("nat_cue").Value = "D" Then
            ' For nature D with apr_ini 5,000, debit 1,200 and credit 300, the current balance is
            ' 5,000 − 1,200 − 300 = 3,500.
            txtSalAct.Text = FormatNumber(pg.f_Val(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("apr_ini").Value) - dblDebito - dblCredito)
        Else
            txtSalAct.Text = FormatNumber(pg.f_Val(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("apr_ini").Value) + dblCredito - dblDebito)
        End If

        ' The year balance is the current balance reformatted, so both boxes show the same amount.
        txtSalAno.Text = FormatNumber(pg.f_Val(txtSalAct.Text))

        ' Adds whatever txtAju holds at this moment, for example 3,500 + 250 = 3,750. Nothing in
        ' this class resets txtAju, so its value stays in place when MoverFila reruns Valores for
        ' another account.
        txtSalAju.Text = FormatNumber(pg.f_Val(txtSalAct.Text) + pg.f_Val(txtAju.Text))
        Cursor.Current = Cursors.Arrow

        ' Rebuilds the twelve rows so that no amounts from the previous account remain.
        ' IniciarGrilla then writes the zero starting totals that the loop below adds to.
        LLenarMes()

        IniciarGrilla()

        Cursor.Current = Cursors.WaitCursor
        'Buscando Saldos por mes        
        If frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("rec_mov").Value = "N" Then
            If g_strTipoServidor = "SQL SERVER" Then
                strSQL = "SELECT MONTH(fec_enc) AS mes, SUM(deb_pre) AS debito, SUM(cre_pre) AS credito " & _
                "FROM view_con_encabezado_detalle " & _
                "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND DEB_DET >'0' AND " & _
                "cod_pre LIKE '" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value) & "%' " & _
                "GROUP BY MONTH(fec_enc)"
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = "SELECT extract (MONTH from fec_enc) AS mes, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                "FROM view_con_encabezado_detalle " & _
                "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND " & _
                "cod_pre LIKE '" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value) & "%' " & _
                "GROUP BY extract (MONTH from fec_enc)"
            End If
        Else
            ' With an empty cod_ter the query covers every code under the prefix; otherwise it
            ' also requires an exact cod_ter match.
            If frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_ter").Value = "" Then
                If g_strTipoServidor = "SQL SERVER" Then
                    strSQL = "SELECT cod_pre, MONTH(fec_enc) AS mes, SUM(deb_pre) AS debito, SUM(cre_pre) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND DEB_DET >'0' AND " & _
                    "cod_pre LIKE '" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value) & "%' " & _
                    "GROUP BY cod_pre, MONTH(fec_enc)"
                ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                    strSQL = "SELECT cod_cue, extract (MONTH from fec_enc) AS mes, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND " & _
                    "cod_pre LIKE '" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value) & "%' " & _
                    "GROUP BY cod_cue, extract (MONTH from fec_enc)"
                End If
            Else
                If g_strTipoServidor = "SQL SERVER" Then
                    strSQL = "SELECT cod_pre, MONTH(fec_enc) AS mes, SUM(deb_pre) AS debito, SUM(cre_pre) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND DEB_DET >'0' AND " & _
                    "cod_pre LIKE '" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value) & "%' AND " & _
                    "cod_ter ='" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_ter").Value) & "' " & _
                    "GROUP BY cod_pre, MONTH(fec_enc)"
                ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                    strSQL = "SELECT cod_cue, extract (MONTH from fec_enc) AS mes, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND " & _
                    "cod_cue LIKE '" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value) & "%' AND " & _
                    "cod_ter ='" & TextoSQL(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_ter").Value) & "' " & _
                    "GROUP BY cod_cue, extract (MONTH from fec_enc)"
                End If
            End If
        End If

        ' The result holds only the months that had movements, so months with no row keep the zero
        ' written by IniciarGrilla.
        dt = SqlS.f_dtDataTable(strSQL, g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            ' The month number from the query is used as the row index (month 3 goes to row 2), so
            ' the 12 rows from LLenarMes must already exist. When a query groups by code and
            ' month, several rows can share a month, and each one is added to that month's
            ' cells.
            dgvMovimiento.Item("debito", dt.Rows(i).Item("mes") - 1).Value = FormatNumber(pg.f_Val(dgvMovimiento.Item("debito", dt.Rows(i).Item("mes") - 1).Value) + pg.f_dblNulo(dt.Rows(i).Item("debito")))
            dgvMovimiento.Item("credito", dt.Rows(i).Item("mes") - 1).Value = FormatNumber(pg.f_Val(dgvMovimiento.Item("credito", dt.Rows(i).Item("mes") - 1).Value) + pg.f_dblNulo(dt.Rows(i).Item("credito")))
        Next
        With dgvMovimiento
            ' Each month's saldo starts from the previous month's saldo, and month 1 starts from
            ' txtSalIni, so the twelve assignments must run in this order. Every amount is read
            ' back from the formatted cell text through pg.f_Val.
            If frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("nat_cue").Value = "D" Then
                ' Example for nature D: txtSalIni 5,000 with a January debit of 400 and credit of
                ' 100 gives 4,500; a February debit of 200 and credit of 0 then gives 4,300.
                .Item("saldo", 0).Value = FormatNumber(pg.f_Val(txtSalIni.Text) - pg.f_Val(.Item("debito", 0).Value) - pg.f_Val(.Item("credito", 0).Value))
                .Item("saldo", 1).Value = FormatNumber(pg.f_Val(.Item("saldo", 0).Value) - pg.f_Val(.Item("debito", 1).Value) - pg.f_Val(.Item("credito", 1).Value))
                .Item("saldo", 2).Value = FormatNumber(pg.f_Val(.Item("saldo", 1).Value) - pg.f_Val(.Item("debito", 2).Value) - pg.f_Val(.Item("credito", 2).Value))
                .Item("saldo", 3).Value = FormatNumber(pg.f_Val(.Item("saldo", 2).Value) - pg.f_Val(.Item("debito", 3).Value) - pg.f_Val(.Item("credito", 3).Value))
                .Item("saldo", 4).Value = FormatNumber(pg.f_Val(.Item("saldo", 3).Value) - pg.f_Val(.Item("debito", 4).Value) - pg.f_Val(.Item("credito", 4).Value))
                .Item("saldo", 5).Value = FormatNumber(pg.f_Val(.Item("saldo", 4).Value) - pg.f_Val(.Item("debito", 5).Value) - pg.f_Val(.Item("credito", 5).Value))
                .Item("saldo", 6).Value = FormatNumber(pg.f_Val(.Item("saldo", 5).Value) - pg.f_Val(.Item("debito", 6).Value) - pg.f_Val(.Item("credito", 6).Value))
                .Item("saldo", 7).Value = FormatNumber(pg.f_Val(.Item("saldo", 6).Value) - pg.f_Val(.Item("debito", 7).Value) - pg.f_Val(.Item("credito", 7).Value))
                .Item("saldo", 8).Value = FormatNumber(pg.f_Val(.Item("saldo", 7).Value) - pg.f_Val(.Item("debito", 8).Value) - pg.f_Val(.Item("credito", 8).Value))
                .Item("saldo", 9).Value = FormatNumber(pg.f_Val(.Item("saldo", 8).Value) - pg.f_Val(.Item("debito", 9).Value) - pg.f_Val(.Item("credito", 9).Value))
                .Item("saldo", 10).Value = FormatNumber(pg.f_Val(.Item("saldo", 9).Value) - pg.f_Val(.Item("debito", 10).Value) - pg.f_Val(.Item("credito", 10).Value))
                .Item("saldo", 11).Value = FormatNumber(pg.f_Val(.Item("saldo", 10).Value) - pg.f_Val(.Item("debito", 11).Value) - pg.f_Val(.Item("credito", 11).Value))
            Else
                ' Example for other natures: txtSalIni 1,000 with a January credit of 300 and
                ' debit of 200 gives 1,100; a February debit of 150 then gives 950.
                .Item("saldo", 0).Value = FormatNumber(pg.f_Val(txtSalIni.Text) + pg.f_Val(.Item("credito", 0).Value) - pg.f_Val(.Item("debito", 0).Value))
                .Item("saldo", 1).Value = FormatNumber(pg.f_Val(.Item("saldo", 0).Value) + pg.f_Val(.Item("credito", 1).Value) - pg.f_Val(pg.f_dblNulo(.Item("debito", 1).Value)))
                .Item("saldo", 2).Value = FormatNumber(pg.f_Val(.Item("saldo", 1).Value) + pg.f_Val(.Item("credito", 2).Value) - pg.f_Val(pg.f_dblNulo(.Item("debito", 2).Value)))
                .Item("saldo", 3).Value = FormatNumber(pg.f_Val(.Item("saldo", 2).Value) + pg.f_Val(.Item("credito", 3).Value) - pg.f_Val(pg.f_dblNulo(.Item("debito", 3).Value)))
                .Item("saldo", 4).Value = FormatNumber(pg.f_Val(.Item("saldo", 3).Value) + pg.f_Val(.Item("credito", 4).Value) - pg.f_Val(pg.f_dblNulo(.Item("debito", 4).Value)))
                .Item("saldo", 5).Value = FormatNumber(pg.f_Val(.Item("saldo", 4).Value) + pg.f_Val(.Item("credito", 5).Value) - pg.f_Val(pg.f_dblNulo(.Item("debito", 5).Value)))
                .Item("saldo", 6).Value = FormatNumber(pg.f_Val(.Item("saldo", 5).Value) + pg.f_Val(.Item("credito", 6).Value) - pg.f_Val(pg.f_dblNulo(.Item("debito", 6).Value)))
                .Item("saldo", 7).Value = FormatNumber(pg.f_Val(.Item("saldo", 6).Value) + pg.f_Val(.Item("credito", 7).Value) - pg.f_Val(pg.f_dblNulo(.Item("debito", 7).Value)))
                .Item("saldo", 8).Value = FormatNumber(pg.f_Val(.Item("saldo", 7).Value) + pg.f_Val(.Item("credito", 8).Value) - pg.f_Val(pg.f_dblNulo(.Item("debito", 8).Value)))
                .Item("saldo", 9).Value = FormatNumber(pg.f_Val(.Item("saldo", 8).Value) + pg.f_Val(.Item("credito", 9).Value) - pg.f_Val(pg.f_dblNulo(.Item("debito", 9).Value)))
                .Item("saldo", 10).Value = FormatNumber(pg.f_Val(.Item("saldo", 9).Value) + pg.f_Val(.Item("credito", 10).Value) - pg.f_Val(pg.f_dblNulo(.Item("debito", 10).Value)))
                .Item("saldo", 11).Value = FormatNumber(pg.f_Val(.Item("saldo", 10).Value) + pg.f_Val(.Item("credito", 11).Value) - pg.f_Val(pg.f_dblNulo(.Item("debito", 11).Value)))
            End If
        End With
        Cursor.Current = Cursors.Arrow
    End Sub

#Region "Eventos"
    ''' <summary>
    ''' Load runs when the form is shown, after the constructor has already added and filled the
    ''' rows. AutoGenerateColumns matters only if a DataSource is assigned, which this class does
    ''' not do.
    ''' </summary>
    Private Sub frmSaldosPresupuesto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With dgvMovimiento
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub frmSaldosPresupuesto_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposing on close frees the form and its controls, so this instance cannot be shown
        ' again; a new frmSaldosPresupuesto must be created.
        Me.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' The full load happens in the constructor, so frmPresupuesto.dgvPlanContable must already
    ''' have a current row when this form is created. Valores repeats the LLenarMes and
    ''' IniciarGrilla steps on its own.
    ''' </summary>
    Sub New()
        InitializeComponent()
        LLenarMes()
        IniciarGrilla()
        Valores()
    End Sub

    ''' <summary>
    ''' Moves the current row of the given grid one step forward (blnSumas True) or back (False),
    ''' wrapping around, and then refreshes this form for the newly current row.
    ''' </summary>
    Private Sub MoverFila(dgvGrilla As DataGridView, Optional blnSumas As Boolean = True)
        Dim intFilaActual As Integer = dgvGrilla.CurrentRow.Index
        Dim intRegistros As Integer = dgvGrilla.Rows.Count
        Dim intSumar As Integer
        Select Case blnSumas
            Case False
                intSumar = intFilaActual - 1
            Case True
                intSumar = intFilaActual + 1
        End Select
        ' Wraps at both ends. With 10 rows, moving forward from index 9 gives 10, which becomes 0,
        ' and moving back from index 0 gives -1, which becomes 9.
        If intSumar < 0 Then intSumar = intRegistros - 1 Else If intSumar > intRegistros - 1 Then intSumar = 0
        With dgvGrilla
            .Rows(intFilaActual).Selected = False
            .Rows(intSumar).Selected = True
            ' Setting CurrentCell is what changes CurrentRow, which Valores reads; changing
            ' Selected alone would leave Valores on the old account.
            .CurrentCell = .Rows(intSumar).Cells(0)
        End With
        ' Valores itself rebuilds the months again, so the rows added by this call are replaced
        ' straight away.
        LLenarMes()
        Valores()
    End Sub

    Private Sub btnSiguiente_Click(sender As Object, e As EventArgs) Handles btnSiguiente.Click
        ' Relies on the default blnSumas of True, so this moves to the next row and wraps from the
        ' last row to the first.
        Call MoverFila(contabilidad.frmPresupuesto.dgvPlanContable)
    End Sub

    Private Sub btnAnterior_Click(sender As Object, e As EventArgs) Handles btnAnterior.Click
        ' Passing False steps back one row and wraps from the first row to the last.
        Call MoverFila(contabilidad.frmPresupuesto.dgvPlanContable, False)
    End Sub

    Private Sub dgvMovimiento_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMovimiento.CellContentClick

    End Sub

    ''' <summary>
    ''' Valores sets txtSalAno.Text on every refresh, which raises this event; because the body is
    ''' empty, nothing else happens.
    ''' </summary>
    Private Sub txtSalAno_TextChanged(sender As Object, e As EventArgs) Handles txtSalAno.TextChanged

    End Sub
End Class
