''' <summary>
''' Collects a from/to date pair in mskDesde and mskHasta and turns it into one Crystal Reports
''' listing of client or creditor balances and movements. The listing is chosen by boolean flags on
''' mdiContabilidad that the opener sets before showing this form. Load adjusts the captions or
''' fills both dates with today, depending on those flags. btnAceptar_Click checks both entries with
''' IsDate, then calls the report method for the first true flag in a fixed order. Each report
''' method loads a .rpt file from the Reportes folder, writes formula fields derived from the dates,
''' binds a DataTable from f_dtDataTable on g_strConexion, and shows frmReporteNet modally. Closing
''' the form sets those flags back to False and disposes it.
''' </summary>
Public Class frmCuentaCobrarCuentaPagarFecha

    ''' <summary>
    ''' Sets the flags this form dispatches on back to False before the form is disposed, so the
    ''' next opening starts with only the flag the opener sets. btnAceptar_Click runs the first true
    ''' flag in its If/ElseIf chain, so a flag left true from an earlier run could take precedence
    ''' over a later selection that comes after it in that chain.
    ''' </summary>
    Private Sub frmCuentaCobrarCuentaPagarFecha_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Client-side flags: the general, aged and trial statements, followed by the movement
        ' flags in the next group.
        mdiContabilidad.blnEstadoDetalladoEdadCliente = False
        mdiContabilidad.blnEstadoGeneralEdadCliente = False
        mdiContabilidad.blnEstadoGeneralCorrienteCliente = False
        mdiContabilidad.blnEstadoDetalladoEdadCliente = False
        mdiContabilidad.blnEstadoPruebaCliente = False
        '-----------------------------------------------
        mdiContabilidad.blnMovimientoClientes = False
        mdiContabilidad.blnMovimientoClientes1 = False
        mdiContabilidad.blnMovimientoDiarioClientes = False
        '-----------------------------------------------
        mdiContabilidad.blnMovimientoPorCliente = False
        '---------------------------------------------

        '--------------------------------------------------------------------------------------
        mdiContabilidad.blnEstadoGeneralCorrienteAcreedor = False
        ' Creditor-side flags, in the same grouping as the client block above: statements first,
        ' then movement flags, then the per-creditor flag.
        mdiContabilidad.blnEstadoGeneralEdadAcreedor = False
        mdiContabilidad.blnEstadoDetalladoEdadAcreedor = False
        mdiContabilidad.blnEstadoPruebaAcreedor = False
        '-----------------------------------------------
        mdiContabilidad.blnMovimientoAcreedores = False
        mdiContabilidad.blnMovimientoAcreedores1 = False
        mdiContabilidad.blnMovimientoDiarioAcreedores = False
        '-----------------------------------------------
        mdiContabilidad.blnMovimientoPorAcreedor = False
        '---------------------------------------------------------------------------------

        Dispose()
    End Sub

    ''' <summary>
    ''' Prepares the dialog in two steps: it puts the button images in place, then sets either the
    ''' captions or the starting dates, depending on which report flag is set.
    ''' </summary>
    Private Sub frmCuentaCobrarCuentaPagarFecha_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' An error from either image lookup in frmImg.img is ignored, so the form still opens
        ' without the button picture. On Error GoTo 0 then restores normal error handling for the
        ' rest of the handler.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")
        On Error GoTo 0

        ' For the movement reports and the client trial statement, the two captions become "Fecha
        ' Desde:" and "Fecha Hasta:", and the masked boxes are left with whatever text they
        ' already hold. For every other flag, including the creditor trial statement, the captions
        ' are untouched and both boxes get today's date.
        If mdiContabilidad.blnMovimientoClientes Or mdiContabilidad.blnMovimientoClientes1 Or mdiContabilidad.blnEstadoPruebaCliente Or mdiContabilidad.blnMovimientoDiarioClientes Or mdiContabilidad.blnMovimientoPorCliente Or mdiContabilidad.blnMovimientoPorAcreedor Or mdiContabilidad.blnMovimientoAcreedores Or mdiContabilidad.blnMovimientoDiarioAcreedores Or mdiContabilidad.blnMovimientoAcreedores1 Then
            lblDesde.Text = "Fecha Desde:"
            lblHasta.Text = "Fecha Hasta:"
        Else
            ' Today's date is written day first, for example day 7 of month 2 becomes 07/02
            ' followed by the four-digit year. The masked boxes are then expected to hold text in
            ' this dd/MM/yyyy form.
            mskDesde.Text = Format(Now(), "dd/MM/yyyy")
            mskHasta.Text = Format(Now(), "dd/MM/yyyy")
        End If
    End Sub
    ''' <summary>
    ''' Nothing is run until both boxes pass IsDate. On a bad entry a message is shown, focus moves
    ''' to the failing box and the handler exits, so the form stays open. After a report runs, the
    ''' form closes, which clears the flags through FormClosed.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' IsDate and the later CDate calls both read the text with the current culture. A value
        ' accepted here is therefore converted the same way in every report method. mskDesde is
        ' checked before mskHasta, so when both are wrong the focus goes to mskDesde.
        If Not IsDate(mskDesde.Text) Then
            MsgBox("Ingrese un formato de fecha correcto (dd/mm/aaaa). ", vbInformation + vbOKOnly, g_strApp)
            mskDesde.Focus()
            Exit Sub
        ElseIf Not IsDate(mskHasta.Text) Then
            MsgBox("Ingrese un formato de fecha correcto (dd/mm/aaaa). ", vbInformation + vbOKOnly, g_strApp)
            mskHasta.Focus()
            Exit Sub
        End If
        '----------------------------------------------------------------
        If mdiContabilidad.blnEstadoGeneralCorrienteCliente = True Then
            Estado_General_Corriente_Cliente()
        ElseIf mdiContabilidad.blnEstadoGeneralCorrienteAcreedor = True Then
            Estado_General_Corriente_Acreedor()
        ElseIf mdiContabilidad.blnEstadoGeneralEdadCliente = True Then
            Estado_General_Edad_Cliente()
        ElseIf mdiContabilidad.blnEstadoGeneralEdadAcreedor = True Then
            Estado_General_Edad_Acreedor()
        ElseIf mdiContabilidad.blnEstadoDetalladoEdadCliente = True Then
            Estado_Detallado_Edad_Cliente()
        ElseIf mdiContabilidad.blnEstadoDetalladoEdadAcreedor = True Then
            Estado_Detallado_Edad_Acreedor()
        ElseIf mdiContabilidad.blnEstadoPruebaCliente = True Then
            Estado_Prueba_Cliente()
        ElseIf mdiContabilidad.blnEstadoPruebaAcreedor = True Then
            Estado_Prueba_Acreedor()
        ElseIf mdiContabilidad.blnMovimientoClientes = True Then
            Movimiento_Clientes()
        ElseIf mdiContabilidad.blnMovimientoAcreedores = True Then
            Movimiento_Acreedores()
        ElseIf mdiContabilidad.blnMovimientoPorCliente = True Then
            ' blnMovimientoPorCliente and blnMovimientoClientes1 both lead to
            ' Movimiento_Clientes1. In the same way, blnMovimientoPorAcreedor and
            ' blnMovimientoAcreedores1 both lead to Movimiento_Acreedores1.
            Movimiento_Clientes1()
        ElseIf mdiContabilidad.blnMovimientoPorAcreedor = True Then
            Movimiento_Acreedores1()
        ElseIf mdiContabilidad.blnMovimientoClientes1 = True Then
            Movimiento_Clientes1()
        ElseIf mdiContabilidad.blnMovimientoAcreedores1 = True Then
            Movimiento_Acreedores1()
        ElseIf mdiContabilidad.blnMovimientoDiarioClientes = True Then
            Movimiento_Diario_Clientes()

        ElseIf mdiContabilidad.blnMovimientoDiarioAcreedores = True Then
            Movimiento_Diario_Acreedores()
        ElseIf mdiContabilidad.blnEstadoCuentaPorCliente = True Then
            ' The two account-statement flags build no report here. Instead they open
            ' frmCuentaCobrarCuentaPagar as a modal dialog, and this form waits until that dialog
            ' closes.
            frmCuentaCobrarCuentaPagar.ShowDialog()
        ElseIf mdiContabilidad.blnEstadoCuentaPorAcreedor = True Then
            frmCuentaCobrarCuentaPagar.ShowDialog()
            Me.Close()
        End If
        ' Because each report method ends with a blocking ShowDialog, this Close runs only after
        ' the report viewer is dismissed. FormClosed then resets the flags.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Client movement report filtered on fec_abono, the payment date, where Movimiento_Clientes
    ''' filters on fec_encabezado. It sets the Ano, Mes and Dia fields from mskHasta and the
    ''' FechaDesde and FechaHasta fields from both boxes before binding the rows.
    ''' </summary>
    Private Sub Movimiento_Clientes1()
        Dim I_Rptmovimiento_clientes As frmReporteNet
        Dim Rptmovimiento_clientes As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The bar only ever shows 0 and 50, with nothing in between: it is made visible at 0
        ' before the load and set to 50 and hidden before the viewer opens.
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_clientes = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptmovimiento_clientes.Text = "Movimiento de Clientes"
        ' The report is loaded into the viewer's own g_Reporte document rather than into a new
        ' one. That is how the viewer gets the data without being handed anything else.
        Rptmovimiento_clientes = I_Rptmovimiento_clientes.g_Reporte

        ' The .rpt path is built from the application's install directory plus the Reportes
        ' subfolder, so the file has to sit next to the executable.
        Rptmovimiento_clientes.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Movimiento_Clientes1.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' Each date part goes in as a quoted Crystal string literal taken from mskHasta. For day 7
        ' of month 2, Mes gets '02' and Dia gets '07', and Ano gets the four-digit year in quotes.
        Rptmovimiento_clientes.DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptmovimiento_clientes.DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptmovimiento_clientes.DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"
        ' The MMM pattern writes the abbreviated month name of the current culture. The result is
        ' also wrapped in single quotes, so the report receives a display string rather than a
        ' date value.
        Rptmovimiento_clientes.DataDefinition.FormulaFields("FechaDesde").Text = "'" & Format(CDate(mskDesde.Text), "dd/MMM/yyyy") & "'"
        Rptmovimiento_clientes.DataDefinition.FormulaFields("FechaHasta").Text = "'" & Format(CDate(mskHasta.Text), "dd/MMM/yyyy") & "'"
        ' When oculto equals "1", the view whose name ends in 1 is queried; otherwise the view
        ' without that suffix is. Both branches use the same fec_abono range taken from the two
        ' boxes.
        If oculto = "1" Then
            Rptmovimiento_clientes.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle1 WHERE fec_abono BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))
        Else
            Rptmovimiento_clientes.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle WHERE fec_abono BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))
        End If

        ' Setting the local variable to Nothing only drops this method's reference. The loaded
        ' document stays reachable through g_Reporte on the viewer, which is what ShowDialog
        ' displays.
        Rptmovimiento_clientes = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_clientes.ShowDialog()
        I_Rptmovimiento_clientes = Nothing
    End Sub
    ''' <summary>
    ''' Daily client movement report. It sets the same five formula fields as the other movement
    ''' reports, but selects rows by fec_encabezado between the two dates.
    ''' </summary>
    Private Sub Movimiento_Diario_Clientes()
        Dim I_Rptmovimiento_Diario_clientes As frmReporteNet
        Dim Rptmovimiento_Diario_clientes As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_Diario_clientes = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptmovimiento_Diario_clientes.Text = "Movimiento Diario de Clientes"
        Rptmovimiento_Diario_clientes = I_Rptmovimiento_Diario_clientes.g_Reporte

        Rptmovimiento_Diario_clientes.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Movimiento_Diario_Clientes.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Rptmovimiento_Diario_clientes.DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptmovimiento_Diario_clientes.DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptmovimiento_Diario_clientes.DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"
        Rptmovimiento_Diario_clientes.DataDefinition.FormulaFields("FechaDesde").Text = "'" & Format(CDate(mskDesde.Text), "dd/MMM/yyyy") & "'"
        Rptmovimiento_Diario_clientes.DataDefinition.FormulaFields("FechaHasta").Text = "'" & Format(CDate(mskHasta.Text), "dd/MMM/yyyy") & "'"
        If oculto = "1" Then
            ' Unlike Movimiento_Clientes1, this query filters on fec_encabezado, the document
            ' date, not on fec_abono. The oculto switch between the two views works the same way.
            Rptmovimiento_Diario_clientes.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle1 WHERE fec_encabezado BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))
        Else
            Rptmovimiento_Diario_clientes.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle WHERE fec_encabezado BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))
        End If

        Rptmovimiento_Diario_clientes = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_Diario_clientes.ShowDialog()
        I_Rptmovimiento_Diario_clientes = Nothing
    End Sub
    'ESTADO GENERAL corriente de clientes
    Private Sub Estado_General_Corriente_Cliente()
        ' Current general statement for clients. It uses only mskHasta, as the cutoff date, and
        ' takes every row up to that date whatever mskDesde holds.
        Dim I_Rptestado_general_corriente_cliente As frmReporteNet
        Dim Rptestado_general_corriente_cliente As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptestado_general_corriente_cliente = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptestado_general_corriente_cliente.Text = "Estado General Corriente de Clientes"
        Rptestado_general_corriente_cliente = I_Rptestado_general_corriente_cliente.g_Reporte

        Rptestado_general_corriente_cliente.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_General_Corriente_Cliente.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Rptestado_general_corriente_cliente.DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptestado_general_corriente_cliente.DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptestado_general_corriente_cliente.DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"
        ' FechaCorte is a Crystal date expression built from mskHasta, the field labelled "Fecha
        ' Corte" for this report, which also cuts the rows below. An entry of day 7,
        ' month 2 becomes date( with the four-digit year, then 02 and 07.
        Rptestado_general_corriente_cliente.DataDefinition.FormulaFields("FechaCorte").Text = "date(" & Format(CDate(mskHasta.Text), "yyyy,MM,dd") & ")"
        If oculto = "1" Then
            ' The query has only an upper bound, so every row with fec_encabezado at or before the
            ' cutoff is included. This holds whether or not oculto selects the view ending in 1.
            Rptestado_general_corriente_cliente.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle1 WHERE fec_encabezado <= '" & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))
        Else
            Rptestado_general_corriente_cliente.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle WHERE fec_encabezado <= '" & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))
        End If


        Rptestado_general_corriente_cliente = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptestado_general_corriente_cliente.ShowDialog()
        I_Rptestado_general_corriente_cliente = Nothing
    End Sub
    'ESTADO GENERAL POR EDADES de clientes
    Private Sub Estado_General_Edad_Cliente()
        ' General statement for clients by age. Only FechaCorte goes to the report, yet the rows
        ' are still restricted to the range from mskDesde to mskHasta and to rows with an open
        ' balance.
        Dim I_Rptestado_general_edad_cliente As frmReporteNet
        Dim Rptestado_general_edad_cliente As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptestado_general_edad_cliente = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptestado_general_edad_cliente.Text = "Estado General por Edades de Clientes"
        Rptestado_general_edad_cliente = I_Rptestado_general_edad_cliente.g_Reporte

        Rptestado_general_edad_cliente.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_General_Edad_Cliente.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' Unlike the current statement, no Ano, Mes or Dia fields are set here. FechaCorte, built
        ' from mskHasta, is the only formula value this report receives.
        Rptestado_general_edad_cliente.DataDefinition.FormulaFields("FechaCorte").Text = "date(" & Format(CDate(mskHasta.Text), "yyyy,MM,dd") & ")"
        If oculto = "1" Then
            ' Only rows where vlr_cuota minus vlr_abono is above zero are kept. For example, a
            ' cuota of 100000 with 100000 paid gives 0 and is dropped, while 60000 paid leaves
            ' 40000 and is kept.
            Rptestado_general_edad_cliente.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle1 WHERE fec_encabezado BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "' and vlr_cuota - vlr_abono > 0", g_strConexion))
        Else
            Rptestado_general_edad_cliente.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle WHERE fec_encabezado BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "' and vlr_cuota - vlr_abono > 0", g_strConexion))
        End If

        Rptestado_general_edad_cliente = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptestado_general_edad_cliente.ShowDialog()
        I_Rptestado_general_edad_cliente = Nothing
    End Sub
    'ESTADO DETALLADO POR EDADES de clientes
    Private Sub Estado_Detallado_Edad_Cliente()
        ' Detailed statement for clients by age. It has the same shape as the general aged report,
        ' but uses a higher balance threshold, so rows with small leftover amounts are left out.
        Dim I_Rptestado_detallado_edad_cliente As frmReporteNet
        Dim Rptestado_detallado_edad_cliente As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptestado_detallado_edad_cliente = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptestado_detallado_edad_cliente.Text = "Estado Datallado por Edades de Clientes"
        Rptestado_detallado_edad_cliente = I_Rptestado_detallado_edad_cliente.g_Reporte
        Rptestado_detallado_edad_cliente.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_Detallado_Edad_Cliente.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Rptestado_detallado_edad_cliente.DataDefinition.FormulaFields("FechaCorte").Text = "date(" & Format(CDate(mskHasta.Text), "yyyy,MM,dd") & ")"
        If oculto = "1" Then
            ' The balance must exceed 5000. A row with vlr_cuota 50000 and vlr_abono 45000 leaves
            ' exactly 5000 and is excluded, while vlr_abono 44999 leaves 5001 and is included.
            Rptestado_detallado_edad_cliente.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle1 WHERE fec_encabezado BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "' and vlr_cuota - vlr_abono > 5000", g_strConexion))
        Else
            Rptestado_detallado_edad_cliente.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle WHERE fec_encabezado BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "' and vlr_cuota - vlr_abono > 5000", g_strConexion))
        End If

        Rptestado_detallado_edad_cliente = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptestado_detallado_edad_cliente.ShowDialog()
        I_Rptestado_detallado_edad_cliente = Nothing
    End Sub
    'ESTADO PRUEBA de clientes
    Private Sub Estado_Prueba_Cliente()
        ' Client trial statement. It fills eight formula fields from the two boxes but loads every
        ' row of the chosen view, so the entered dates reach only the report's own formulas.
        Dim I_Rptestado_prueba_cliente As frmReporteNet
        Dim Rptestado_prueba_cliente As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptestado_prueba_cliente = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptestado_prueba_cliente.Text = "Estado General Corriente de Clientes"
        Rptestado_prueba_cliente = I_Rptestado_prueba_cliente.g_Reporte

        Rptestado_prueba_cliente.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_Prueba_Cliente.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Rptestado_prueba_cliente.DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptestado_prueba_cliente.DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptestado_prueba_cliente.DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"
        Rptestado_prueba_cliente.DataDefinition.FormulaFields("FechaDesde").Text = "'" & Format(CDate(mskDesde.Text), "dd/MMM/yyyy") & "'"
        Rptestado_prueba_cliente.DataDefinition.FormulaFields("FechaHasta").Text = "'" & Format(CDate(mskHasta.Text), "dd/MMM/yyyy") & "'"
        ' Ano1, Mes1 and Dia1 receive exactly the same values as Ano, Mes and Dia, all taken from
        ' mskHasta.
        Rptestado_prueba_cliente.DataDefinition.FormulaFields("Ano1").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptestado_prueba_cliente.DataDefinition.FormulaFields("Mes1").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptestado_prueba_cliente.DataDefinition.FormulaFields("Dia1").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"
        If oculto = "1" Then
            ' No WHERE clause is used: the whole view is bound, and only oculto decides which of
            ' the two views that is.
            Rptestado_prueba_cliente.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle1 ", g_strConexion))
        Else
            Rptestado_prueba_cliente.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle ", g_strConexion))
        End If

        Rptestado_prueba_cliente = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptestado_prueba_cliente.ShowDialog()
        I_Rptestado_prueba_cliente = Nothing
    End Sub
    'MOVIMIENTO de clientes
    Private Sub Movimiento_Clientes()
        ' Client movement report selected by fec_encabezado between the two dates. Apart from that
        ' column, it follows the same steps as Movimiento_Clientes1, with a different .rpt file.
        Dim I_Rptmovimiento_clientes As frmReporteNet
        Dim Rptmovimiento_clientes As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_clientes = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptmovimiento_clientes.Text = "Movimiento de Clientes"
        Rptmovimiento_clientes = I_Rptmovimiento_clientes.g_Reporte

        Rptmovimiento_clientes.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Movimiento_Clientes.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Rptmovimiento_clientes.DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptmovimiento_clientes.DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptmovimiento_clientes.DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"
        Rptmovimiento_clientes.DataDefinition.FormulaFields("FechaDesde").Text = "'" & Format(CDate(mskDesde.Text), "dd/MMM/yyyy") & "'"
        Rptmovimiento_clientes.DataDefinition.FormulaFields("FechaHasta").Text = "'" & Format(CDate(mskHasta.Text), "dd/MMM/yyyy") & "'"
        If oculto = "1" Then
            ' This report filters on fec_encabezado, while Movimiento_Clientes1 filters on
            ' fec_abono. Otherwise the two methods differ only in the loaded .rpt file.
            Rptmovimiento_clientes.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle1 WHERE fec_encabezado BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))
        Else
            Rptmovimiento_clientes.SetDataSource(f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle WHERE fec_encabezado BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))
        End If

        Rptmovimiento_clientes = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_clientes.ShowDialog()
        I_Rptmovimiento_clientes = Nothing
    End Sub

    ''' <summary>
    ''' Creditor movement report filtered on fec_abono. It sets the same five formula fields as the
    ''' client movement reports.
    ''' </summary>
    Private Sub Movimiento_Acreedores1()
        Dim I_Rptmovimiento_acreedores As frmReporteNet
        Dim Rptmovimiento_acreedores As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_acreedores = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptmovimiento_acreedores.Text = "Movimiento de Acreedores"
        Rptmovimiento_acreedores = I_Rptmovimiento_acreedores.g_Reporte
        Rptmovimiento_acreedores.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Movimiento_Acreedores1.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Rptmovimiento_acreedores.DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptmovimiento_acreedores.DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptmovimiento_acreedores.DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"
        Rptmovimiento_acreedores.DataDefinition.FormulaFields("FechaDesde").Text = "'" & Format(CDate(mskDesde.Text), "dd/MMM/yyyy") & "'"
        Rptmovimiento_acreedores.DataDefinition.FormulaFields("FechaHasta").Text = "'" & Format(CDate(mskHasta.Text), "dd/MMM/yyyy") & "'"

        ' Creditor reports query only view_con_acreedor_encabezado_detalle, with no oculto branch,
        ' so this query does not depend on oculto.
        Rptmovimiento_acreedores.SetDataSource(f_dtDataTable("SELECT * FROM view_con_acreedor_encabezado_detalle WHERE fec_abono BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))

        Rptmovimiento_acreedores = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_acreedores.ShowDialog()
        I_Rptmovimiento_acreedores = Nothing
    End Sub
    ''' <summary>
    ''' Daily creditor movement report. It loads Con_Movimiento_Diario_Acreedor.rpt but binds rows
    ''' with the same fec_abono range query as the other two creditor movement methods.
    ''' </summary>
    Private Sub Movimiento_Diario_Acreedores()
        Dim I_Rptmovimiento_Diario_acreedores As frmReporteNet
        Dim Rptmovimiento_Diario_acreedores As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_Diario_acreedores = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptmovimiento_Diario_acreedores.Text = "Movimiento Diario de Acreedores"
        Rptmovimiento_Diario_acreedores = I_Rptmovimiento_Diario_acreedores.g_Reporte
        Rptmovimiento_Diario_acreedores.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Movimiento_Diario_Acreedor.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Rptmovimiento_Diario_acreedores.DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptmovimiento_Diario_acreedores.DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptmovimiento_Diario_acreedores.DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"
        Rptmovimiento_Diario_acreedores.DataDefinition.FormulaFields("FechaDesde").Text = "'" & Format(CDate(mskDesde.Text), "dd/MMM/yyyy") & "'"
        Rptmovimiento_Diario_acreedores.DataDefinition.FormulaFields("FechaHasta").Text = "'" & Format(CDate(mskHasta.Text), "dd/MMM/yyyy") & "'"

        ' The row filter is fec_abono between the two entered dates. That makes it identical to
        ' the query in Movimiento_Acreedores and Movimiento_Acreedores1.
        Rptmovimiento_Diario_acreedores.SetDataSource(f_dtDataTable("SELECT * FROM view_con_acreedor_encabezado_detalle WHERE fec_abono BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))
        Rptmovimiento_Diario_acreedores = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_Diario_acreedores.ShowDialog()
        I_Rptmovimiento_Diario_acreedores = Nothing
    End Sub
    'ESTADO GENERAL corriente de acreedores
    Private Sub Estado_General_Corriente_Acreedor()
        ' Current general statement for creditors. It mirrors the client version, with the same
        ' Ano, Mes, Dia and FechaCorte fields and rows up to mskHasta, but without the oculto view
        ' switch.
        Dim I_Rptestado_general_corriente_acreedor As frmReporteNet
        Dim Rptestado_general_corriente_acreedor As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptestado_general_corriente_acreedor = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptestado_general_corriente_acreedor.Text = "Estado General Corriente de Acreedores"
        Rptestado_general_corriente_acreedor = I_Rptestado_general_corriente_acreedor.g_Reporte

        Rptestado_general_corriente_acreedor.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_General_Corriente_Acreedor.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Rptestado_general_corriente_acreedor.DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptestado_general_corriente_acreedor.DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptestado_general_corriente_acreedor.DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"
        ' FechaCorte is taken from mskHasta, the same date the row limit below uses.
        Rptestado_general_corriente_acreedor.DataDefinition.FormulaFields("FechaCorte").Text = "date(" & Format(CDate(mskHasta.Text), "yyyy,MM,dd") & ")"

        ' Only an upper bound on fec_encabezado is applied, so mskDesde has no effect on this
        ' report's rows.
        Rptestado_general_corriente_acreedor.SetDataSource(f_dtDataTable("SELECT * FROM view_con_acreedor_encabezado_detalle WHERE fec_encabezado <='" & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))

        Rptestado_general_corriente_acreedor = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptestado_general_corriente_acreedor.ShowDialog()
        I_Rptestado_general_corriente_acreedor = Nothing
    End Sub

    ''' <summary>
    ''' General statement for creditors by age. Unlike the client aged report, it has no lower date
    ''' bound: rows run up to mskHasta and must have an open balance.
    ''' </summary>
    Private Sub Estado_General_Edad_Acreedor()
        Dim I_Rptestado_general_edad_acreedor As frmReporteNet
        Dim Rptestado_general_edad_acreedor As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptestado_general_edad_acreedor = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptestado_general_edad_acreedor.Text = "Estado General por Edades de Acreedores"
        Rptestado_general_edad_acreedor = I_Rptestado_general_edad_acreedor.g_Reporte

        Rptestado_general_edad_acreedor.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_General_Edad_Acreedor.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' FechaCorte is taken from mskHasta here, the same date the row limit uses.
        Rptestado_general_edad_acreedor.DataDefinition.FormulaFields("FechaCorte").Text = "date(" & Format(CDate(mskHasta.Text), "yyyy,MM,dd") & ")"

        ' A row is kept when fec_encabezado is on or before the cutoff and vlr_cuota minus
        ' vlr_abono is above zero. For example, 80000 owed with 30000 paid leaves 50000 and
        ' passes.
        Rptestado_general_edad_acreedor.SetDataSource(f_dtDataTable("SELECT * FROM view_con_acreedor_encabezado_detalle WHERE fec_encabezado <='" & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "' AND vlr_cuota - vlr_abono > 0", g_strConexion))

        Rptestado_general_edad_acreedor = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptestado_general_edad_acreedor.ShowDialog()
        I_Rptestado_general_edad_acreedor = Nothing
    End Sub
    Private Sub Estado_Detallado_Edad_Acreedor()
        ' Detailed statement for creditors by age. It uses the same row set as the general
        ' creditor aged report; only the .rpt file and the window title differ.
        Dim I_Rptestado_detallado_edad_acreedor As frmReporteNet
        Dim Rptestado_detallado_edad_acreedor As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------

        I_Rptestado_detallado_edad_acreedor = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptestado_detallado_edad_acreedor.Text = "Estado Datallado por Edades de Acreedor"
        Rptestado_detallado_edad_acreedor = I_Rptestado_detallado_edad_acreedor.g_Reporte

        Rptestado_detallado_edad_acreedor.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_Detallado_Edad_Acreedor.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' FechaCorte is taken from mskHasta, which also limits the rows below.
        Rptestado_detallado_edad_acreedor.DataDefinition.FormulaFields("FechaCorte").Text = "date(" & Format(CDate(mskHasta.Text), "yyyy,MM,dd") & ")"

        ' The query text matches Estado_General_Edad_Acreedor, including the zero threshold. It
        ' has no 5000 minimum like the client detailed report.
        Rptestado_detallado_edad_acreedor.SetDataSource(f_dtDataTable("SELECT * FROM view_con_acreedor_encabezado_detalle WHERE fec_encabezado <='" & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "' AND vlr_cuota - vlr_abono > 0", g_strConexion))

        Rptestado_detallado_edad_acreedor = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptestado_detallado_edad_acreedor.ShowDialog()
        I_Rptestado_detallado_edad_acreedor = Nothing

    End Sub
    Private Sub Estado_Prueba_Acreedor()
        ' Creditor trial statement. It fills the same eight formula fields as the client trial
        ' statement and binds the whole creditor view without a date filter.
        Dim I_Rptestado_prueba_acreedor As frmReporteNet
        Dim Rptestado_prueba_acreedor As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptestado_prueba_acreedor = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptestado_prueba_acreedor.Text = "Estado de Prueba de Acreedor"
        Rptestado_prueba_acreedor = I_Rptestado_prueba_acreedor.g_Reporte

        Rptestado_prueba_acreedor.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Estado_Prueba_Acreedor.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Rptestado_prueba_acreedor.DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptestado_prueba_acreedor.DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptestado_prueba_acreedor.DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"
        Rptestado_prueba_acreedor.DataDefinition.FormulaFields("FechaDesde").Text = "'" & Format(CDate(mskDesde.Text), "dd/MMM/yyyy") & "'"
        Rptestado_prueba_acreedor.DataDefinition.FormulaFields("FechaHasta").Text = "'" & Format(CDate(mskHasta.Text), "dd/MMM/yyyy") & "'"
        Rptestado_prueba_acreedor.DataDefinition.FormulaFields("Ano1").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptestado_prueba_acreedor.DataDefinition.FormulaFields("Mes1").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptestado_prueba_acreedor.DataDefinition.FormulaFields("Dia1").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"

        ' Every row of the creditor view is bound. The entered dates affect only the values
        ' written into the formula fields above.
        Rptestado_prueba_acreedor.SetDataSource(f_dtDataTable("SELECT * FROM view_con_acreedor_encabezado_detalle ", g_strConexion))

        Rptestado_prueba_acreedor = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptestado_prueba_acreedor.ShowDialog()
        I_Rptestado_prueba_acreedor = Nothing
    End Sub
    Private Sub Movimiento_Acreedores()
        ' Creditor movement report. It fills the five standard formula fields and binds rows whose
        ' fec_abono lies between the two entered dates.
        Dim I_Rptmovimiento_acreedores As frmReporteNet
        Dim Rptmovimiento_acreedores As CrystalDecisions.CrystalReports.Engine.ReportDocument
        pgb.Maximum = 50
        pgb.Value = 0
        pgb.Visible = True
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_acreedores = frmReporteNet
        Cursor.Current = Cursors.WaitCursor
        I_Rptmovimiento_acreedores.Text = "Movimiento de Acreedores"
        Rptmovimiento_acreedores = I_Rptmovimiento_acreedores.g_Reporte
        Rptmovimiento_acreedores.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Movimiento_Acreedores.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Rptmovimiento_acreedores.DataDefinition.FormulaFields("Ano").Text = "'" & Format(CDate(mskHasta.Text), "yyyy") & "'"
        Rptmovimiento_acreedores.DataDefinition.FormulaFields("Mes").Text = "'" & Format(CDate(mskHasta.Text), "MM") & "'"
        Rptmovimiento_acreedores.DataDefinition.FormulaFields("Dia").Text = "'" & Format(CDate(mskHasta.Text), "dd") & "'"
        Rptmovimiento_acreedores.DataDefinition.FormulaFields("FechaDesde").Text = "'" & Format(CDate(mskDesde.Text), "dd/MMM/yyyy") & "'"
        Rptmovimiento_acreedores.DataDefinition.FormulaFields("FechaHasta").Text = "'" & Format(CDate(mskHasta.Text), "dd/MMM/yyyy") & "'"

        ' Same query as Movimiento_Acreedores1 and Movimiento_Diario_Acreedores, so these three
        ' creditor methods differ only in the .rpt file loaded and the window title.
        Rptmovimiento_acreedores.SetDataSource(f_dtDataTable("SELECT * FROM view_con_acreedor_encabezado_detalle WHERE fec_abono BETWEEN '" & f_strFormatoFecha(mskDesde.Text, "yyyyMMdd") & "' AND ' " & f_strFormatoFecha(mskHasta.Text, "yyyyMMdd") & "'", g_strConexion))
        Rptmovimiento_acreedores = Nothing
        Cursor.Current = Cursors.Arrow
        pgb.Value = 50
        pgb.Visible = False
        '-------------------------------------------------------------------------------------------
        I_Rptmovimiento_acreedores.ShowDialog()
        I_Rptmovimiento_acreedores = Nothing
    End Sub

    Private Sub mskHasta_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskHasta.MaskInputRejected

    End Sub
End Class
