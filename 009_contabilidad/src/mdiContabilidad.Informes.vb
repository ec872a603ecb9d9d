' Handles the report entries of the main window's menus. Most handlers set one global or dialog
' flag and then open a shared selector dialog modally, and that dialog branches on the flag to
' choose which report to produce. Yearly balances and legal books go through frmSeleccionarAno,
' month-range balances through frmSelAnoContraloria, and receivables and payables through the date
' dialogs. Year selectors are preceded by LimpiarSeleccionAno, so only the chosen flag is True
' when the dialog reads it. The page-numbering and directory handlers build their data themselves,
' load a Crystal Reports file from the Reportes folder beside the executable, and show it in
' frmReporteNet.
Partial Public Class mdiContabilidad

    ''' <summary>
    ''' Clears the flags the year selectors branch on, so that a flag a report left set (some branches of
    ''' frmSeleccionarAno do not clear theirs) does not take the place of the report chosen now.
    ''' </summary>
    Private Sub LimpiarSeleccionAno()
        ' Only these module-level flags are reset. blnImpBalanceGralPru, the receivables and
        ' payables flags, and flags held on the dialogs themselves, such as
        ' frmSeleccionarAno.blnImpBalanceGralRes, keep whatever value they had.
        blnConciliacionCheque = False : blnLibroMayorBalances = False : blnBalanceGeneralRes = False
        blnLibroDiarioF1 = False : blnLibroDiarioF2 = False : blnBalanceGComparativo = False : blnnotas = False
        blnBalancePConsolidado = False : blnBalanceCuadre = False : blnLibDiaMayorizado = False
        blnpresupuesto = False : blnplancontable = False : blnBalanceGeneralVeri = False
        blnBalancePrueba = False : blnBalanceGeneral = False : blnEstadoPG = False : blnCGNChip = False : blnbalanceniif = False
    End Sub

    ' ---- Balances and legal books by year and month (frmSeleccionarAno) ----

    Private Sub tsmBalanceGeneralComparativo_Click(sender As Object, e As EventArgs) Handles tsmBalanceGeneralComparativo.Click
        ' The order is clear, then set exactly one flag, then show. ShowDialog blocks until the
        ' selector closes, so the flag stays set for as long as the dialog may read it.
        LimpiarSeleccionAno()
        blnBalanceGComparativo = True
        frmSeleccionarAno.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same pattern as the comparative balance, with the consolidated flag as the only one set.
    ''' </summary>
    Private Sub tsmBalanceGeneralConsolidado_Click(sender As Object, e As EventArgs) Handles tsmBalanceGeneralConsolidado.Click
        LimpiarSeleccionAno()
        blnBalancePConsolidado = True
        frmSeleccionarAno.ShowDialog()
    End Sub

    Private Sub tsmBalanceVerificacionCuadre_Click(sender As Object, e As EventArgs) Handles tsmBalanceVerificacionCuadre.Click
        LimpiarSeleccionAno()
        blnBalanceCuadre = True
        frmSeleccionarAno.ShowDialog()
    End Sub

    Private Sub tsmLibroMayoryBalances_Click(sender As Object, e As EventArgs) Handles tsmLibroMayoryBalances.Click
        LimpiarSeleccionAno()
        blnLibroMayorBalances = True
        frmSeleccionarAno.ShowDialog()
    End Sub

    Private Sub tsmLibroDiarioF1_Click(sender As Object, e As EventArgs) Handles tsmLibroDiarioF1.Click
        LimpiarSeleccionAno()
        blnLibroDiarioF1 = True
        frmSeleccionarAno.ShowDialog()
    End Sub

    Private Sub tsmLibroDiarioF2_Click(sender As Object, e As EventArgs) Handles tsmLibroDiarioF2.Click
        LimpiarSeleccionAno()
        blnLibroDiarioF2 = True
        frmSeleccionarAno.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same clear-set-show pattern, for the mayorized journal.
    ''' </summary>
    Private Sub tsmLibroDiarioMayorizado_Click(sender As Object, e As EventArgs) Handles tsmLibroDiarioMayorizado.Click
        LimpiarSeleccionAno()
        blnLibDiaMayorizado = True
        frmSeleccionarAno.ShowDialog()
    End Sub

    ''' <summary>
    ''' The numbered sheets for the legal books (Libros Cámara de Comercio): one sheet a number, from the first to the
    ''' last number the user gives, with the entity's name and NIT, in the report window as the books print.
    ''' </summary>
    Private Sub tsmNumerarHojas_Click(sender As Object, e As EventArgs) Handles tsmNumerarHojas.Click
        ' InputBox returns an empty string when the user cancels, so an empty answer leaves
        ' without a message. The last sheet's prompt offers the first number as its default.
        Dim strDesde As String = InputBox("Digite el número de la primera hoja.", "Numerar Hojas", "1")
        If strDesde = "" Then Exit Sub
        Dim strHasta As String = InputBox("Digite el número de la última hoja.", "Numerar Hojas", strDesde)
        If strHasta = "" Then Exit Sub
        ' OrElse stops at the first failing test, so CInt only runs once both strings are numeric.
        ' For example, "5" then "3" is rejected, and "1" then "3" passes. IsNumeric also accepts
        ' decimals: CInt turns "2.7" into 3.
        If Not IsNumeric(strDesde) OrElse Not IsNumeric(strHasta) OrElse CInt(strDesde) < 1 OrElse CInt(strHasta) < CInt(strDesde) Then
            MsgBox("Digite los números de la primera y la última hoja: la última no puede ser menor que la primera.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        ' The report gets one row per sheet in a single Integer column, num_hoja. A range from 3
        ' to 5 gives three rows: 3, 4 and 5.
        Dim dtHojas As New DataTable("t")
        dtHojas.Columns.Add("num_hoja", GetType(Integer))
        For intHoja As Integer = CInt(strDesde) To CInt(strHasta)
            dtHojas.Rows.Add(intHoja)
        Next
        With frmReporteNet
            .Text = "Numerar Hojas"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Numerar_Hojas.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                ' Formula fields hold formula text, so the upper-cased name and NIT are wrapped in
                ' single quotes to become string literals in the report.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                ' The formulas are set before the data source and before ShowDialog, so the first
                ' render already shows the entity data.
                .SetDataSource(dtHojas)
            End With
            .ShowDialog()
        End With
    End Sub

    ' ---- Balances over a month range (frmSelAnoContraloria) ----

    ''' <summary>The trial balance's flag is set before the selector is created: its New enables the level and third-party choices.</summary>
    Private Sub tsmBalancePrueba_Click(sender As Object, e As EventArgs) Handles tsmBalancePrueba.Click
        LimpiarSeleccionAno()
        blnBalancePrueba = True
        ' blnImpBalanceGralPru is also set here. LimpiarSeleccionAno does not reset it, so it
        ' stays True after this report until other code clears it.
        blnImpBalanceGralPru = True
        frmSelAnoContraloria.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same selector as the trial balance. Only blnBalanceGeneral is set, so the selector's New
    ''' does not enable the trial balance's choices.
    ''' </summary>
    Private Sub tsmBalanceGeneral_Click(sender As Object, e As EventArgs) Handles tsmBalanceGeneral.Click
        LimpiarSeleccionAno()
        blnBalanceGeneral = True
        frmSelAnoContraloria.ShowDialog()
    End Sub

    Private Sub tsmEstadoPerdidaGanaciasConsilidado_Click(sender As Object, e As EventArgs) Handles tsmEstadoPerdidaGanaciasConsilidado.Click
        LimpiarSeleccionAno()
        blnEstadoPG = True
        frmSelAnoContraloria.ShowDialog()
    End Sub

    ' ---- Listings ----

    Private Sub tsmComprabanteDiario_Click(sender As Object, e As EventArgs) Handles tsmComprabanteDiario.Click
        ' frmRangos serves several listings. The field set on its default instance before
        ' ShowDialog tells it which one to produce. These handlers do not clear the other
        ' frmRangos flags.
        frmRangos.blnImpCompDiario = True
        frmRangos.ShowDialog()
    End Sub

    Private Sub tsmEstadoCajaBancos_Click(sender As Object, e As EventArgs) Handles tsmEstadoCajaBancos.Click
        frmRangos.blnEstadoCajaBancos = True
        frmRangos.ShowDialog()
    End Sub

    ''' <summary>
    ''' No flag is set. This dialog has a single listing of its own.
    ''' </summary>
    Private Sub ListadoDeDocumentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoDeDocumentosToolStripMenuItem.Click
        frmRangosListado.ShowDialog()
    End Sub

    Private Sub tsmListadoMovimientosCuentaTerceros_Click(sender As Object, e As EventArgs) Handles tsmListadoMovimientosCuentaTerceros.Click
        ' The movement listing has its own range dialog, told what to print by its own field.
        frmRangosMovCuenta.blnImpListadoMovCuenta = True
        frmRangosMovCuenta.ShowDialog()
    End Sub

    ''' <summary>The chart of accounts of the working year, printed as the chart window's own print does it.</summary>
    Private Sub tsmPlanCuentas_Click(sender As Object, e As EventArgs) Handles tsmPlanCuentas.Click
        ' A new, never-shown frmPlanContable is created only to run its print routine. Using
        ' disposes it as soon as the call returns.
        Using frmPlan As New frmPlanContable
            frmPlan.ImprimirPlanCuentas()
        End Using
    End Sub

    Private Sub InformaciònExogenaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformaciònExogenaToolStripMenuItem.Click
        ' Shown modally with no flag. The dialog handles exogenous information by itself.
        frmInformacionExogena.ShowDialog()
    End Sub

    ' ---- Receivables (cartera) and payables (acreedores): the date dialog branches on the flag set here; the account
    '      statements open from it, as they read its dates ----

    Private Sub tsmCxCEstadoGeneralCorriente_Click(sender As Object, e As EventArgs) Handles tsmCxCEstadoGeneralCorriente.Click
        ' These handlers set a flag without clearing others first. The date dialog produces the
        ' report whose flag is True.
        blnEstadoGeneralCorrienteCliente = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmCxCEstadoGeneralporEdades_Click(sender As Object, e As EventArgs) Handles tsmCxCEstadoGeneralporEdades.Click
        blnEstadoGeneralEdadCliente = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmCxCEstadoDetalladoporEdades_Click(sender As Object, e As EventArgs) Handles tsmCxCEstadoDetalladoporEdades.Click
        blnEstadoDetalladoEdadCliente = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmCxCCarteradePrueba_Click(sender As Object, e As EventArgs) Handles tsmCxCCarteradePrueba.Click
        blnEstadoPruebaCliente = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmCxCMovimientodeCarteraMovimientoDiariodeCartera_Click(sender As Object, e As EventArgs) Handles tsmCxCMovimientodeCarteraMovimientoDiariodeCartera.Click
        blnMovimientoClientes = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmCxCMovimientoporCliente_Click(sender As Object, e As EventArgs) Handles tsmCxCMovimientoporCliente.Click
        blnMovimientoClientes1 = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmCxCMovimientoDiariodeClientes_Click(sender As Object, e As EventArgs) Handles tsmCxCMovimientoDiariodeClientes.Click
        blnMovimientoDiarioClientes = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmCxCMovimientoporClientes_Click(sender As Object, e As EventArgs) Handles tsmCxCMovimientoporClientes.Click
        blnMovimientoPorCliente = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmEstadodeCuentaporCliente_Click(sender As Object, e As EventArgs) Handles tsmEstadodeCuentaporCliente.Click
        blnEstadoCuentaPorCliente = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmCxCEstadoDetalladoCarteraCliente_Click(sender As Object, e As EventArgs) Handles tsmCxCEstadoDetalladoCarteraCliente.Click
        ' The detailed statements, here and for creditors, open frmCuentaCobrarCuentaPagar rather
        ' than the date dialog.
        blnEstadoDetalladoCarteraCliente = True
        frmCuentaCobrarCuentaPagar.ShowDialog()
    End Sub

    ''' <summary>
    ''' This handler is bound to the menu item whose designer name ends in _Click.
    ''' </summary>
    Private Sub tsmEstadoGeneralCorrienteAcreedor_Click(sender As Object, e As EventArgs) Handles tsmEstadoGeneralCorriente_Click.Click
        blnEstadoGeneralCorrienteAcreedor = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmEstadoGeneralporEdades_Click(sender As Object, e As EventArgs) Handles tsmEstadoGeneralporEdades.Click
        blnEstadoGeneralEdadAcreedor = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmEstadoDetalladoporEdades_Click(sender As Object, e As EventArgs) Handles tsmEstadoDetalladoporEdades.Click
        blnEstadoDetalladoEdadAcreedor = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmEstadodePrueba_Click(sender As Object, e As EventArgs) Handles tsmEstadodePrueba.Click
        blnEstadoPruebaAcreedor = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    ''' <summary>
    ''' Payables mirror receivables: each creditor report sets its own flag and opens the same date
    ''' dialog.
    ''' </summary>
    Private Sub tsmMovimientodeAcreedoresMovimientodiariodeAcreedr_Click(sender As Object, e As EventArgs) Handles tsmMovimientodeAcreedoresMovimientodiariodeAcreedr.Click
        blnMovimientoAcreedores = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmCxPMovimientoporAcreedor_Click(sender As Object, e As EventArgs) Handles tsmCxPMovimientoporAcreedor.Click
        blnMovimientoAcreedores1 = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmMovimientoDiariodeAcredor_Click(sender As Object, e As EventArgs) Handles tsmMovimientoDiariodeAcredor.Click
        blnMovimientoDiarioAcreedores = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmMovimientoporAcreedor_Click(sender As Object, e As EventArgs) Handles tsmMovimientoporAcreedor.Click
        blnMovimientoPorAcreedor = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmEstadodeCuentaporAcreedor_Click(sender As Object, e As EventArgs) Handles tsmEstadodeCuentaporAcreedor.Click
        blnEstadoCuentaPorAcreedor = True
        frmCuentaCobrarCuentaPagarFecha.ShowDialog()
    End Sub

    Private Sub tsmEstadoDetalladodeAcreedores_Click(sender As Object, e As EventArgs) Handles tsmEstadoDetalladodeAcreedores.Click
        blnEstadoDetalladoAcreedor = True
        frmCuentaCobrarCuentaPagar.ShowDialog()
    End Sub

    Private Sub tsmCxCDirectorioDeClientes_Click(sender As Object, e As EventArgs) Handles tsmCxCDirectorioDeClientes.Click
        ' Both directories share Directorio. Only the source view, the window title and the report
        ' file name differ.
        Directorio("view_con_cartera_encabezado_detalle", "Directorio de Clientes", "Con_Directorio_Clientes")
    End Sub

    Private Sub tsmDirectoriodeAcreedores_Click(sender As Object, e As EventArgs) Handles tsmDirectoriodeAcreedores.Click
        Directorio("view_con_acreedor_encabezado_detalle", "Directorio de Acreedores", "Con_Directorio_Acreedores")
    End Sub

    ''' <summary>The third parties that have movements in the given receivables or payables view, with their contact data.</summary>
    Private Sub Directorio(ByVal Vista As String, ByVal Titulo As String, ByVal Reporte As String)
        ' Any failure while loading the report, querying or showing it jumps to fin. A normal run
        ' also falls through to fin, so f_blnError runs on every call.
        On Error GoTo fin
        ' The default frmReporteNet instance is reused, so each report replaces whatever that
        ' window showed last.
        Dim rpt As frmReporteNet = frmReporteNet
        rpt.Text = Titulo
        rpt.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\" & Reporte & ".rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' Lists the tercero rows whose cod_ter appears in the view, ordered by name. When oculto
        ' is "1" and the view name contains "cartera", "1" is appended to the view name. The
        ' receivables view then becomes view_con_cartera_encabezado_detalle1. The creditors view
        ' never gets the suffix.
        rpt.g_Reporte.SetDataSource(f_dtDataTable("SELECT t.cod_ter, t.nit_ter, t.nom_ter, t.dir_ter, t.tel_ter, t.email FROM tercero t " &
                                                  "WHERE t.cod_ter IN (SELECT cod_ter FROM " & Vista & (If(oculto = "1" And Vista.Contains("cartera"), "1", "")) & ") ORDER BY t.nom_ter", g_strConexion))
        ' The data source is set before the window opens, so the directory is already filled when
        ' it appears.
        rpt.ShowDialog()
fin:
        f_blnError("")
    End Sub
End Class
