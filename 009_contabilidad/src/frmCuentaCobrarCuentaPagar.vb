' Shows receivables or payables for one third party at a time, in one of four modes picked by
' flags on mdiContabilidad: a month-by-month summary (invoices, payments, balance) or a list of
' unpaid installments. Load reads the active flag, fills the shared dsTercero list from the
' tercero table, binds it to the list grid (dbgEstadoDetallado or dbgEstadoCuenta) and fills the
' matching detail grid (grdEstadoDetallado or grdEstadoCuenta) for the first row. After that,
' entering a row in a list grid clears the detail grid and queries again by that row's cod_ter.
' The monthly grid is filled in two passes: invoice totals per month, then payments per month plus
' column totals and the final balance. mdlVariable.oculto = "1" switches the cartera queries to
' the views whose names end in 1.
Partial Public Class frmCuentaCobrarCuentaPagar
#Region "Declaración de Variable"
    Dim dsTercero As DataSet
    ''' <summary>
    ''' Routing flag for dbgEstadoCuenta_RowEnter. It starts as "0", which means creditor queries.
    ''' SeleccionarClientes and BuscaEstadoCuentaCliente set it to "1", and nothing in this form
    ''' sets it back, so in the creditor modes it stays "0".
    ''' </summary>
    Dim cliente As String = "0"
#End Region

#Region "Texto SQL"
    ''' <summary>
    ''' Doubles single quotes so that a value can sit inside a quoted SQL literal, for example ab'c
    ''' becomes ab''c. Concatenating with "" first turns Nothing into an empty string, so a null
    ''' cell value yields ''.
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        Return CStr(valor & "").Replace("'", "''")
    End Function
#End Region

#Region "FormClosed"
    ''' <summary>
    ''' Clears all four mode flags so that the next time the MDI parent opens this form it starts
    ''' with only the flag it sets. The form is then disposed.
    ''' </summary>
    Private Sub frmCuentaCobrarCuentaPagar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mdiContabilidad.blnEstadoDetalladoCarteraCliente = False
        mdiContabilidad.blnEstadoCuentaPorCliente = False
        mdiContabilidad.blnEstadoDetalladoAcreedor = False
        mdiContabilidad.blnEstadoCuentaPorAcreedor = False

        MyBase.Dispose()
    End Sub
#End Region

#Region "Form Load"
    Private Sub frmCuentaCobrarCuentaPagar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Loading images is allowed to fail quietly, so a missing image key leaves the button
        ' without an icon instead of stopping Load. GoTo 0 ends this tolerance before the grid
        ' setup.
        On Error Resume Next

        btnAceptar.Image = frmImg.img.Images("ok")
        btnEstadoCuenta.Image = frmImg.img.Images("buscar")
        btnImprimirEstadoCuenta.Image = frmImg.img.Images("imprimir")
        btnBuscarEstadoDetallado.Image = frmImg.img.Images("buscar")

        On Error GoTo 0

        With dbgEstadoCuenta
            ' With automatic columns off, binding dsTercero shows only the columns defined in the
            ' designer. The hidden cod_ter column is still readable through
            ' Item("cod_ter_cuenta"/"cod_ter_detallado", row), and the detail queries use it.
            .AutoGenerateColumns = False
            .Columns("cod_ter_cuenta").Visible = False
        End With

        With dbgEstadoDetallado
            .AutoGenerateColumns = False
            .Columns("cod_ter_detallado").Visible = False
        End With

        ' Exactly one of the four flags decides the title, the visible frame, the labels, which
        ' list is loaded and which detail routine runs first. Any runtime error from here on jumps
        ' to L0.
        On Error GoTo L0
        If mdiContabilidad.blnEstadoDetalladoCarteraCliente Then
            Me.Text = "Estado Detallado de Cartera"
            fEstadoDetallado.Visible = True
            lbl2.Text = "Listado de Deudores"
            lbl3.Text = "Deudor:"

            ' Seleccionar Clientes
            Call SeleccionarClientes()

            ' Dibujar Grilla
            Call GrillaEstadoDetalladoCartera()

            ' With no rows, a message is shown and Close is requested. The first-row lookup below
            ' still runs afterwards.
            If dsTercero.Tables(0).Rows.Count > 0 Then
                With dbgEstadoDetallado
                    .DataSource = dsTercero
                    .DataMember = "t"
                    .Refresh()
                End With
            Else
                MsgBox("No hay deudores para listar.", 64, mdlVariable.g_strApp)
                Me.Close()
            End If

            ' Fills the monthly grid for the row that is current after binding, normally row 0,
            ' which is the first name in nom_ter order.
            Call BuscaEstadoDetalladoCartera(dbgEstadoDetallado.CurrentRow.Index)

        ElseIf mdiContabilidad.blnEstadoCuentaPorCliente Then
            Me.Text = "Estado de Cuenta por Cliente"
            fEstadoCuenta.Visible = True

            ' Seleccionar Clientes
            Call SeleccionarClientes()

            If dsTercero.Tables(0).Rows.Count > 0 Then
                With dbgEstadoCuenta
                    .DataSource = dsTercero
                    .DataMember = "t"
                    .Refresh()
                End With
            Else
                MsgBox("No hay deudores para listar.", 64, mdlVariable.g_strApp)
                Me.Close()
            End If

            ' Unlike the other modes, this routine reads row 0 of dsTercero directly instead of
            ' the grid's current row.
            Call BuscaEstadoCuentaCliente()

        ElseIf mdiContabilidad.blnEstadoDetalladoAcreedor Then
            Me.Text = "Estado Detallado de Acreedores"
            fEstadoDetallado.Visible = True
            lbl2.Text = "Listado de Acreedores"
            lbl3.Text = "Acreedor:"

            ' Creditors are only tercero rows with cod_tipo 'P'. This routine does not touch
            ' cliente, so it stays "0".
            Call SeleccionarAcreedor()

            Call GrillaEstadoDetalladoAcreedor()

            If dsTercero.Tables(0).Rows.Count > 0 Then
                dbgEstadoDetallado.DataSource = dsTercero
                dbgEstadoDetallado.DataMember = "t"
            Else
                MsgBox("No hay Acreedores para listar.", 64, mdlVariable.g_strApp)
                Me.Close()
            End If
            ' The first creditor's monthly summary is built over a grid that
            ' GrillaEstadoDetalladoAcreedor has just reset to zeros.
            Call BuscaEstadoDetalladoAcreedor(dbgEstadoDetallado.CurrentRow.Index)

        ElseIf mdiContabilidad.blnEstadoCuentaPorAcreedor Then
            Me.Text = "Estado de Cuenta por Acreedor"
            fEstadoCuenta.Visible = True
            lbl4.Text = "Acreedor:"

            Call SeleccionarAcreedor()

            If dsTercero.Tables(0).Rows.Count > 0 Then
                dbgEstadoCuenta.DataSource = dsTercero
                dbgEstadoCuenta.DataMember = "t"
            Else
                MsgBox("No hay Acreedores para listar.", 64, mdlVariable.g_strApp)
                Me.Close()
            End If

            ' Passes the current row index so the installment list matches the highlighted
            ' creditor.
            Call BuscaEstadoCuentaAcreedor(dbgEstadoCuenta.CurrentRow.Index)

        End If

        ' Second pass: the Buscar* routine re-queries tercero filtered by the search text box and
        ' binds the list again. With an empty box this returns the same unfiltered list.
        If mdiContabilidad.blnEstadoDetalladoCarteraCliente Then
            Call BuscarDeudorEstadoDetalladoCartera()
        End If

        If mdiContabilidad.blnEstadoDetalladoAcreedor Then
            Call BuscarEstadoDetalladoAcreedor()
        End If

        If mdiContabilidad.blnEstadoCuentaPorCliente Then
            Call BuscarEstadoCuentaCliente()
        End If

        If mdiContabilidad.blnEstadoCuentaPorAcreedor Then
            Call BuscarEstadoCuentaAcreedor()
        End If
' L0 is also reached by normal fall-through, so pg.f_blnError runs on every exit from Load, with
' or without an error.
L0:
        Dim strError As String = ""

        Call pg.f_blnError(strError)
    End Sub

#End Region

#Region "Seleccionar Clientes o Deudor"
    Private Sub SeleccionarClientes()
        ' The debtor list includes cod_tipo C, O and P, so providers also show up as debtors.
        ' Names are ordered by nom_ter.
        dsTercero = SqlS.f_dsDataSet("SELECT * FROM tercero WHERE cod_tipo ='C' OR cod_tipo ='O' OR cod_tipo ='P'  ORDER BY nom_ter", "t", mdlVariable.cn, Nothing) ' Tipo C = Cliente, O = Otro, P = Proveedor
        ' Marks the form as being in client mode, so dbgEstadoCuenta_RowEnter calls
        ' BuscaEstadoCuentadeudor instead of the creditor lookup.
        cliente = "1"
    End Sub


#End Region

#Region "Grilla Estado Detallado Cartera"
    ''' <summary>
    ''' Resets the monthly grid to 13 rows, indexes 0–11 for the months and 12 for TOTAL, with every
    ''' amount at "0.00". The Ubicar* routines depend on this layout: they find a month's row as mes
    ''' - 1, and they accumulate into column 2 and the total row, so this reset must run before each
    ''' new tercero is loaded.
    ''' </summary>
    Private Sub GrillaEstadoDetalladoCartera()
        Dim i As Integer
        With grdEstadoDetallado
            .RowCount = 0

            For i = 0 To 11
                .Rows.Add()
                ' The label is the first three letters of the month name in the current culture,
                ' uppercased. For example, i = 0 gives MonthName(1), cut to three letters.
                .Rows(i).Cells(0).Value = UCase(Mid(MonthName(i + 1), 1, 3))
                .Rows(i).Cells(1).Value = "0.00"
                .Rows(i).Cells(2).Value = "0.00"
                .Rows(i).Cells(3).Value = "0.00"
            Next

            ' Row 12 is the TOTAL row. UbicarEstadoDetalladoCarteraAbono overwrites it with the
            ' column sums.
            .Rows.Add()

            .Rows(12).Cells(0).Value = "TOTAL"
            .Rows(12).Cells(1).Value = "0.00"
            .Rows(12).Cells(2).Value = "0.00"
            .Rows(12).Cells(3).Value = "0.00"

            lblSaldoInicial.Text = "0.00"
            lblSaldoFinal.Text = "0.00"
        End With
    End Sub
#End Region

#Region "Busca Estado Detallado Cartera"
    ''' <summary>
    ''' Builds the monthly summary for the tercero in list row intFila. It first checks for detail
    ''' rows. If there are none, the grid is reset to zeros. Otherwise, invoice totals per month go
    ''' into column 1, then payment totals by type go into columns 2 and 3.
    ''' </summary>
    Private Sub BuscaEstadoDetalladoCartera(ByVal intFila As Integer)
        Dim ds As DataSet
        Dim dtEncabezado, dtEncabezadoDetalle As DataTable

        On Error GoTo L0
        ' oculto = "1" reads from con_cartera_detalle1 and its view, anything else reads from the
        ' tables without the suffix. Both branches otherwise run the same steps.
        If mdlVariable.oculto = "1" Then
            ' This query is used only to test whether the tercero has any cartera detail before
            ' the grouped queries run.
            ds = SqlS.f_dsDataSet("SELECT * FROM con_cartera_detalle1 WHERE cod_tercero ='" & TextoSql(dbgEstadoDetallado.Item("cod_ter_detallado", intFila).Value) & "'", "t", mdlVariable.cn, Nothing)

            If ds.Tables(0).Rows.Count > 0 Then
                ' Groups by month and year, but only the month chooses the grid row. Two years'
                ' March totals both target row 2, and the one written last remains.
                dtEncabezado = SqlS.f_dtDataTable("SELECT SUM(vlr_cuota) AS tot_pagar, MONTH(fec_encabezado) AS mes, YEAR(fec_encabezado) AS ano, cod_ter FROM view_con_cartera_encabezado_detalle1 WHERE cod_ter ='" & TextoSql(dbgEstadoDetallado.Item("cod_ter_detallado", intFila).Value) & "' " & _
                                                 "GROUP BY MONTH(fec_encabezado), YEAR(fec_encabezado), cod_ter", mdlVariable.g_strConexion)

                If dtEncabezado.Rows.Count > 0 Then
                    Call UbicarEstadoDetalladoCarteraFactura(dtEncabezado)
                End If

                ' Payments are grouped by movement type, and rows with an empty tip_movimiento are
                ' skipped. One month can therefore return several rows, one per type.
                dtEncabezadoDetalle = SqlS.f_dtDataTable("SELECT SUM(vlr_abono) AS tot_abono, MONTH(fec_abono) AS mes, YEAR(fec_abono) AS ano, cod_ter, tip_movimiento FROM view_con_cartera_encabezado_detalle1 WHERE cod_ter ='" & TextoSql(dbgEstadoDetallado.Item("cod_ter_detallado", intFila).Value) & "' AND " & _
                                                         "tip_movimiento <>'' " & _
                                                         "GROUP BY MONTH(fec_abono), YEAR(fec_abono), cod_ter, tip_movimiento", mdlVariable.g_strConexion)


                ' A result with zero rows still reaches the routine, which then only recomputes
                ' the totals and the final balance.
                If dtEncabezadoDetalle IsNot Nothing Then
                    Call UbicarEstadoDetalladoCarteraAbono(dtEncabezadoDetalle)
                End If
            Else
                ' Without detail rows, the grid goes back to twelve months of zeros and "0.00"
                ' balances.
                Call GrillaEstadoDetalladoCartera()
            End If
        Else
            ds = SqlS.f_dsDataSet("SELECT * FROM con_cartera_detalle WHERE cod_tercero ='" & TextoSql(dbgEstadoDetallado.Item("cod_ter_detallado", intFila).Value) & "'", "t", mdlVariable.cn, Nothing)

            If ds.Tables(0).Rows.Count > 0 Then
                dtEncabezado = SqlS.f_dtDataTable("SELECT SUM(vlr_cuota) AS tot_pagar, MONTH(fec_encabezado) AS mes, YEAR(fec_encabezado) AS ano, cod_ter FROM view_con_cartera_encabezado_detalle WHERE cod_ter ='" & TextoSql(dbgEstadoDetallado.Item("cod_ter_detallado", intFila).Value) & "' " & _
                                             "GROUP BY MONTH(fec_encabezado), YEAR(fec_encabezado), cod_ter", mdlVariable.g_strConexion)

                If dtEncabezado.Rows.Count > 0 Then
                    Call UbicarEstadoDetalladoCarteraFactura(dtEncabezado)
                End If

                dtEncabezadoDetalle = SqlS.f_dtDataTable("SELECT SUM(vlr_abono) AS tot_abono, MONTH(fec_abono) AS mes, YEAR(fec_abono) AS ano, cod_ter, tip_movimiento FROM view_con_cartera_encabezado_detalle WHERE cod_ter ='" & TextoSql(dbgEstadoDetallado.Item("cod_ter_detallado", intFila).Value) & "' AND " & _
                                                "tip_movimiento <>'' " & _
                                                "GROUP BY MONTH(fec_abono), YEAR(fec_abono), cod_ter, tip_movimiento", mdlVariable.g_strConexion)


                If dtEncabezadoDetalle IsNot Nothing Then
                    Call UbicarEstadoDetalladoCarteraAbono(dtEncabezadoDetalle)
                End If
            Else
                Call GrillaEstadoDetalladoCartera()
            End If
        End If
