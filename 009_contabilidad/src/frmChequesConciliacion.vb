''' <summary>
''' Lists cheques in hand and ledger detail movements for the account selected on
''' frmSelCueConciliacion, dated up to the working period, and lets the user mark each one as
''' reconciled. Buscar_Cheques runs when the form is shown, from btnBuscarTodosCheques and from
''' rbtbuscar; it builds the date cutoff and both queries, then passes cheque rows to LlenarCheque
''' and movement rows to LlenarGrilla, and both append to dgvMovimiento. The shared flag
''' blnMostrarCheques switches both fill methods from showing only open or later-reconciled items to
''' showing every fetched row. Entering a grid row copies it into the detail boxes and chkConciliar.
''' Changing chkConciliar writes the reconciliation flag, month and year back to the database in a
''' transaction, then updates the row's chk cell.
''' </summary>
Public Class frmChequesConciliacion
    ''' <summary>
    ''' Cutoff date in yyyyMMdd form, rebuilt by each Buscar_Cheques call and placed directly in
    ''' both SELECT statements.
    ''' </summary>
    Private strFecha As String
    ''' <summary>
    ''' True only while the btnBuscarTodosCheques search runs; both fill methods read it to decide
    ''' between filtered and show-all output.
    ''' </summary>
    Private blnMostrarCheques As Boolean
    ''' <summary>
    ''' Row index recorded by RowEnter; chkConciliar_CheckedChanged compares it with the grid's
    ''' current row before writing anything.
    ''' </summary>
    Private m_RowIndex As Integer

    Private Sub LlenarCheque(ByVal dtMovimientos As DataTable)
        Dim intCont As Integer
        Dim blnFiltrar As Boolean
        Dim strFechaHasta As String
        'Fecha con la cual se amparara a la hora de hacer el filtro

        Dim strFechafil As String

        strFechafil = pg.f_intUltimoDia(g_intAñoActual, g_bytMes) & "/" & g_bytMes & "/" & g_intAñoActual
        stbTotal.Text = String.Empty

        ' The tick column is locked while rows are added and unlocked at the end of the method.
        dgvMovimiento.Columns("chk").ReadOnly = True

        For intCont = 0 To dtMovimientos.Rows.Count - 1 'aqui hago el filtro
            If Not blnMostrarCheques Then
                blnFiltrar = False

                ' In filtered mode, unreconciled cheques ('N') are always shown, and reconciled
                ' ones ('S') only when their reconciled period falls after the working period. For
                ' example, with working month 5 a cheque reconciled in month 7 of the same year is
                ' shown; one reconciled in month 3 is hidden.
                If dtMovimientos.Rows(intCont)("reg_cheque") = "N" Then
                    blnFiltrar = True
                Else
                    If dtMovimientos.Rows(intCont)("reg_cheque") = "S" Then
                        strFechaHasta = pg.f_intUltimoDia(dtMovimientos.Rows(intCont)("año_conciliado"), dtMovimientos.Rows(intCont)("mes_conciliado")) & "/" & dtMovimientos.Rows(intCont)("mes_conciliado") & "/" & dtMovimientos.Rows(intCont)("año_conciliado")
                        If CDate(strFechafil) < CDate(strFechaHasta) Then
                            blnFiltrar = True
                        End If

                    End If
                End If
                If blnFiltrar Then
                    'Mostrar este registro                            
                    dgvMovimiento.Rows.Add()
                    With dgvMovimiento.Rows(dgvMovimiento.RowCount - 1)
                        ' A row is ticked when it is reconciled in the working period or earlier,
                        ' so in filtered mode the later-reconciled cheques that pass the filter
                        ' appear unticked.
                        If dtMovimientos.Rows(intCont)("reg_cheque") = "S" And (g_intAñoActual > dtMovimientos.Rows(intCont)("año_conciliado") Or (g_intAñoActual = dtMovimientos.Rows(intCont)("año_conciliado") And g_bytMes >= dtMovimientos.Rows(intCont)("mes_conciliado"))) Then
                            .Cells("chk").Value = True
                        End If

                        ' Cheque rows carry ide_cheque in id_enc and leave Ide_Det unset;
                        ' chkConciliar_CheckedChanged relies on id_enc to route their updates to
                        ' the cheque table.
                        .Cells("id_enc").Value = dtMovimientos.Rows(intCont)("ide_cheque")
                        .Cells("num_doc").Value = dtMovimientos.Rows(intCont)("num_cheque")
                        .Cells("deb_det").Value = dtMovimientos.Rows(intCont)("deb_comprobante")
                        .Cells("cre_det").Value = dtMovimientos.Rows(intCont)("cre_comprobante")
                        .Cells("num_enc").Value = dtMovimientos.Rows(intCont)("num_comprobante")
                        .Cells("cod_tmc").Value = dtMovimientos.Rows(intCont)("cod_comprobante")
                        ' The date is stored as formatted text, not as a Date value.
                        .Cells("fec_enc").Value = Format(dtMovimientos.Rows(intCont)("fec_cheque"), "dd - MMM - yyyy")
                        .Cells("cod_ter").Value = ""
                        .Cells("nom_ter").Value = dtMovimientos.Rows(intCont)("nom_tercero")
                        .Cells("des_enc").Value = ""

                    End With
                End If
            Else
                'Mostrar este registro                            
                dgvMovimiento.Rows.Add()
                With dgvMovimiento.Rows(dgvMovimiento.RowCount - 1)


                    If dtMovimientos.Rows(intCont)("reg_cheque") = "S" Then

                        If g_intAñoActual > dtMovimientos.Rows(intCont)("año_conciliado") Then
                            .Cells("chk").Value = True
                        ElseIf g_intAñoActual = dtMovimientos.Rows(intCont)("año_conciliado") And g_bytMes >= dtMovimientos.Rows(intCont)("Mes_Conciliado") Then
                            .Cells("chk").Value = True
                        End If

                    End If

                    .Cells("id_enc").Value = dtMovimientos.Rows(intCont)("ide_cheque")
                    .Cells("num_doc").Value = dtMovimientos.Rows(intCont)("num_cheque")
                    .Cells("deb_det").Value = dtMovimientos.Rows(intCont)("deb_comprobante")
                    .Cells("cre_det").Value = dtMovimientos.Rows(intCont)("cre_comprobante")
                    .Cells("num_enc").Value = dtMovimientos.Rows(intCont)("num_comprobante")
                    .Cells("cod_tmc").Value = dtMovimientos.Rows(intCont)("cod_comprobante")
                    .Cells("fec_enc").Value = Format(dtMovimientos.Rows(intCont)("fec_cheque"), "dd - MMM - yyyy")
                    .Cells("cod_ter").Value = ""
                    .Cells("nom_ter").Value = dtMovimientos.Rows(intCont)("nom_tercero")
                    .Cells("des_enc").Value = ""

                End With
            End If
            pgb.Value = intCont
        Next

        ' These closing steps unlock the form even though LlenarGrilla runs next, and LlenarGrilla
        ' locks it again at its start.
        pgb.Visible = False
        stbTotal.Text = String.Empty

        dgvMovimiento.Columns("chk").ReadOnly = False
        Me.ControlBox = True
        btnBuscarTodosCheques.Enabled = True
        Cursor.Current = Cursors.Arrow
    End Sub

    Private Sub LlenarGrilla(ByVal dtMovimientos As DataTable)
        Dim intCont As Integer
        Dim blnFiltrar As Boolean
        Dim blnMarcar As Boolean
        Dim strFechaHasta As Date

        ' Cutoff for movement rows, a Date in the working month whose day comes from
        ' f_intUltimoDia; unlike LlenarCheque, no string parsing is involved.
        Dim oFecha As New DateTime(g_intAñoActual, g_bytMes, pg.f_intUltimoDia(g_intAñoActual, g_bytMes))

        Cursor.Current = Cursors.WaitCursor
        ' DoEvents lets the wait cursor, and the status text set below, repaint before the long
        ' loop blocks the UI thread.
        Application.DoEvents()

        If dtMovimientos.Rows.Count < 0 Then Exit Sub

        stbTotal.Text = String.Empty
        stbTotal.Text = "Realizando búsqueda..."
        dgvMovimiento.Columns("chk").ReadOnly = True
        ' The close box and the show-all button stay disabled until the loop ends, which keeps a
        ' new search from starting in the middle of a fill.
        Me.ControlBox = False
        btnBuscarTodosCheques.Enabled = False

        Application.DoEvents()

        For intCont = 0 To dtMovimientos.Rows.Count - 1 'aqui hago el filtro
            If Not blnMostrarCheques Then
                blnFiltrar = False

                ' The movement filter matches LlenarCheque's: 'N' rows are shown unticked, and 'S'
                ' rows pass only when the date built from their reconciled year and month is later
                ' than oFecha.
                If dtMovimientos.Rows(intCont)("reg_det") = "N" Then
                    blnFiltrar = True
                    blnMarcar = False
                Else
                    If dtMovimientos.Rows(intCont)("reg_det") = "S" Then
                        ' Built from the row's año_conciliado and mes_conciliado; the day comes
                        ' from f_intUltimoDia for that year and month.
                        strFechaHasta = New Date(dtMovimientos.Rows(intCont)("año_conciliado"), dtMovimientos.Rows(intCont)("mes_conciliado"), pg.f_intUltimoDia(dtMovimientos.Rows(intCont)("año_conciliado"), dtMovimientos.Rows(intCont)("mes_conciliado")))
                        If oFecha < strFechaHasta Then
                            blnFiltrar = True
                            If strFechaHasta > oFecha Then
                                blnMarcar = False
                            Else
                                blnMarcar = True
                            End If
                        End If

                    End If
                End If
                ' In filtered mode the row is added here; show-all mode adds rows in the block
                ' after this If instead.
                If blnFiltrar Then
                    'Mostrar este registro                            
                    dgvMovimiento.Rows.Add()
                    With dgvMovimiento.Rows(dgvMovimiento.RowCount - 1)
                        If blnMarcar Then
                            .Cells("chk").Value = True
                        End If

                        .Cells("id_enc").Value = dtMovimientos.Rows(intCont)("id_enc")
                        .Cells("Ide_Det").Value = dtMovimientos.Rows(intCont)("Ide_Det")
                        .Cells("num_doc").Value = dtMovimientos.Rows(intCont)("num_doc")
                        .Cells("deb_det").Value = dtMovimientos.Rows(intCont)("deb_det")
                        .Cells("cre_det").Value = dtMovimientos.Rows(intCont)("cre_det")
                        .Cells("num_enc").Value = dtMovimientos.Rows(intCont)("num_enc")
                        .Cells("cod_tmc").Value = dtMovimientos.Rows(intCont)("cod_tmc")
                        .Cells("fec_enc").Value = Format(dtMovimientos.Rows(intCont)("fec_enc"), "dd - MMM - yyyy")
                        .Cells("cod_ter").Value = dtMovimientos.Rows(intCont)("cod_ter")
                        .Cells("nom_ter").Value = dtMovimientos.Rows(intCont)("nom_ter")
                        .Cells("des_enc").Value = dtMovimientos.Rows(intCont)("des_enc")

                    End With
                End If
            Else

                ' In show-all mode no row is excluded: 'S' rows reconciled on or before oFecha get
                ' blnMarcar True, while later ones stay unticked. For example, with working month
                ' 5, a row reconciled in month 5 of the same year is ticked, and one reconciled in
                ' month 7 is not.
                If dtMovimientos.Rows(intCont)("reg_det") = "N" Then
                    blnFiltrar = True
                    blnMarcar = False
                Else
                    If dtMovimientos.Rows(intCont)("reg_det") = "S" Then
                        strFechaHasta = New Date(dtMovimientos.Rows(intCont)("año_conciliado"), dtMovimientos.Rows(intCont)("mes_conciliado"), pg.f_intUltimoDia(dtMovimientos.Rows(intCont)("año_conciliado"), dtMovimientos.Rows(intCont)("mes_conciliado")))
                        If oFecha < strFechaHasta Then
                            blnFiltrar = True
                            If strFechaHasta > oFecha Then
                                blnMarcar = False
                            Else
                                blnMarcar = True
                            End If
                        ElseIf oFecha >= strFechaHasta Then
                            If strFechaHasta > oFecha Then
                                blnMarcar = False
                            Else
                                blnMarcar = True
                            End If

                        End If
                    End If
                End If
            End If
            ' Every fetched row is added here when blnMostrarCheques is set, ticked according to
            ' the blnMarcar value worked out above.
            If blnMostrarCheques Then
                'Mostrar este registro                            
                dgvMovimiento.Rows.Add()
                With dgvMovimiento.Rows(dgvMovimiento.RowCount - 1)
                    If blnMarcar Then
                        .Cells("chk").Value = True
                    End If
                    .Cells("id_enc").Value = dtMovimientos.Rows(intCont)("id_enc")
                    .Cells("Ide_Det").Value = dtMovimientos.Rows(intCont)("Ide_Det")
                    .Cells("num_doc").Value = dtMovimientos.Rows(intCont)("num_doc")
                    .Cells("deb_det").Value = dtMovimientos.Rows(intCont)("deb_det")
                    .Cells("cre_det").Value = dtMovimientos.Rows(intCont)("cre_det")
                    .Cells("num_enc").Value = dtMovimientos.Rows(intCont)("num_enc")
                    .Cells("cod_tmc").Value = dtMovimientos.Rows(intCont)("cod_tmc")
                    .Cells("fec_enc").Value = Format(dtMovimientos.Rows(intCont)("fec_enc"), "dd - MMM - yyyy")
                    .Cells("cod_ter").Value = dtMovimientos.Rows(intCont)("cod_ter")
                    .Cells("nom_ter").Value = dtMovimientos.Rows(intCont)("nom_ter")
                    .Cells("des_enc").Value = dtMovimientos.Rows(intCont)("des_enc")

                End With
            End If
            ' The progress bar raises an exception if Value exceeds Maximum, so the index is
            ' clamped to Maximum.
            pgb.Value = Math.Min(intCont, pgb.Maximum)
        Next

        pgb.Visible = False
        stbTotal.Text = String.Empty

        Me.ControlBox = True
        btnBuscarTodosCheques.Enabled = True
        dgvMovimiento.Columns("chk").ReadOnly = False
        ' The count includes the cheque rows LlenarCheque added earlier, because the grid is not
        ' cleared between the two fills.
        stbTotal.Text = "Se encontraron " & FormatNumber(dgvMovimiento.RowCount, 0) & " movimientos"
        Cursor.Current = Cursors.Arrow
    End Sub
    Friend Sub Buscar_Cheques()
        ' Control reaches LblError both after a runtime error and after normal completion; the
        ' controls are restored there only when pg.f_blnError returns True.
        On Error GoTo LblError
        Me.ControlBox = False
        btnBuscarTodosCheques.Enabled = False
        stbTotal.Text = ""

        ' Clears results from any previous search, so both fill methods start appending to an
        ' empty grid.
        If dgvMovimiento.RowCount > 0 Then dgvMovimiento.RowCount = 0

        Application.DoEvents()

        Dim dt As DataTable
        Dim strSql As String


        With frmSelCueConciliacion.dgvCuenta
            ' Needs a current row on frmSelCueConciliacion.dgvCuenta; that row's cod_cue sets the
            ' window title and is used in both queries below.
            Me.Text = "Cuenta --> " & .Rows(.CurrentRow.Index).Cells("cod_cue").Value & " -- " & .Rows(.CurrentRow.Index).Cells("nom_cue").Value
        End With

        ' yyyyMMdd gives a date literal that does not depend on regional formats and sorts the
        ' same way as the date itself.
        strFecha = Format(New Date(g_intAñoActual, g_bytMes, pg.f_intUltimoDia(g_intAñoActual, g_bytMes)), "yyyyMMdd")

        'primero buscar los cheques en mano
        With frmSelCueConciliacion.dgvCuenta
            ' Appending "" turns a Nothing cell value into an empty string, and Replace doubles
            ' any single quotes so the code stays inside the SQL literal.
            strSql = "SELECT * FROM con_conciliacion_cheque_mano WHERE fec_cheque <='" & strFecha & "' AND cod_cuenta='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_cue").Value & "", "'", "''") & "' " &
                    "ORDER BY fec_cheque, num_cheque"
        End With
        dt = SqlS.f_dtDataTable(strSql, g_strConexion)
        ' Cheques are filled only when some exist; LlenarGrilla below runs even on an empty
        ' result, and it is what restores the status text and controls.
        If dt.Rows.Count > 0 Then
            LlenarCheque(dt)
        End If


        With frmSelCueConciliacion.dgvCuenta
            ' rbtno selects the query on COD_CUE; otherwise the account code is matched against
            ' COD_CUE_NIIF. The Load handler disables rbtsi when g_strnormaniif is "N".
            If rbtno.Checked = True Then
                strSql = "SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE FEC_ENC <='" & strFecha & "' AND COD_CUE='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_cue").Value & "", "'", "''") & "' " &
                    "ORDER BY FEC_ENC, NUM_ENC, ID_ENC, COD_TMC"
            Else
                strSql = "SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE FEC_ENC <='" & strFecha & "' AND COD_CUE_NIIF='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_cue").Value & "", "'", "''") & "' " &
                    "ORDER BY FEC_ENC, NUM_ENC, ID_ENC, COD_TMC"
            End If
        End With
        dt = SqlS.f_dtDataTable(strSql, g_strConexion)

        LlenarGrilla(dt)

        If dgvMovimiento.RowCount > 0 Then dgvMovimiento.Focus()
LblError:
        Dim strError As String = ""
        If pg.f_blnError(strError) = True Then
            pgb.Visible = False
            Me.ControlBox = True
            btnBuscarTodosCheques.Enabled = True

        End If
    End Sub

    Private Sub frmChequesConciliacion_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If g_strnormaniif = "N" Then
            rbtsi.Enabled = False
        End If
        With dgvMovimiento
            .AutoGenerateColumns = False
        End With

    End Sub

    Private Sub frmChequesConciliacion_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form disposes itself when closed, so a new instance is needed to show it again.
        Me.Dispose()
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub frmChequesConciliacion_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Buscar_Cheques()

    End Sub

    Private Sub btnBuscarTodosCheques_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscarTodosCheques.Click
        ' Show-all mode applies to this search only; the flag is cleared afterwards.
        blnMostrarCheques = True
        Buscar_Cheques()
        blnMostrarCheques = False
    End Sub

    Private Sub dgvMovimiento_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.RowEnter

        txtNumCheque.Text = ""
        txtNumComprobante.Text = ""
        txtTercero.Text = ""
        txtDebito.Text = ""
        txtCredito.Text = ""

        m_RowIndex = e.RowIndex

        ' The detail boxes are filled only when the row's first cell has a value; otherwise they
        ' stay blank from the reset above.
        If dgvMovimiento.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then

            txtNumCheque.Text = dgvMovimiento.Rows(e.RowIndex).Cells("num_doc").Value
            txtNumComprobante.Text = dgvMovimiento.Rows(e.RowIndex).Cells("num_enc").Value
            txtTercero.Text = dgvMovimiento.Rows(e.RowIndex).Cells("nom_ter").Value
            txtDebito.Text = Format(dgvMovimiento.Rows(e.RowIndex).Cells("deb_det").Value, "N2")
            txtCredito.Text = Format(dgvMovimiento.Rows(e.RowIndex).Cells("cre_det").Value, "N2")
            ' An unset chk cell compares as not True, so such rows show chkConciliar unchecked.
            If dgvMovimiento.Rows(e.RowIndex).Cells("chk").Value = True Then
                chkConciliar.CheckState = CheckState.Checked
            Else
                chkConciliar.CheckState = CheckState.Unchecked
            End If

        End If

    End Sub

    Private Sub chkConciliar_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkConciliar.CheckedChanged

        Dim strSql As String = String.Empty

        On Error GoTo lblError

        With dgvMovimiento

            ' RowEnter sets chkConciliar for the row being entered while the grid's current row
            ' may still be the previous one. The index mismatch then stops a database write, so
            ' only a change the user makes on the current row is saved.
            If m_RowIndex <> .CurrentRow.Index Then Exit Sub

            ' A negative id_enc marks a cheque-in-hand row and updates
            ' con_conciliacion_cheque_mano by ide_cheque; other rows update CON_DETALLE_MOVIMIENTO
            ' by Ide_Det. The year comes from frmSeleccionarAno.txtAno, not from g_intAñoActual.
            If .Rows(.CurrentRow.Index).Cells("id_enc").Value < 0 Then
                If chkConciliar.CheckState = CheckState.Checked Then
                    strSql = "UPDATE con_conciliacion_cheque_mano SET reg_cheque ='S', mes_conciliado =" & g_bytMes & ", año_conciliado =" & CInt(frmSeleccionarAno.txtAno.Text) & " WHERE ide_cheque = " & .Rows(.CurrentRow.Index).Cells("Id_Enc").Value

                Else
                    ' Unticking sets reg_cheque back to 'N' and zeroes the period, so the next
                    ' search shows the cheque as unreconciled.
                    strSql = "UPDATE con_conciliacion_cheque_mano SET reg_cheque ='N', mes_conciliado =0, año_conciliado =0 WHERE ide_cheque =" & .Rows(.CurrentRow.Index).Cells("Id_Enc").Value

                End If
            Else
                If chkConciliar.CheckState = CheckState.Checked Then
                    strSql = "UPDATE CON_DETALLE_MOVIMIENTO SET reg_det ='S', mes_conciliado =" & g_bytMes & ", año_conciliado =" & CInt(frmSeleccionarAno.txtAno.Text) & " WHERE ide_det = " & .Rows(.CurrentRow.Index).Cells("Ide_Det").Value

                Else
                    strSql = "UPDATE CON_DETALLE_MOVIMIENTO SET reg_det ='N', mes_conciliado =0, año_conciliado =2008 WHERE ide_det =" & .Rows(.CurrentRow.Index).Cells("Ide_Det").Value


                End If
            End If
        End With

        ' The grid cell is changed only after the commit succeeds; an error jumps to lblError,
        ' where the transaction is undone if pg.f_blnError reports a failure.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL(strSql, cn, g_Tran)
        g_Tran.Commit()
        If chkConciliar.CheckState = CheckState.Checked Then
            dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("chk").Value = True
        Else
            dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("chk").Value = False

        End If
lblError:
        Dim strError As String = ""
        If pg.f_blnError(strError) = True Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If


    End Sub

    Private Sub dgvMovimiento_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.CellContentClick

    End Sub

    Private Sub rbtbuscar_Click(sender As System.Object, e As System.EventArgs) Handles rbtbuscar.Click

        ' Rows are cleared before the search, so the results reflect the current radio-button
        ' selection.
        dgvMovimiento.Rows.Clear()
        Buscar_Cheques()

    End Sub

End Class