L0:
        Dim strError As String = ""

        Call pg.f_blnError(strError)
    End Sub
#End Region

#Region "Ubicar Deudor Estado Detallado"
    ''' <summary>
    ''' Writes each month's invoice total into column 1 of row mes - 1. For example, mes = 3 with
    ''' tot_pagar 1500 puts "1,500.00" in row 2 (culture separators apply). Months with no row keep
    ''' the "0.00" from the reset.
    ''' </summary>
    Private Sub UbicarEstadoDetalladoCarteraFactura(ByVal dtEncabezado As DataTable)
        Dim intcont As Integer

        With grdEstadoDetallado
            For intcont = 0 To dtEncabezado.Rows.Count - 1
                .Rows(CInt(dtEncabezado.Rows(intcont)("mes")) - 1).Cells(1).Value = Format(dtEncabezado.Rows(intcont)("tot_pagar"), "N2")
            Next
        End With

    End Sub
#End Region

#Region "Ubicar Estado Detallado Abono"
    ''' <summary>
    ''' Places payments by type, then adds up columns 1–3 into the TOTAL row and sets the final
    ''' balance label as invoices minus both payment columns.
    ''' </summary>
    Private Sub UbicarEstadoDetalladoCarteraAbono(ByVal dtEncabezadoDetalle As DataTable)
        Dim intIng As Decimal = 0
        Dim intEgr As Decimal = 0
        Dim intSal As Decimal = 0
        Dim intcont As Integer

        With grdEstadoDetallado
            For intcont = 0 To dtEncabezadoDetalle.Rows.Count - 1
                ' "ING" amounts replace column 3 for that month. Any other type is added to
                ' whatever column 2 already holds, so several non-ING types in one month add up.
                If dtEncabezadoDetalle.Rows(intcont)("tip_movimiento") = "ING" Then
                    .Rows(CInt(dtEncabezadoDetalle.Rows(intcont)("mes")) - 1).Cells(3).Value = Format(dtEncabezadoDetalle.Rows(intcont)("tot_abono"), "N2")
                Else
                    ' The column 2 value passes through pg.f_Val before the new tot_abono is
                    ' added, and the sum is formatted again as N2.
                    .Rows(CInt(dtEncabezadoDetalle.Rows(intcont)("mes")) - 1).Cells(2).Value = Format(pg.f_Val(.Rows(CInt(dtEncabezadoDetalle.Rows(intcont)("mes")) - 1).Cells(2).Value) + dtEncabezadoDetalle.Rows(intcont)("tot_abono"), "N2")
                End If
            Next

            ' The loop also covers row 12. It therefore relies on the TOTAL row still holding
            ' "0.00" from the reset; otherwise the earlier total would be added in again.
            For intcont = 0 To .Rows.Count - 1
                intEgr = intEgr + pg.f_Val(.Rows(intcont).Cells(1).Value)
                intSal = intSal + pg.f_Val(.Rows(intcont).Cells(2).Value)
                intIng = intIng + pg.f_Val(.Rows(intcont).Cells(3).Value)
            Next

            .Rows(12).Cells(1).Value = Format(intEgr, "N2")
            .Rows(12).Cells(2).Value = Format(intSal, "N2")
            .Rows(12).Cells(3).Value = Format(intIng, "N2")

            ' Example: invoices 1,000.00, column 2 300.00 and column 3 200.00 give a final balance
            ' of 500.00.
            lblSaldoFinal.Text = Format(intEgr - intSal - intIng, "N2")
        End With

    End Sub
#End Region

#Region "Busca Estado de Cuentas Cliente"
    ''' <summary>
    ''' Loads the unpaid installments of the first tercero in dsTercero into grdEstadoCuenta. The
    ''' grid is appended to, not cleared, so a caller showing a different tercero must clear it
    ''' first.
    ''' </summary>
    Private Sub BuscaEstadoCuentaCliente()
        Dim dt, dtb As DataTable

        On Error GoTo L0
        If mdlVariable.oculto = "1" Then
            ' An existence check on the oculto-selected view. The ordered query below repeats the
            ' same filter.
            dt = SqlS.f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle1 WHERE cod_ter ='" & TextoSql(dsTercero.Tables(0).Rows(0).Item("cod_ter")) & "'", mdlVariable.g_strConexion)

            If dt.Rows.Count > 0 Then
                dtb = SqlS.f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle1 WHERE cod_ter ='" & TextoSql(dsTercero.Tables(0).Rows(0).Item("cod_ter")) & "' ORDER BY cod_tmc, num_encabezado, num_cuota", mdlVariable.g_strConexion)
                ' Sets client mode here too, so later row changes in dbgEstadoCuenta go to
                ' BuscaEstadoCuentadeudor.
                cliente = "1"
                If dtb.Rows.Count > 0 Then
                    ' The shared row builder is used for clients as well as creditors, since both
                    ' views supply the same column names.
                    Call UbicarEstadoCuentaAcreedor(dtb)

                End If
            Else
                ' Without rows, the installment grid is emptied.
                Call GrillaEstadoCuentaCliente()
            End If
        Else
            dt = SqlS.f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle WHERE cod_ter ='" & TextoSql(dsTercero.Tables(0).Rows(0).Item("cod_ter")) & "'", mdlVariable.g_strConexion)

            If dt.Rows.Count > 0 Then
                dtb = SqlS.f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle WHERE cod_ter ='" & TextoSql(dsTercero.Tables(0).Rows(0).Item("cod_ter")) & "' ORDER BY cod_tmc, num_encabezado, num_cuota", mdlVariable.g_strConexion)
                cliente = "1"
                If dtb.Rows.Count > 0 Then
                    Call UbicarEstadoCuentaAcreedor(dtb)

                End If
            Else
                Call GrillaEstadoCuentaCliente()
            End If
        End If
L0:
        Dim strError As String = ""

        Call pg.f_blnError(strError)
    End Sub
#End Region

#Region "Ubicar Estado Cuenta Cliente"
    ''' <summary>
    ''' Appends one grdEstadoCuenta row per installment with a nonzero balance, in the order of the
    ''' table passed in (cod_tmc, num_encabezado, num_cuota).
    ''' </summary>
    Private Sub UbicarEstadoCuentaAcreedor(ByVal dtEncabezado As DataTable)
        Dim intcont As Integer

        With grdEstadoCuenta
            For intcont = 0 To dtEncabezado.Rows.Count - 1
                ' An installment whose payments equal its amount (vlr_cuota - vlr_abono = 0) is
                ' left out. Partially paid ones, and overpaid ones with a negative difference, are
                ' shown.
                If (dtEncabezado.Rows(intcont)("vlr_cuota") - dtEncabezado.Rows(intcont)("vlr_abono")) <> 0 Then
                    .Rows.Add()
                    With .Rows(.RowCount - 1)
                        .Cells(0).Value = dtEncabezado.Rows(intcont)("nom_cuenta")
                        ' The document is shown as type and number joined by "--", for example
                        ' cod_tmc FV and num_encabezado 125 give "FV--125".
                        .Cells(1).Value = dtEncabezado.Rows(intcont)("cod_tmc") & "--" & dtEncabezado.Rows(intcont)("num_encabezado")
                        .Cells(2).Value = Format(CDate(dtEncabezado.Rows(intcont)("fec_encabezado")), "dd-MMM-yyyy")
                        .Cells(3).Value = dtEncabezado.Rows(intcont)("num_cuota")
                        .Cells(4).Value = Format(CDate(dtEncabezado.Rows(intcont)("fec_cuota")), "dd-MMM-yyyy")
                        ' Days from the installment date to the "Hasta" date on
                        ' frmCuentaCobrarCuentaPagarFecha. Due 01-Mar with Hasta 31-Mar gives 30;
                        ' a due date after Hasta gives a negative number. CDate raises an error if
                        ' that masked text is not a valid date.
                        .Cells(5).Value = DateDiff(DateInterval.Day, CDate(dtEncabezado.Rows(intcont)("fec_cuota")), CDate(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text))
                        ' Shows the full installment value vlr_cuota, not the remaining difference
                        ' used in the filter above.
                        .Cells(6).Value = Format(dtEncabezado.Rows(intcont)("vlr_cuota"), "N2")
                    End With
                End If

            Next
        End With

    End Sub
#End Region

#Region "Grilla Estado de Cuenta Cliente"
    ''' <summary>
    ''' Empties grdEstadoCuenta by setting the row count to zero.
    ''' </summary>
    Private Sub GrillaEstadoCuentaCliente()
        With grdEstadoCuenta
            .RowCount = 0
        End With
    End Sub
#End Region

#Region "Seleccionar Acreedor"
    ''' <summary>
    ''' Replaces dsTercero with providers only (cod_tipo 'P') in name order. The previous list and
    ''' its binding source are dropped.
    ''' </summary>
    Private Sub SeleccionarAcreedor()
        dsTercero = SqlS.f_dsDataSet("SELECT * FROM tercero WHERE cod_tipo ='P' ORDER BY nom_ter", "t", mdlVariable.cn, Nothing) ' Tipo P = Proveedor
    End Sub
#End Region

#Region "Grilla Estado Detallado Acreedor"
    ''' <summary>
    ''' Same 12-month-plus-TOTAL reset as the cartera version, used in the creditor modes before
    ''' each tercero is loaded.
    ''' </summary>
    Private Sub GrillaEstadoDetalladoAcreedor()
        Dim i As Integer
        With grdEstadoDetallado
            .RowCount = 0

            For i = 0 To 11
                .Rows.Add()
                .Rows(i).Cells(0).Value = UCase(Mid(MonthName(i + 1), 1, 3))
                .Rows(i).Cells(1).Value = "0.00"
                .Rows(i).Cells(2).Value = "0.00"
                .Rows(i).Cells(3).Value = "0.00"
            Next

            .Rows.Add()

            .Rows(12).Cells(0).Value = "TOTAL"
            .Rows(12).Cells(1).Value = "0.00"
            .Rows(12).Cells(2).Value = "0.00"
            .Rows(12).Cells(3).Value = "0.00"

            lblSaldoInicial.Text = "0.00"
            lblSaldoFinal.Text = "0.00"
        End With
    End Sub
#End Region

#Region "Busca Estado Detallado Acreedor"
    ''' <summary>
    ''' The creditor version of the monthly summary. It reads only the acreedor tables and views,
    ''' with no oculto switch, and both grouped queries are also limited to anno = g_intAñoTrabajo.
    ''' </summary>
    Private Sub BuscaEstadoDetalladoAcreedor(ByVal intFila As Integer)
        Dim dt, dtEncabezado, dtEncabezadoDetalle As DataTable
        On Error GoTo L0
        dt = SqlS.f_dtDataTable("SELECT * FROM con_acreedor_detalle WHERE cod_tercero ='" & TextoSql(dbgEstadoDetallado.Item("cod_ter_detallado", intFila).Value) & "'", mdlVariable.g_strConexion)

        If dt.Rows.Count > 0 Then
            ' The working-year filter applies to the grouped queries only. The existence check
            ' above counts detail rows from any year, so a creditor with only other years' rows
            ' gets a grid that stays at zero.
            dtEncabezado = SqlS.f_dtDataTable("SELECT SUM(vlr_cuota) AS tot_pagar, MONTH(fec_encabezado) AS mes, YEAR(fec_encabezado) AS ano, cod_ter " & _
                                             "FROM view_con_acreedor_encabezado_detalle " & _
                                             "WHERE cod_ter ='" & TextoSql(dbgEstadoDetallado.Item("cod_ter_detallado", intFila).Value) & "' " & _
                                             "AND anno = " & mdlVariable.g_intAñoTrabajo & " " & _
                                             "GROUP BY MONTH(fec_encabezado), YEAR(fec_encabezado), cod_ter", mdlVariable.g_strConexion)

            If dtEncabezado.Rows.Count > 0 Then
                Call UbicarEstadoDetalladoAcreedorFactura(dtEncabezado)
            End If

            dtEncabezadoDetalle = SqlS.f_dtDataTable("SELECT SUM(vlr_abono) AS tot_abono, MONTH(fec_abono) AS mes, YEAR(fec_abono) AS ano, cod_ter, tip_movimiento " & _
                                                      "FROM view_con_acreedor_encabezado_detalle " & _
                                                      "WHERE cod_ter ='" & TextoSql(dbgEstadoDetallado.Item("cod_ter_detallado", intFila).Value) & "' AND " & _
                                                      "tip_movimiento <>'' AND anno = " & mdlVariable.g_intAñoTrabajo & "  " & _
                                                      "GROUP BY MONTH(fec_abono), YEAR(fec_abono), cod_ter, tip_movimiento", mdlVariable.g_strConexion)

            ' As in the cartera path, an empty payments table still triggers the total
            ' recalculation.
            If dtEncabezadoDetalle IsNot Nothing Then
                Call UbicarEstadoDetalladoAcreedorAbono(dtEncabezadoDetalle)
            End If
        Else
            ' Without creditor detail rows, the grid is reset to zeros.
            Call GrillaEstadoDetalladoAcreedor()
        End If
L0:
        Dim strError As String = ""

        Call pg.f_blnError(strError)
    End Sub
#End Region

#Region "Ubicar Acreedo(Deudor) Grilla Estado Detallado Acreedor"
    ''' <summary>
    ''' Puts each month's creditor invoice total into column 1 of row mes - 1, overwriting the
    ''' "0.00" placeholder.
    ''' </summary>
    Private Sub UbicarEstadoDetalladoAcreedorFactura(ByVal dtEncabezado As DataTable)
        Dim intcont As Integer

        With grdEstadoDetallado
            For intcont = 0 To dtEncabezado.Rows.Count - 1
                .Rows(CInt(dtEncabezado.Rows(intcont)("mes")) - 1).Cells(1).Value = Format(dtEncabezado.Rows(intcont)("tot_pagar"), "N2")
            Next
        End With
    End Sub
#End Region

#Region "Ubicar Estado Detallado Acreedor abono"
    ''' <summary>
    ''' Mirror of the cartera payment routine, with the roles swapped: here "EGR" replaces column 3
    ''' and every other type accumulates into column 2.
    ''' </summary>
    Private Sub UbicarEstadoDetalladoAcreedorAbono(ByVal dtEncabezadoDetalle As DataTable)
        Dim intIng As Decimal = 0
        Dim intEgr As Decimal = 0
        Dim intSal As Decimal = 0
        Dim intcont As Integer

        With grdEstadoDetallado
            For intcont = 0 To dtEncabezadoDetalle.Rows.Count - 1
                ' Comparing to "EGR" keeps exact-match semantics. Any other code, including "ING",
                ' goes to column 2.
                If dtEncabezadoDetalle.Rows(intcont)("tip_movimiento") = "EGR" Then
                    .Rows(CInt(dtEncabezadoDetalle.Rows(intcont)("mes")) - 1).Cells(3).Value = Format(dtEncabezadoDetalle.Rows(intcont)("tot_abono"), "N2")
                Else
                    .Rows(CInt(dtEncabezadoDetalle.Rows(intcont)("mes")) - 1).Cells(2).Value = Format(pg.f_Val(.Rows(CInt(dtEncabezadoDetalle.Rows(intcont)("mes")) - 1).Cells(2).Value) + dtEncabezadoDetalle.Rows(intcont)("tot_abono"), "N2")
                End If
            Next

            ' As in the cartera version, row 12 is summed too, so it must still hold "0.00" from
            ' GrillaEstadoDetalladoAcreedor.
            For intcont = 0 To .Rows.Count - 1
                intEgr = intEgr + pg.f_Val(.Rows(intcont).Cells(1).Value)
                intSal = intSal + pg.f_Val(.Rows(intcont).Cells(2).Value)
                intIng = intIng + pg.f_Val(.Rows(intcont).Cells(3).Value)
            Next

            .Rows(12).Cells(1).Value = Format(intEgr, "N2")
            .Rows(12).Cells(2).Value = Format(intSal, "N2")
            .Rows(12).Cells(3).Value = Format(intIng, "N2")

            ' The balance is column 1 minus columns 2 and 3. For example, 800.00 − 0.00 − 800.00 =
            ' 0.00 when a month's payments match its invoices.
            lblSaldoFinal.Text = Format(intEgr - intSal - intIng, "N2")
        End With
    End Sub
#End Region

#Region "Busca Estado de Cuentas Acreedor"
    ''' <summary>
    ''' Loads the unpaid installments for the creditor in list row intFila. It appends to
    ''' grdEstadoCuenta without clearing, so dbgEstadoCuenta_RowEnter clears it first.
    ''' </summary>
    Private Sub BuscaEstadoCuentaAcreedor(ByVal intFila As Integer)
        Dim dt, dtb As DataTable

        On Error GoTo L0
        ' An existence check. The ordered query below repeats the same filter to get the display
        ' order.
        dt = SqlS.f_dtDataTable("SELECT * FROM view_con_acreedor_encabezado_detalle WHERE cod_ter ='" & TextoSql(dbgEstadoCuenta.Item("cod_ter_cuenta", intFila).Value) & "'", mdlVariable.g_strConexion)

        If dt.Rows.Count > 0 Then
            dtb = SqlS.f_dtDataTable("SELECT * FROM view_con_acreedor_encabezado_detalle WHERE cod_ter ='" & TextoSql(dbgEstadoCuenta.Item("cod_ter_cuenta", intFila).Value) & "' ORDER BY cod_tmc, num_encabezado, num_cuota", mdlVariable.g_strConexion)

            If dtb.Rows.Count > 0 Then
                Call UbicarEstadoCuentaAcreedor(dtb)
            End If
        Else
            ' No rows for this creditor, so the list is emptied.
            Call GrillaEstadoCuentaAcreedor()
        End If
L0:
        Dim strError As String = ""

        Call pg.f_blnError(strError)
    End Sub
#End Region

#Region "Grilla Estado de Cuentas Acreedor"
    Private Sub GrillaEstadoCuentaAcreedor()
        With grdEstadoCuenta
            .RowCount = 0
        End With
    End Sub
#End Region

#Region "Aceptar"
    ''' <summary>
    ''' Closing the form raises FormClosed, which clears the mode flags.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub
#End Region

#Region "Estado Detallado Cartera o Acreedor"
    ''' <summary>
    ''' Each time the user moves to another list row, the monthly grid is reset and rebuilt for that
    ''' row in the active detailed mode.
    ''' </summary>
    Private Sub dbgEstadoDetallado_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dbgEstadoDetallado.RowEnter
        ' Rows whose first cell holds no value are ignored, so nothing is queried for them.
        If dbgEstadoDetallado.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then
            If mdiContabilidad.blnEstadoDetalladoCarteraCliente Then
                Call GrillaEstadoDetalladoCartera()
                Call BuscaEstadoDetalladoCartera(e.RowIndex)
            End If

            If mdiContabilidad.blnEstadoDetalladoAcreedor Then
                Call GrillaEstadoDetalladoAcreedor()
                Call BuscaEstadoDetalladoAcreedor(e.RowIndex)
            End If
        End If

    End Sub
#End Region

#Region "Buscar Estado Detallado Cartera o Acreedor"
    ''' <summary>
    ''' Re-filters the list in the detailed modes using the text in txtEstadoDetallado.
    ''' </summary>
    Private Sub btnBuscarEstadoDetallado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarEstadoDetallado.Click
        On Error GoTo L0
        If mdiContabilidad.blnEstadoDetalladoCarteraCliente Then
            Call BuscarDeudorEstadoDetalladoCartera()
        End If

        If mdiContabilidad.blnEstadoDetalladoAcreedor Then
            Call BuscarEstadoDetalladoAcreedor()
        End If
L0:
        Dim strError As String = ""

        Call pg.f_blnError(strError)
    End Sub
#End Region

#Region "Buscar Deudor Estado Detallado Cartera"
    ''' <summary>
    ''' An empty search box lists all debtors. Otherwise the list is limited to names containing the
    ''' text, without regard to case, because both sides are uppercased.
    ''' </summary>
    Private Sub BuscarDeudorEstadoDetalladoCartera()
        If txtEstadoDetallado.Text = "" Then
            dsTercero = SqlS.f_dsDataSet("SELECT * FROM tercero WHERE cod_tipo ='C' or cod_tipo ='O' or cod_tipo ='P' ORDER BY nom_ter", "t", mdlVariable.cn, Nothing)
        Else
            ' Typing "ana" produces LIKE '%ANA%', which matches any position in nom_ter. Quotes in
            ' the text are doubled by TextoSql.
            dsTercero = SqlS.f_dsDataSet("SELECT * FROM tercero WHERE (cod_tipo ='C' OR cod_tipo ='O' OR cod_tipo ='P') AND UPPER(nom_ter) LIKE '%" & TextoSql(UCase(txtEstadoDetallado.Text)) & "%' ORDER BY nom_ter", "t", mdlVariable.cn, Nothing)
        End If

        With dbgEstadoDetallado
            .DataSource = dsTercero
            .DataMember = "t"
            .Refresh()
        End With
    End Sub
#End Region

#Region "Buscar Acreedor Estado Detallado"
    ''' <summary>
    ''' Creditor search for the detailed mode. It uses the same contains-match as the debtor search,
    ''' but limited to cod_tipo 'P'.
    ''' </summary>
    Private Sub BuscarEstadoDetalladoAcreedor()
        If txtEstadoDetallado.Text = "" Then
            dsTercero = SqlS.f_dsDataSet("SELECT * FROM tercero WHERE cod_tipo ='P' ORDER BY nom_ter", "t", mdlVariable.cn, Nothing)
        Else
            dsTercero = SqlS.f_dsDataSet("SELECT * FROM tercero WHERE cod_tipo ='P' AND UPPER(nom_ter) LIKE '%" & TextoSql(UCase(txtEstadoDetallado.Text)) & "%' ORDER BY nom_ter", "t", mdlVariable.cn, mdlVariable.g_Tran)
        End If

        With dbgEstadoDetallado
            .DataSource = dsTercero
            .DataMember = "t"
            .Refresh()
        End With
    End Sub
#End Region

#Region "Estado de Cuenta Acreedor y Deudor"
    ''' <summary>
    ''' Clears grdEstadoCuenta before loading the newly entered row, because both lookups only
    ''' append rows.
    ''' </summary>
    Private Sub dbgEstadoCuenta_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dbgEstadoCuenta.RowEnter
        If dbgEstadoCuenta.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then
            Call GrillaEstadoCuentaAcreedor()
            ' cliente = "0" means creditor mode, so the acreedor view is used. Any other value
            ' reads the cartera view through BuscaEstadoCuentadeudor.
            If cliente = "0" Then
                Call BuscaEstadoCuentaAcreedor(e.RowIndex)
            Else
                Call BuscaEstadoCuentadeudor(e.RowIndex)
            End If
        End If
    End Sub
#End Region


#Region "Buscar Estado de Cuenta Cliente"
    ''' <summary>
    ''' Applies the search box in the account-statement modes, choosing the client or creditor
    ''' filter by the active flag.
    ''' </summary>
    Private Sub btnEstadoCuenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEstadoCuenta.Click
        On Error GoTo L0
        If mdiContabilidad.blnEstadoCuentaPorCliente Then
            Call BuscarEstadoCuentaCliente()
        End If

        If mdiContabilidad.blnEstadoCuentaPorAcreedor Then
            Call BuscarEstadoCuentaAcreedor()
        End If
L0:
        Dim strError As String = ""

        Call pg.f_blnError(strError)
    End Sub
#End Region

#Region "Buscar Estado de Cuenta Cliente"
    ''' <summary>
    ''' Rebinds dbgEstadoCuenta to all debtor types (C, O, P), filtered by name when
    ''' txtEstadoCuentaCliente has text.
    ''' </summary>
    Private Sub BuscarEstadoCuentaCliente()
        If txtEstadoCuentaCliente.Text = "" Then
            dsTercero = SqlS.f_dsDataSet("SELECT * FROM tercero WHERE cod_tipo ='C' OR cod_tipo ='O' OR cod_tipo ='P' ORDER BY nom_ter", "t", mdlVariable.cn, Nothing)
        Else
            dsTercero = SqlS.f_dsDataSet("SELECT * FROM tercero WHERE (cod_tipo ='C' OR cod_tipo ='O' OR cod_tipo ='P') AND UPPER(nom_ter) LIKE '%" & TextoSql(UCase(txtEstadoCuentaCliente.Text)) & "%' ORDER BY nom_ter", "t", mdlVariable.cn, Nothing)
        End If

        With dbgEstadoCuenta
            .DataSource = dsTercero
            .DataMember = "t"
            .Refresh()
        End With
    End Sub
#End Region

#Region "Buscar Estado de Cuenta Acreedor"
    ''' <summary>
    ''' Rebinds dbgEstadoCuenta to providers only, using the same search box as the client mode.
    ''' </summary>
    Private Sub BuscarEstadoCuentaAcreedor()
        If txtEstadoCuentaCliente.Text = "" Then
            dsTercero = SqlS.f_dsDataSet("SELECT * FROM tercero WHERE cod_tipo ='P' ORDER BY nom_ter", "t", mdlVariable.cn, Nothing)
        Else
            dsTercero = SqlS.f_dsDataSet("SELECT * FROM tercero WHERE cod_tipo ='P' AND UPPER(nom_ter) LIKE '%" & TextoSql(UCase(txtEstadoCuentaCliente.Text)) & "%' ORDER BY nom_ter", "t", mdlVariable.cn, Nothing)
        End If

        With dbgEstadoCuenta
            .DataSource = dsTercero
            .DataMember = "t"
            .Refresh()
        End With
    End Sub
#End Region

#Region "Imprimir Estado de Cuenta"
    ''' <summary>
    ''' Prints the selected tercero's open installments. The client mode reads the cartera view
    ''' (suffix 1 when oculto = "1"); every other mode reads the acreedor view. The report is shown
    ''' modally.
    ''' </summary>
    Private Sub btnImprimirEstadoCuenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImprimirEstadoCuenta.Click
        If mdiContabilidad.blnEstadoCuentaPorCliente Then
            If mdlVariable.oculto = "1" Then
                With frmReporteNet
                    Cursor.Current = Cursors.WaitCursor
                    .Text = "Estado Cuenta por Cliente"
                    With .g_Reporte
                        ' The .rpt file is loaded from the Reportes folder under the application
                        ' directory, so the file must be deployed there.
                        .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_Cuenta_Cliente.rpt")

                        ' Year, month and day of the Hasta date are passed as quoted string
                        ' formulas, for example 2-digit "MM" and "dd" values.
                        .DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text), "yyyy") & "'"
                        .DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text), "MM") & "'"
                        .DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text), "dd") & "'"

                        ' Limits the rows to documents dated between Desde and Hasta (both sent as
                        ' yyyyMMdd), with a positive remaining balance, for the tercero in the
                        ' current list row.
                        .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle1 WHERE fec_encabezado BETWEEN '" & _
                            pg.f_strFormatoFecha(frmCuentaCobrarCuentaPagarFecha.mskDesde.Text, "yyyyMMdd") & "' AND ' " & _
                            pg.f_strFormatoFecha(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text, "yyyyMMdd") & "' AND vlr_cuota - vlr_abono > 0  AND cod_ter ='" & TextoSql(dbgEstadoCuenta.Item("cod_ter_cuenta", dbgEstadoCuenta.CurrentRow.Index).Value) & "'", mdlVariable.g_strConexion))
                    End With

                    Cursor.Current = Cursors.Arrow
                    .ShowDialog()
                End With
            Else
                With frmReporteNet
                    Cursor.Current = Cursors.WaitCursor
                    .Text = "Estado Cuenta por Cliente"
                    With .g_Reporte
                        .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_Cuenta_Cliente.rpt")

                        .DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text), "yyyy") & "'"
                        .DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text), "MM") & "'"
                        .DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text), "dd") & "'"

                        .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle WHERE fec_encabezado BETWEEN '" & _
                            pg.f_strFormatoFecha(frmCuentaCobrarCuentaPagarFecha.mskDesde.Text, "yyyyMMdd") & "' AND ' " & _
                            pg.f_strFormatoFecha(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text, "yyyyMMdd") & "' AND vlr_cuota - vlr_abono > 0  AND cod_ter ='" & TextoSql(dbgEstadoCuenta.Item("cod_ter_cuenta", dbgEstadoCuenta.CurrentRow.Index).Value) & "'", mdlVariable.g_strConexion))
                    End With

                    Cursor.Current = Cursors.Arrow
                    .ShowDialog()
                End With
            End If
        Else
            ' Any mode other than client statement prints the creditor report, using the same
            ' date-range and positive-balance filter on the acreedor view.
            With frmReporteNet
                Cursor.Current = Cursors.WaitCursor
                .Text = "Estado Cuenta por Acreedor"
                With .g_Reporte
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_Cuenta_Acreedor.rpt")

                    .DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text), "yyyy") & "'"
                    .DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text), "MM") & "'"
                    .DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text), "dd") & "'"

                    .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM view_con_acreedor_encabezado_detalle WHERE fec_encabezado BETWEEN '" & _
                        pg.f_strFormatoFecha(frmCuentaCobrarCuentaPagarFecha.mskDesde.Text, "yyyyMMdd") & "' AND ' " & _
                        pg.f_strFormatoFecha(frmCuentaCobrarCuentaPagarFecha.mskHasta.Text, "yyyyMMdd") & "' AND vlr_cuota - vlr_abono > 0  AND cod_ter ='" & TextoSql(dbgEstadoCuenta.Item("cod_ter_cuenta", dbgEstadoCuenta.CurrentRow.Index).Value) & "'", mdlVariable.g_strConexion))
                End With

                Cursor.Current = Cursors.Arrow
                .ShowDialog()
            End With
        End If
    End Sub
#End Region

#Region "Busca Estado de Cuentas Acreedor****************"
    ''' <summary>
    ''' Client-side counterpart of BuscaEstadoCuentaAcreedor, reached from dbgEstadoCuenta_RowEnter
    ''' when cliente is not "0". It picks the cartera view by oculto, and appends the row's unpaid
    ''' installments or empties the grid.
    ''' </summary>
    Private Sub BuscaEstadoCuentadeudor(ByVal intFila As Integer)
        Dim dt, dtb As DataTable

        On Error GoTo L0
        If mdlVariable.oculto = "1" Then
            ' The view name is written in uppercase here. The filter uses the hidden
            ' cod_ter_cuenta cell of row intFila.
            dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_CARTERA_ENCABEZADO_DETALLE1 WHERE cod_ter ='" & TextoSql(dbgEstadoCuenta.Item("cod_ter_cuenta", intFila).Value) & "'", mdlVariable.g_strConexion)

            If dt.Rows.Count > 0 Then
                dtb = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_CARTERA_ENCABEZADO_DETALLE1 WHERE cod_ter ='" & TextoSql(dbgEstadoCuenta.Item("cod_ter_cuenta", intFila).Value) & "' ORDER BY cod_tmc, num_encabezado, num_cuota", mdlVariable.g_strConexion)

                If dtb.Rows.Count > 0 Then
                    Call UbicarEstadoCuentaAcreedor(dtb)
                End If
            Else
                Call GrillaEstadoCuentaAcreedor()
            End If
        Else
            dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_CARTERA_ENCABEZADO_DETALLE WHERE cod_ter ='" & TextoSql(dbgEstadoCuenta.Item("cod_ter_cuenta", intFila).Value) & "'", mdlVariable.g_strConexion)

            If dt.Rows.Count > 0 Then
                dtb = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_CARTERA_ENCABEZADO_DETALLE WHERE cod_ter ='" & TextoSql(dbgEstadoCuenta.Item("cod_ter_cuenta", intFila).Value) & "' ORDER BY cod_tmc, num_encabezado, num_cuota", mdlVariable.g_strConexion)

                If dtb.Rows.Count > 0 Then
                    Call UbicarEstadoCuentaAcreedor(dtb)
                End If
            Else
                Call GrillaEstadoCuentaAcreedor()
            End If
        End If
L0:
        Dim strError As String = ""

        Call pg.f_blnError(strError)
    End Sub
#End Region

End Class
