Partial Class mdiContabilidad
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiContabilidad))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistrosx = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalendarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConfiguracion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmTipoMovimientoContable = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipoDeMovimientoContableNIIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRetencionFuente = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpuestoCREToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCuentasTratamientoEspecial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegistroDeVendedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraficosYEstadisticasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MisionVisionValoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstategiasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TacticasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BSCToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraficosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.CerraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaldoCorrienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.HomologacionNIIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PeridoDeterioroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformesNIIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiposNIIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConceptosNIIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PoliticasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeccionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PoliticasSeccionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmDatosEntidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAjusteInflacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmComprobanteCierre = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmComprobanteContabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmComprobanteDiarioContabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmComprobanteEgreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComprobanteDeConsignacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFacturaCompra = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFacturaVenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmComprobanteNomina = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmNotaCredito = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmNotaDebito = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmReciboCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAjusteContable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmNotaContabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSaldoInicial = New System.Windows.Forms.ToolStripMenuItem()
        Me.MomovimientoniifToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelacionDeCuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.CostoDeVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.DepreciacionActivosFijosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeterioroActivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeterioroDeCarteraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.NotasDeContabilidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotasCreditoCostoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotasDebitoCostoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReclasificacionDeCuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.VNRInventariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPresupuesto = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPresupuesto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaldosInicialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrearPresupuestoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPlanContable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmConciliacionBancos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCrearAñoContable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmTrasladorSaldosCierre = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarCuentaAComprobanteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarCuentaContableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeterioroCarteraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReclasificacionDeCuentasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReclasificacionDeChequesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RevelacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAuxiliares = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAuxiliaresEntreFechas = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAuxiliaresDiariosCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAuxiliarCuenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAuxiliaresDeTerceros = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAuxiliarBancos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBalances = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBalanceGeneralResumen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBalanceGeneralComparativo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBalancePrueba = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBalanceGeneral = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBalanceGeneralConsolidado = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBalanceVerificacionCuadre = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalanceSaldosCorrienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RevelacionesNIIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadosFinancierosNIIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.LibrosCamaraDeComercioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNumerarHojas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmLibroMayoryBalances = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmLibroDiarioF1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmLibroDiarioF2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.CuentasPorCobrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultarClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCxCDirectorioDeClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCxCEstadoDetalladoCarteraCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEstadodeCuentaporCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCxCMovimientoporClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCxCMovimientoDiariodeClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadoDeCarteraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCxCEstadoGeneralCorriente = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCxCEstadoGeneralporEdades = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCxCEstadoDetalladoporEdades = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCxCCarteradePrueba = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientoDeCarteraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCxCMovimientoporCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCxCMovimientodeCarteraMovimientoDiariodeCartera = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.CuentasPorPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultarAcreedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDirectoriodeAcreedores = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEstadoDetalladodeAcreedores = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEstadodeCuentaporAcreedor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMovimientoporAcreedor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMovimientoDiariodeAcredor = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeCuentasPorPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEstadoGeneralCorriente_Click = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEstadoGeneralporEdades = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEstadoDetalladoporEdades = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEstadodePrueba = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientoDeAcreedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCxPMovimientoporAcreedor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMovimientodeAcreedoresMovimientodiariodeAcreedr = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmComprabanteDiario = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeDocumentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmListadoMovimientosCuentaTerceros = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEstadoCajaBancos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEstadoPerdidaGanaciasConsilidado = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmLibroDiarioMayorizado = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPlanCuentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.InformaciònExogenaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesPorMesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IvaFacturadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IvaVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IvaComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcaVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcaPagadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CertificadoDeRetencionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.GraficosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RentabilidadDeLaEmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecuperacionDeCarteraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReduccionDeCuentasXPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VentasPorColaboradorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VentasPorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductoMasVendidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesQueRepitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarcasMasVendidasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CostosYGastosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RotacionDeInventariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RotacionDeCarteraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProduccionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CostosDeProduccionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecursosHumanosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RotacionDelPersonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BSCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmModificarDatosUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHerramientaReconectar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCascada = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmOrganizarIcono = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCerrarVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAyuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAyudaContenido = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarActualizacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.entidad = New System.Windows.Forms.ToolStripStatusLabel()
        Me.nom_completo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.usuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.año = New System.Windows.Forms.ToolStripStatusLabel()
        Me.nom_caja = New System.Windows.Forms.ToolStripStatusLabel()
        Me.nom_punto_pago = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sys1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbSocios = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsbAjusteInflacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbComprobanteCierre = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbComprobanteContabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbComprobanteEgreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFacturaCompra = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbFacturaVenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbComprobanteNomina = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNotaCredito = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNotaDebito = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbReciboCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAjusteContable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNotaContabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSaldosIniciales = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPlanContable = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbConciliacionBancos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbBSC = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsBarra = New System.Windows.Forms.ToolStrip()
        Me.MainMenu1.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistrosx, Me.mnuConfiguracion, Me.MovimientoToolStripMenuItem, Me.MomovimientoniifToolStripMenuItem, Me.mnuPresupuesto, Me.mnuContabilidad, Me.mnuReportes, Me.mnuHerramientas, Me.tsmVentana, Me.tsmAyuda, Me.ToolStripMenuItem1})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.MdiWindowListItem = Me.tsmVentana
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(950, 24)
        Me.MainMenu1.TabIndex = 5
        '
        'tsmRegistrosx
        '
        Me.tsmRegistrosx.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSalir, Me.CalendarioToolStripMenuItem})
        Me.tsmRegistrosx.Name = "tsmRegistrosx"
        Me.tsmRegistrosx.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistrosx.Text = "&Registro"
        '
        'tsmSalir
        '
        Me.tsmSalir.Image = CType(resources.GetObject("tsmSalir.Image"), System.Drawing.Image)
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(131, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'CalendarioToolStripMenuItem
        '
        Me.CalendarioToolStripMenuItem.Name = "CalendarioToolStripMenuItem"
        Me.CalendarioToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.CalendarioToolStripMenuItem.Text = "Calendario"
        '
        'mnuConfiguracion
        '
        Me.mnuConfiguracion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.tsmTipoMovimientoContable, Me.TipoDeMovimientoContableNIIFToolStripMenuItem, Me.ToolStripMenuItem3, Me.tsmRetencionFuente, Me.ImpuestoCREToolStripMenuItem, Me.ToolStripMenuItem10, Me.tsmCuentasTratamientoEspecial, Me.ToolStripSeparator16, Me.RegistroDeVendedorToolStripMenuItem, Me.GraficosYEstadisticasToolStripMenuItem, Me.ToolStripMenuItem11, Me.CerraToolStripMenuItem, Me.ToolStripSeparator20, Me.SaldoCorrienteToolStripMenuItem, Me.ToolStripSeparator25, Me.HomologacionNIIFToolStripMenuItem, Me.PeridoDeterioroToolStripMenuItem, Me.InformesNIIFToolStripMenuItem, Me.PoliticasToolStripMenuItem, Me.ToolStripSeparator30, Me.tsmDatosEntidad})
        Me.mnuConfiguracion.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuConfiguracion.Name = "mnuConfiguracion"
        Me.mnuConfiguracion.Size = New System.Drawing.Size(95, 20)
        Me.mnuConfiguracion.Text = "&Configuración"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(262, 6)
        '
        'tsmTipoMovimientoContable
        '
        Me.tsmTipoMovimientoContable.Name = "tsmTipoMovimientoContable"
        Me.tsmTipoMovimientoContable.Size = New System.Drawing.Size(265, 22)
        Me.tsmTipoMovimientoContable.Text = "Tipo de Movimiento Contable..."
        '
        'TipoDeMovimientoContableNIIFToolStripMenuItem
        '
        Me.TipoDeMovimientoContableNIIFToolStripMenuItem.Name = "TipoDeMovimientoContableNIIFToolStripMenuItem"
        Me.TipoDeMovimientoContableNIIFToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.TipoDeMovimientoContableNIIFToolStripMenuItem.Text = "Tipo de Movimiento Contable NIIF..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(262, 6)
        '
        'tsmRetencionFuente
        '
        Me.tsmRetencionFuente.Name = "tsmRetencionFuente"
        Me.tsmRetencionFuente.Size = New System.Drawing.Size(265, 22)
        Me.tsmRetencionFuente.Text = "Retención en la Fuente..."
        '
        'ImpuestoCREToolStripMenuItem
        '
        Me.ImpuestoCREToolStripMenuItem.Name = "ImpuestoCREToolStripMenuItem"
        Me.ImpuestoCREToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.ImpuestoCREToolStripMenuItem.Text = "Impuesto CRE"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(262, 6)
        '
        'tsmCuentasTratamientoEspecial
        '
        Me.tsmCuentasTratamientoEspecial.Name = "tsmCuentasTratamientoEspecial"
        Me.tsmCuentasTratamientoEspecial.Size = New System.Drawing.Size(265, 22)
        Me.tsmCuentasTratamientoEspecial.Text = "Cuentas Tratamiento Especial..."
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(262, 6)
        '
        'RegistroDeVendedorToolStripMenuItem
        '
        Me.RegistroDeVendedorToolStripMenuItem.Name = "RegistroDeVendedorToolStripMenuItem"
        Me.RegistroDeVendedorToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.RegistroDeVendedorToolStripMenuItem.Text = "Registro de Vendedor"
        Me.RegistroDeVendedorToolStripMenuItem.Visible = False
        '
        'GraficosYEstadisticasToolStripMenuItem
        '
        Me.GraficosYEstadisticasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MisionVisionValoresToolStripMenuItem, Me.EstategiasToolStripMenuItem, Me.TacticasToolStripMenuItem, Me.BSCToolStripMenuItem1, Me.GraficosToolStripMenuItem1})
        Me.GraficosYEstadisticasToolStripMenuItem.Name = "GraficosYEstadisticasToolStripMenuItem"
        Me.GraficosYEstadisticasToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.GraficosYEstadisticasToolStripMenuItem.Text = "Graficos y Estadisticas BSC"
        '
        'MisionVisionValoresToolStripMenuItem
        '
        Me.MisionVisionValoresToolStripMenuItem.Name = "MisionVisionValoresToolStripMenuItem"
        Me.MisionVisionValoresToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.MisionVisionValoresToolStripMenuItem.Text = "Mision Vision Valores"
        '
        'EstategiasToolStripMenuItem
        '
        Me.EstategiasToolStripMenuItem.Name = "EstategiasToolStripMenuItem"
        Me.EstategiasToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.EstategiasToolStripMenuItem.Text = "Estategias"
        '
        'TacticasToolStripMenuItem
        '
        Me.TacticasToolStripMenuItem.Name = "TacticasToolStripMenuItem"
        Me.TacticasToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.TacticasToolStripMenuItem.Text = "Tacticas"
        '
        'BSCToolStripMenuItem1
        '
        Me.BSCToolStripMenuItem1.Name = "BSCToolStripMenuItem1"
        Me.BSCToolStripMenuItem1.Size = New System.Drawing.Size(185, 22)
        Me.BSCToolStripMenuItem1.Text = "BSC"
        '
        'GraficosToolStripMenuItem1
        '
        Me.GraficosToolStripMenuItem1.Name = "GraficosToolStripMenuItem1"
        Me.GraficosToolStripMenuItem1.Size = New System.Drawing.Size(185, 22)
        Me.GraficosToolStripMenuItem1.Text = "Graficos"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(262, 6)
        '
        'CerraToolStripMenuItem
        '
        Me.CerraToolStripMenuItem.Name = "CerraToolStripMenuItem"
        Me.CerraToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.CerraToolStripMenuItem.Text = "Cerrar Mes de Trabajo"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(262, 6)
        '
        'SaldoCorrienteToolStripMenuItem
        '
        Me.SaldoCorrienteToolStripMenuItem.Name = "SaldoCorrienteToolStripMenuItem"
        Me.SaldoCorrienteToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.SaldoCorrienteToolStripMenuItem.Text = "Saldo Corriente..."
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(262, 6)
        '
        'HomologacionNIIFToolStripMenuItem
        '
        Me.HomologacionNIIFToolStripMenuItem.Name = "HomologacionNIIFToolStripMenuItem"
        Me.HomologacionNIIFToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.HomologacionNIIFToolStripMenuItem.Text = "Homologacion NIIF.."
        Me.HomologacionNIIFToolStripMenuItem.Visible = False
        '
        'PeridoDeterioroToolStripMenuItem
        '
        Me.PeridoDeterioroToolStripMenuItem.Name = "PeridoDeterioroToolStripMenuItem"
        Me.PeridoDeterioroToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.PeridoDeterioroToolStripMenuItem.Text = "Perido Deterioro..."
        '
        'InformesNIIFToolStripMenuItem
        '
        Me.InformesNIIFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TiposNIIFToolStripMenuItem, Me.ConceptosNIIFToolStripMenuItem})
        Me.InformesNIIFToolStripMenuItem.Name = "InformesNIIFToolStripMenuItem"
        Me.InformesNIIFToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.InformesNIIFToolStripMenuItem.Text = "Informes NIIF..."
        '
        'TiposNIIFToolStripMenuItem
        '
        Me.TiposNIIFToolStripMenuItem.Name = "TiposNIIFToolStripMenuItem"
        Me.TiposNIIFToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.TiposNIIFToolStripMenuItem.Text = "Tipos NIIF..."
        '
        'ConceptosNIIFToolStripMenuItem
        '
        Me.ConceptosNIIFToolStripMenuItem.Name = "ConceptosNIIFToolStripMenuItem"
        Me.ConceptosNIIFToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ConceptosNIIFToolStripMenuItem.Text = "Conceptos NIIF..."
        '
        'PoliticasToolStripMenuItem
        '
        Me.PoliticasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeccionToolStripMenuItem, Me.PoliticasSeccionesToolStripMenuItem})
        Me.PoliticasToolStripMenuItem.Name = "PoliticasToolStripMenuItem"
        Me.PoliticasToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.PoliticasToolStripMenuItem.Text = "Politicas"
        '
        'SeccionToolStripMenuItem
        '
        Me.SeccionToolStripMenuItem.Name = "SeccionToolStripMenuItem"
        Me.SeccionToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SeccionToolStripMenuItem.Text = "Secciones..."
        '
        'PoliticasSeccionesToolStripMenuItem
        '
        Me.PoliticasSeccionesToolStripMenuItem.Name = "PoliticasSeccionesToolStripMenuItem"
        Me.PoliticasSeccionesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.PoliticasSeccionesToolStripMenuItem.Text = "Politicas Secciones..."
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(262, 6)
        '
        'tsmDatosEntidad
        '
        Me.tsmDatosEntidad.Name = "tsmDatosEntidad"
        Me.tsmDatosEntidad.Size = New System.Drawing.Size(265, 22)
        Me.tsmDatosEntidad.Text = "Datos Entidad"
        '
        'MovimientoToolStripMenuItem
        '
        Me.MovimientoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAjusteInflacion, Me.ToolStripMenuItem21, Me.tsmComprobanteCierre, Me.ToolStripMenuItem22, Me.tsmComprobanteContabilidad, Me.ToolStripMenuItem23, Me.tsmComprobanteDiarioContabilidad, Me.ToolStripMenuItem41, Me.tsmComprobanteEgreso, Me.ToolStripMenuItem30, Me.ComprobanteDeConsignacionToolStripMenuItem, Me.ToolStripMenuItem29, Me.tsmFacturaCompra, Me.tsmFacturaVenta, Me.ToolStripMenuItem28, Me.tsmComprobanteNomina, Me.ToolStripMenuItem24, Me.tsmNotaCredito, Me.ToolStripMenuItem25, Me.tsmNotaDebito, Me.ToolStripMenuItem26, Me.tsmReciboCaja, Me.ToolStripMenuItem39, Me.tsmAjusteContable, Me.ToolStripMenuItem27, Me.tsmNotaContabilidad, Me.ToolStripSeparator19, Me.tsmSaldoInicial})
        Me.MovimientoToolStripMenuItem.Name = "MovimientoToolStripMenuItem"
        Me.MovimientoToolStripMenuItem.Size = New System.Drawing.Size(145, 20)
        Me.MovimientoToolStripMenuItem.Text = "Movimientos Contables"
        '
        'tsmAjusteInflacion
        '
        Me.tsmAjusteInflacion.Name = "tsmAjusteInflacion"
        Me.tsmAjusteInflacion.Size = New System.Drawing.Size(275, 22)
        Me.tsmAjusteInflacion.Text = "Ajuste por inflación..."
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(272, 6)
        '
        'tsmComprobanteCierre
        '
        Me.tsmComprobanteCierre.Name = "tsmComprobanteCierre"
        Me.tsmComprobanteCierre.Size = New System.Drawing.Size(275, 22)
        Me.tsmComprobanteCierre.Text = "Comprobante de cierre..."
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(272, 6)
        '
        'tsmComprobanteContabilidad
        '
        Me.tsmComprobanteContabilidad.Name = "tsmComprobanteContabilidad"
        Me.tsmComprobanteContabilidad.Size = New System.Drawing.Size(275, 22)
        Me.tsmComprobanteContabilidad.Text = "Comprobante de contabilidad..."
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(272, 6)
        '
        'tsmComprobanteDiarioContabilidad
        '
        Me.tsmComprobanteDiarioContabilidad.Name = "tsmComprobanteDiarioContabilidad"
        Me.tsmComprobanteDiarioContabilidad.Size = New System.Drawing.Size(275, 22)
        Me.tsmComprobanteDiarioContabilidad.Text = "Comprobante diario de contabilidad..."
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Size = New System.Drawing.Size(272, 6)
        '
        'tsmComprobanteEgreso
        '
        Me.tsmComprobanteEgreso.Name = "tsmComprobanteEgreso"
        Me.tsmComprobanteEgreso.Size = New System.Drawing.Size(275, 22)
        Me.tsmComprobanteEgreso.Text = "Comprobante de egreso..."
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(272, 6)
        '
        'ComprobanteDeConsignacionToolStripMenuItem
        '
        Me.ComprobanteDeConsignacionToolStripMenuItem.Name = "ComprobanteDeConsignacionToolStripMenuItem"
        Me.ComprobanteDeConsignacionToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.ComprobanteDeConsignacionToolStripMenuItem.Text = "Comprobante de Consignacion"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(272, 6)
        '
        'tsmFacturaCompra
        '
        Me.tsmFacturaCompra.Name = "tsmFacturaCompra"
        Me.tsmFacturaCompra.Size = New System.Drawing.Size(275, 22)
        Me.tsmFacturaCompra.Text = "Factura de compra..."
        '
        'tsmFacturaVenta
        '
        Me.tsmFacturaVenta.Name = "tsmFacturaVenta"
        Me.tsmFacturaVenta.Size = New System.Drawing.Size(275, 22)
        Me.tsmFacturaVenta.Text = "Factura de Venta..."
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(272, 6)
        '
        'tsmComprobanteNomina
        '
        Me.tsmComprobanteNomina.Name = "tsmComprobanteNomina"
        Me.tsmComprobanteNomina.Size = New System.Drawing.Size(275, 22)
        Me.tsmComprobanteNomina.Text = "Comprobante de nómina..."
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(272, 6)
        '
        'tsmNotaCredito
        '
        Me.tsmNotaCredito.Name = "tsmNotaCredito"
        Me.tsmNotaCredito.Size = New System.Drawing.Size(275, 22)
        Me.tsmNotaCredito.Text = "Nota crédito..."
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(272, 6)
        '
        'tsmNotaDebito
        '
        Me.tsmNotaDebito.Name = "tsmNotaDebito"
        Me.tsmNotaDebito.Size = New System.Drawing.Size(275, 22)
        Me.tsmNotaDebito.Text = "Nota débito..."
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(272, 6)
        '
        'tsmReciboCaja
        '
        Me.tsmReciboCaja.Name = "tsmReciboCaja"
        Me.tsmReciboCaja.Size = New System.Drawing.Size(275, 22)
        Me.tsmReciboCaja.Text = "Recibo de caja..."
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Size = New System.Drawing.Size(272, 6)
        '
        'tsmAjusteContable
        '
        Me.tsmAjusteContable.Name = "tsmAjusteContable"
        Me.tsmAjusteContable.Size = New System.Drawing.Size(275, 22)
        Me.tsmAjusteContable.Text = "Ajuste contable..."
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(272, 6)
        '
        'tsmNotaContabilidad
        '
        Me.tsmNotaContabilidad.Name = "tsmNotaContabilidad"
        Me.tsmNotaContabilidad.Size = New System.Drawing.Size(275, 22)
        Me.tsmNotaContabilidad.Text = "Nota de contabilidad..."
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(272, 6)
        '
        'tsmSaldoInicial
        '
        Me.tsmSaldoInicial.Name = "tsmSaldoInicial"
        Me.tsmSaldoInicial.Size = New System.Drawing.Size(275, 22)
        Me.tsmSaldoInicial.Text = "Saldos iniciales..."
        '
        'MomovimientoniifToolStripMenuItem
        '
        Me.MomovimientoniifToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelacionDeCuentasToolStripMenuItem, Me.ToolStripSeparator22, Me.CostoDeVentasToolStripMenuItem, Me.ToolStripSeparator23, Me.DepreciacionActivosFijosToolStripMenuItem, Me.ToolStripSeparator24, Me.DeterioroActivosToolStripMenuItem, Me.DeterioroDeCarteraToolStripMenuItem, Me.ToolStripSeparator26, Me.NotasDeContabilidadToolStripMenuItem, Me.NotasCreditoCostoToolStripMenuItem, Me.NotasDebitoCostoToolStripMenuItem, Me.ToolStripSeparator27, Me.ReclasificacionDeCuentasToolStripMenuItem, Me.ToolStripSeparator28, Me.VNRInventariosToolStripMenuItem, Me.ToolStripSeparator21})
        Me.MomovimientoniifToolStripMenuItem.Name = "MomovimientoniifToolStripMenuItem"
        Me.MomovimientoniifToolStripMenuItem.Size = New System.Drawing.Size(167, 20)
        Me.MomovimientoniifToolStripMenuItem.Text = "Movimientos Contables Niif"
        '
        'CancelacionDeCuentasToolStripMenuItem
        '
        Me.CancelacionDeCuentasToolStripMenuItem.Name = "CancelacionDeCuentasToolStripMenuItem"
        Me.CancelacionDeCuentasToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.CancelacionDeCuentasToolStripMenuItem.Text = "Cancelacion de Cuentas..."
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(220, 6)
        '
        'CostoDeVentasToolStripMenuItem
        '
        Me.CostoDeVentasToolStripMenuItem.Name = "CostoDeVentasToolStripMenuItem"
        Me.CostoDeVentasToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.CostoDeVentasToolStripMenuItem.Text = "Costo de ventas..."
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(220, 6)
        '
        'DepreciacionActivosFijosToolStripMenuItem
        '
        Me.DepreciacionActivosFijosToolStripMenuItem.Name = "DepreciacionActivosFijosToolStripMenuItem"
        Me.DepreciacionActivosFijosToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.DepreciacionActivosFijosToolStripMenuItem.Text = "Depreciacion Activos Fijos..."
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(220, 6)
        '
        'DeterioroActivosToolStripMenuItem
        '
        Me.DeterioroActivosToolStripMenuItem.Name = "DeterioroActivosToolStripMenuItem"
        Me.DeterioroActivosToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.DeterioroActivosToolStripMenuItem.Text = "Comprobante de Factura..."
        '
        'DeterioroDeCarteraToolStripMenuItem
        '
        Me.DeterioroDeCarteraToolStripMenuItem.Name = "DeterioroDeCarteraToolStripMenuItem"
        Me.DeterioroDeCarteraToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.DeterioroDeCarteraToolStripMenuItem.Text = "Deterioro de Cartera..."
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(220, 6)
        '
        'NotasDeContabilidadToolStripMenuItem
        '
        Me.NotasDeContabilidadToolStripMenuItem.Name = "NotasDeContabilidadToolStripMenuItem"
        Me.NotasDeContabilidadToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.NotasDeContabilidadToolStripMenuItem.Text = "Notas de Contabilidad"
        '
        'NotasCreditoCostoToolStripMenuItem
        '
        Me.NotasCreditoCostoToolStripMenuItem.Name = "NotasCreditoCostoToolStripMenuItem"
        Me.NotasCreditoCostoToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.NotasCreditoCostoToolStripMenuItem.Text = "Notas Credito Costo..."
        '
        'NotasDebitoCostoToolStripMenuItem
        '
        Me.NotasDebitoCostoToolStripMenuItem.Name = "NotasDebitoCostoToolStripMenuItem"
        Me.NotasDebitoCostoToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.NotasDebitoCostoToolStripMenuItem.Text = "Notas Debito Costo..."
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(220, 6)
        '
        'ReclasificacionDeCuentasToolStripMenuItem
        '
        Me.ReclasificacionDeCuentasToolStripMenuItem.Name = "ReclasificacionDeCuentasToolStripMenuItem"
        Me.ReclasificacionDeCuentasToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.ReclasificacionDeCuentasToolStripMenuItem.Text = "Reclasificacion de Cuentas..."
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(220, 6)
        '
        'VNRInventariosToolStripMenuItem
        '
        Me.VNRInventariosToolStripMenuItem.Name = "VNRInventariosToolStripMenuItem"
        Me.VNRInventariosToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.VNRInventariosToolStripMenuItem.Text = "VNR Inventarios..."
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(220, 6)
        '
        'mnuPresupuesto
        '
        Me.mnuPresupuesto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPresupuesto, Me.ToolStripSeparator15, Me.SaldosInicialesToolStripMenuItem, Me.CrearPresupuestoToolStripMenuItem})
        Me.mnuPresupuesto.Name = "mnuPresupuesto"
        Me.mnuPresupuesto.Size = New System.Drawing.Size(84, 20)
        Me.mnuPresupuesto.Text = "Presupuesto"
        '
        'tsmPresupuesto
        '
        Me.tsmPresupuesto.Image = CType(resources.GetObject("tsmPresupuesto.Image"), System.Drawing.Image)
        Me.tsmPresupuesto.Name = "tsmPresupuesto"
        Me.tsmPresupuesto.Size = New System.Drawing.Size(240, 22)
        Me.tsmPresupuesto.Text = "Presupuesto.."
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(237, 6)
        '
        'SaldosInicialesToolStripMenuItem
        '
        Me.SaldosInicialesToolStripMenuItem.Image = CType(resources.GetObject("SaldosInicialesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaldosInicialesToolStripMenuItem.Name = "SaldosInicialesToolStripMenuItem"
        Me.SaldosInicialesToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SaldosInicialesToolStripMenuItem.Text = "Saldos Iniciales..."
        '
        'CrearPresupuestoToolStripMenuItem
        '
        Me.CrearPresupuestoToolStripMenuItem.Image = CType(resources.GetObject("CrearPresupuestoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CrearPresupuestoToolStripMenuItem.Name = "CrearPresupuestoToolStripMenuItem"
        Me.CrearPresupuestoToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.CrearPresupuestoToolStripMenuItem.Text = "Crear presupuesto nuevo Año..."
        '
        'mnuContabilidad
        '
        Me.mnuContabilidad.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPlanContable, Me.ToolStripMenuItem13, Me.tsmConciliacionBancos, Me.ToolStripMenuItem14, Me.tsmCrearAñoContable, Me.ToolStripMenuItem15, Me.tsmTrasladorSaldosCierre, Me.CambiarCuentaAComprobanteToolStripMenuItem, Me.CambiarCuentaContableToolStripMenuItem, Me.ToolStripSeparator29, Me.DeterioroCarteraToolStripMenuItem, Me.ReclasificacionDeCuentasToolStripMenuItem1, Me.ReclasificacionDeChequesToolStripMenuItem, Me.RevelacionesToolStripMenuItem})
        Me.mnuContabilidad.Name = "mnuContabilidad"
        Me.mnuContabilidad.Size = New System.Drawing.Size(87, 20)
        Me.mnuContabilidad.Text = "Contabilidad"
        '
        'tsmPlanContable
        '
        Me.tsmPlanContable.Image = CType(resources.GetObject("tsmPlanContable.Image"), System.Drawing.Image)
        Me.tsmPlanContable.Name = "tsmPlanContable"
        Me.tsmPlanContable.Size = New System.Drawing.Size(246, 22)
        Me.tsmPlanContable.Text = "Plan Contable..."
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(243, 6)
        '
        'tsmConciliacionBancos
        '
        Me.tsmConciliacionBancos.Image = CType(resources.GetObject("tsmConciliacionBancos.Image"), System.Drawing.Image)
        Me.tsmConciliacionBancos.Name = "tsmConciliacionBancos"
        Me.tsmConciliacionBancos.Size = New System.Drawing.Size(246, 22)
        Me.tsmConciliacionBancos.Text = "Conciliación de Bancos..."
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(243, 6)
        '
        'tsmCrearAñoContable
        '
        Me.tsmCrearAñoContable.Name = "tsmCrearAñoContable"
        Me.tsmCrearAñoContable.Size = New System.Drawing.Size(246, 22)
        Me.tsmCrearAñoContable.Text = "Crear Nuevo Año Contable..."
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(243, 6)
        '
        'tsmTrasladorSaldosCierre
        '
        Me.tsmTrasladorSaldosCierre.Name = "tsmTrasladorSaldosCierre"
        Me.tsmTrasladorSaldosCierre.Size = New System.Drawing.Size(246, 22)
        Me.tsmTrasladorSaldosCierre.Text = "Traslador Saldos Cierre..."
        '
        'CambiarCuentaAComprobanteToolStripMenuItem
        '
        Me.CambiarCuentaAComprobanteToolStripMenuItem.Name = "CambiarCuentaAComprobanteToolStripMenuItem"
        Me.CambiarCuentaAComprobanteToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.CambiarCuentaAComprobanteToolStripMenuItem.Text = "Cambiar Cuenta a Comprobante"
        '
        'CambiarCuentaContableToolStripMenuItem
        '
        Me.CambiarCuentaContableToolStripMenuItem.Name = "CambiarCuentaContableToolStripMenuItem"
        Me.CambiarCuentaContableToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.CambiarCuentaContableToolStripMenuItem.Text = "Cambiar Cuenta Contable"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(243, 6)
        '
        'DeterioroCarteraToolStripMenuItem
        '
        Me.DeterioroCarteraToolStripMenuItem.Name = "DeterioroCarteraToolStripMenuItem"
        Me.DeterioroCarteraToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.DeterioroCarteraToolStripMenuItem.Text = "Deterioro Cartera..."
        '
        'ReclasificacionDeCuentasToolStripMenuItem1
        '
        Me.ReclasificacionDeCuentasToolStripMenuItem1.Name = "ReclasificacionDeCuentasToolStripMenuItem1"
        Me.ReclasificacionDeCuentasToolStripMenuItem1.Size = New System.Drawing.Size(246, 22)
        Me.ReclasificacionDeCuentasToolStripMenuItem1.Text = "Reclasificacion de Cuentas..."
        '
        'ReclasificacionDeChequesToolStripMenuItem
        '
        Me.ReclasificacionDeChequesToolStripMenuItem.Name = "ReclasificacionDeChequesToolStripMenuItem"
        Me.ReclasificacionDeChequesToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ReclasificacionDeChequesToolStripMenuItem.Text = "Reclasificacion de Cheques..."
        '
        'RevelacionesToolStripMenuItem
        '
        Me.RevelacionesToolStripMenuItem.Name = "RevelacionesToolStripMenuItem"
        Me.RevelacionesToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.RevelacionesToolStripMenuItem.Text = "Revelaciones..."
        '
        'mnuReportes
        '
        Me.mnuReportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAuxiliares, Me.ToolStripMenuItem5, Me.tsmBalances, Me.ToolStripMenuItem7, Me.LibrosCamaraDeComercioToolStripMenuItem, Me.ToolStripMenuItem16, Me.CuentasPorCobrarToolStripMenuItem, Me.ToolStripMenuItem17, Me.CuentasPorPagarToolStripMenuItem, Me.ToolStripMenuItem18, Me.tsmComprabanteDiario, Me.ListadoDeDocumentosToolStripMenuItem, Me.tsmListadoMovimientosCuentaTerceros, Me.ToolStripSeparator7, Me.tsmEstadoCajaBancos, Me.tsmEstadoPerdidaGanaciasConsilidado, Me.ToolStripSeparator8, Me.tsmLibroDiarioMayorizado, Me.ToolStripSeparator13, Me.tsmPlanCuentas, Me.ToolStripSeparator14, Me.InformaciònExogenaToolStripMenuItem, Me.RetencionesPorMesToolStripMenuItem, Me.IvaFacturadoToolStripMenuItem, Me.CertificadoDeRetencionesToolStripMenuItem, Me.ToolStripSeparator18, Me.GraficosToolStripMenuItem})
        Me.mnuReportes.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuReportes.Name = "mnuReportes"
        Me.mnuReportes.Size = New System.Drawing.Size(65, 20)
        Me.mnuReportes.Text = "&Reportes"
        '
        'tsmAuxiliares
        '
        Me.tsmAuxiliares.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAuxiliaresEntreFechas, Me.tsmAuxiliaresDiariosCaja, Me.tsmAuxiliarCuenta, Me.tsmAuxiliaresDeTerceros, Me.ToolStripMenuItem4, Me.tsmAuxiliarBancos})
        Me.tsmAuxiliares.Name = "tsmAuxiliares"
        Me.tsmAuxiliares.Size = New System.Drawing.Size(318, 22)
        Me.tsmAuxiliares.Text = "Auxiliares"
        '
        'tsmAuxiliaresEntreFechas
        '
        Me.tsmAuxiliaresEntreFechas.Name = "tsmAuxiliaresEntreFechas"
        Me.tsmAuxiliaresEntreFechas.Size = New System.Drawing.Size(215, 22)
        Me.tsmAuxiliaresEntreFechas.Text = "Auxiliares entre Fechas..."
        '
        'tsmAuxiliaresDiariosCaja
        '
        Me.tsmAuxiliaresDiariosCaja.Name = "tsmAuxiliaresDiariosCaja"
        Me.tsmAuxiliaresDiariosCaja.Size = New System.Drawing.Size(215, 22)
        Me.tsmAuxiliaresDiariosCaja.Text = "Auxiliares Diarios de Caja..."
        '
        'tsmAuxiliarCuenta
        '
        Me.tsmAuxiliarCuenta.Name = "tsmAuxiliarCuenta"
        Me.tsmAuxiliarCuenta.Size = New System.Drawing.Size(215, 22)
        Me.tsmAuxiliarCuenta.Text = "Auxiliares entre Cuentas..."
        '
        'tsmAuxiliaresDeTerceros
        '
        Me.tsmAuxiliaresDeTerceros.Name = "tsmAuxiliaresDeTerceros"
        Me.tsmAuxiliaresDeTerceros.Size = New System.Drawing.Size(215, 22)
        Me.tsmAuxiliaresDeTerceros.Text = "Auxiliares de Terceros..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(212, 6)
        '
        'tsmAuxiliarBancos
        '
        Me.tsmAuxiliarBancos.Name = "tsmAuxiliarBancos"
        Me.tsmAuxiliarBancos.Size = New System.Drawing.Size(215, 22)
        Me.tsmAuxiliarBancos.Text = "Auxiliares de Bancos..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(315, 6)
        '
        'tsmBalances
        '
        Me.tsmBalances.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmBalanceGeneralResumen, Me.tsmBalanceGeneralComparativo, Me.ToolStripSeparator1, Me.tsmBalancePrueba, Me.ToolStripSeparator2, Me.tsmBalanceGeneral, Me.tsmBalanceGeneralConsolidado, Me.tsmBalanceVerificacionCuadre, Me.BalanceSaldosCorrienteToolStripMenuItem, Me.BalanceToolStripMenuItem, Me.RevelacionesNIIFToolStripMenuItem, Me.EstadosFinancierosNIIFToolStripMenuItem})
        Me.tsmBalances.Name = "tsmBalances"
        Me.tsmBalances.Size = New System.Drawing.Size(318, 22)
        Me.tsmBalances.Text = "Balances"
        '
        'tsmBalanceGeneralResumen
        '
        Me.tsmBalanceGeneralResumen.Name = "tsmBalanceGeneralResumen"
        Me.tsmBalanceGeneralResumen.Size = New System.Drawing.Size(252, 22)
        Me.tsmBalanceGeneralResumen.Text = "Balance General Resumen"
        '
        'tsmBalanceGeneralComparativo
        '
        Me.tsmBalanceGeneralComparativo.Name = "tsmBalanceGeneralComparativo"
        Me.tsmBalanceGeneralComparativo.Size = New System.Drawing.Size(252, 22)
        Me.tsmBalanceGeneralComparativo.Text = "Balance General Comparativo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(249, 6)
        '
        'tsmBalancePrueba
        '
        Me.tsmBalancePrueba.Name = "tsmBalancePrueba"
        Me.tsmBalancePrueba.Size = New System.Drawing.Size(252, 22)
        Me.tsmBalancePrueba.Text = "Balance de Prueba"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(249, 6)
        '
        'tsmBalanceGeneral
        '
        Me.tsmBalanceGeneral.Name = "tsmBalanceGeneral"
        Me.tsmBalanceGeneral.Size = New System.Drawing.Size(252, 22)
        Me.tsmBalanceGeneral.Text = "Balance General"
        '
        'tsmBalanceGeneralConsolidado
        '
        Me.tsmBalanceGeneralConsolidado.Name = "tsmBalanceGeneralConsolidado"
        Me.tsmBalanceGeneralConsolidado.Size = New System.Drawing.Size(252, 22)
        Me.tsmBalanceGeneralConsolidado.Text = "Balance General Consolidado"
        '
        'tsmBalanceVerificacionCuadre
        '
        Me.tsmBalanceVerificacionCuadre.Name = "tsmBalanceVerificacionCuadre"
        Me.tsmBalanceVerificacionCuadre.Size = New System.Drawing.Size(252, 22)
        Me.tsmBalanceVerificacionCuadre.Text = "Balance de Verificación de Cuadre"
        '
        'BalanceSaldosCorrienteToolStripMenuItem
        '
        Me.BalanceSaldosCorrienteToolStripMenuItem.Name = "BalanceSaldosCorrienteToolStripMenuItem"
        Me.BalanceSaldosCorrienteToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.BalanceSaldosCorrienteToolStripMenuItem.Text = "Balance Clasificado"
        '
        'BalanceToolStripMenuItem
        '
        Me.BalanceToolStripMenuItem.Name = "BalanceToolStripMenuItem"
        Me.BalanceToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.BalanceToolStripMenuItem.Text = "Balance NIIF"
        '
        'RevelacionesNIIFToolStripMenuItem
        '
        Me.RevelacionesNIIFToolStripMenuItem.Name = "RevelacionesNIIFToolStripMenuItem"
        Me.RevelacionesNIIFToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.RevelacionesNIIFToolStripMenuItem.Text = "Revelaciones NIIF..."
        '
        'EstadosFinancierosNIIFToolStripMenuItem
        '
        Me.EstadosFinancierosNIIFToolStripMenuItem.Name = "EstadosFinancierosNIIFToolStripMenuItem"
        Me.EstadosFinancierosNIIFToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.EstadosFinancierosNIIFToolStripMenuItem.Text = "Estados Financieros NIIF..."
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(315, 6)
        '
        'LibrosCamaraDeComercioToolStripMenuItem
        '
        Me.LibrosCamaraDeComercioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNumerarHojas, Me.ToolStripMenuItem6, Me.tsmLibroMayoryBalances, Me.ToolStripMenuItem8, Me.tsmLibroDiarioF1, Me.ToolStripMenuItem9, Me.tsmLibroDiarioF2})
        Me.LibrosCamaraDeComercioToolStripMenuItem.Name = "LibrosCamaraDeComercioToolStripMenuItem"
        Me.LibrosCamaraDeComercioToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.LibrosCamaraDeComercioToolStripMenuItem.Text = "Libros Camara de Comercio"
        '
        'tsmNumerarHojas
        '
        Me.tsmNumerarHojas.Name = "tsmNumerarHojas"
        Me.tsmNumerarHojas.Size = New System.Drawing.Size(205, 22)
        Me.tsmNumerarHojas.Text = "Numerar Hojas..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(202, 6)
        '
        'tsmLibroMayoryBalances
        '
        Me.tsmLibroMayoryBalances.Name = "tsmLibroMayoryBalances"
        Me.tsmLibroMayoryBalances.Size = New System.Drawing.Size(205, 22)
        Me.tsmLibroMayoryBalances.Text = "Libro Mayor y Balances..."
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(202, 6)
        '
        'tsmLibroDiarioF1
        '
        Me.tsmLibroDiarioF1.Name = "tsmLibroDiarioF1"
        Me.tsmLibroDiarioF1.Size = New System.Drawing.Size(205, 22)
        Me.tsmLibroDiarioF1.Text = "Libro Diario (Formato 1)"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(202, 6)
        '
        'tsmLibroDiarioF2
        '
        Me.tsmLibroDiarioF2.Name = "tsmLibroDiarioF2"
        Me.tsmLibroDiarioF2.Size = New System.Drawing.Size(205, 22)
        Me.tsmLibroDiarioF2.Text = "Libro Diario (Formato 2)"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(315, 6)
        '
        'CuentasPorCobrarToolStripMenuItem
        '
        Me.CuentasPorCobrarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarClientesToolStripMenuItem, Me.EstadoDeCarteraToolStripMenuItem, Me.MovimientoDeCarteraToolStripMenuItem})
        Me.CuentasPorCobrarToolStripMenuItem.Name = "CuentasPorCobrarToolStripMenuItem"
        Me.CuentasPorCobrarToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.CuentasPorCobrarToolStripMenuItem.Text = "Cuentas por Cobrar"
        '
        'ConsultarClientesToolStripMenuItem
        '
        Me.ConsultarClientesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCxCDirectorioDeClientes, Me.tsmCxCEstadoDetalladoCarteraCliente, Me.tsmEstadodeCuentaporCliente, Me.tsmCxCMovimientoporClientes, Me.tsmCxCMovimientoDiariodeClientes})
        Me.ConsultarClientesToolStripMenuItem.Name = "ConsultarClientesToolStripMenuItem"
        Me.ConsultarClientesToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ConsultarClientesToolStripMenuItem.Text = "Consultar Clientes"
        '
        'tsmCxCDirectorioDeClientes
        '
        Me.tsmCxCDirectorioDeClientes.Name = "tsmCxCDirectorioDeClientes"
        Me.tsmCxCDirectorioDeClientes.Size = New System.Drawing.Size(243, 22)
        Me.tsmCxCDirectorioDeClientes.Text = "Directorio de Clientes"
        '
        'tsmCxCEstadoDetalladoCarteraCliente
        '
        Me.tsmCxCEstadoDetalladoCarteraCliente.Name = "tsmCxCEstadoDetalladoCarteraCliente"
        Me.tsmCxCEstadoDetalladoCarteraCliente.Size = New System.Drawing.Size(243, 22)
        Me.tsmCxCEstadoDetalladoCarteraCliente.Text = "Estado Detallado de Cartera..."
        '
        'tsmEstadodeCuentaporCliente
        '
        Me.tsmEstadodeCuentaporCliente.Name = "tsmEstadodeCuentaporCliente"
        Me.tsmEstadodeCuentaporCliente.Size = New System.Drawing.Size(243, 22)
        Me.tsmEstadodeCuentaporCliente.Text = "Estado de Cuenta por Cliente..."
        '
        'tsmCxCMovimientoporClientes
        '
        Me.tsmCxCMovimientoporClientes.Name = "tsmCxCMovimientoporClientes"
        Me.tsmCxCMovimientoporClientes.Size = New System.Drawing.Size(243, 22)
        Me.tsmCxCMovimientoporClientes.Text = "Movimiento por Cliente..."
        '
        'tsmCxCMovimientoDiariodeClientes
        '
        Me.tsmCxCMovimientoDiariodeClientes.Name = "tsmCxCMovimientoDiariodeClientes"
        Me.tsmCxCMovimientoDiariodeClientes.Size = New System.Drawing.Size(243, 22)
        Me.tsmCxCMovimientoDiariodeClientes.Text = "Movimiento Diario de Clientes..."
        '
        'EstadoDeCarteraToolStripMenuItem
        '
        Me.EstadoDeCarteraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCxCEstadoGeneralCorriente, Me.tsmCxCEstadoGeneralporEdades, Me.tsmCxCEstadoDetalladoporEdades, Me.tsmCxCCarteradePrueba})
        Me.EstadoDeCarteraToolStripMenuItem.Name = "EstadoDeCarteraToolStripMenuItem"
        Me.EstadoDeCarteraToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.EstadoDeCarteraToolStripMenuItem.Text = "Estado de Cartera"
        '
        'tsmCxCEstadoGeneralCorriente
        '
        Me.tsmCxCEstadoGeneralCorriente.Name = "tsmCxCEstadoGeneralCorriente"
        Me.tsmCxCEstadoGeneralCorriente.Size = New System.Drawing.Size(232, 22)
        Me.tsmCxCEstadoGeneralCorriente.Text = "Estado General Corriente..."
        '
        'tsmCxCEstadoGeneralporEdades
        '
        Me.tsmCxCEstadoGeneralporEdades.Name = "tsmCxCEstadoGeneralporEdades"
        Me.tsmCxCEstadoGeneralporEdades.Size = New System.Drawing.Size(232, 22)
        Me.tsmCxCEstadoGeneralporEdades.Text = "Estado General por Edades..."
        '
        'tsmCxCEstadoDetalladoporEdades
        '
        Me.tsmCxCEstadoDetalladoporEdades.Name = "tsmCxCEstadoDetalladoporEdades"
        Me.tsmCxCEstadoDetalladoporEdades.Size = New System.Drawing.Size(232, 22)
        Me.tsmCxCEstadoDetalladoporEdades.Text = "Estado Detallado por Edades..."
        '
        'tsmCxCCarteradePrueba
        '
        Me.tsmCxCCarteradePrueba.Name = "tsmCxCCarteradePrueba"
        Me.tsmCxCCarteradePrueba.Size = New System.Drawing.Size(232, 22)
        Me.tsmCxCCarteradePrueba.Text = "Cartera de Prueba..."
        '
        'MovimientoDeCarteraToolStripMenuItem
        '
        Me.MovimientoDeCarteraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCxCMovimientoporCliente, Me.tsmCxCMovimientodeCarteraMovimientoDiariodeCartera})
        Me.MovimientoDeCarteraToolStripMenuItem.Name = "MovimientoDeCarteraToolStripMenuItem"
        Me.MovimientoDeCarteraToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.MovimientoDeCarteraToolStripMenuItem.Text = "Movimiento de Cartera"
        '
        'tsmCxCMovimientoporCliente
        '
        Me.tsmCxCMovimientoporCliente.Name = "tsmCxCMovimientoporCliente"
        Me.tsmCxCMovimientoporCliente.Size = New System.Drawing.Size(239, 22)
        Me.tsmCxCMovimientoporCliente.Text = "Movimiento por Cliente..."
        '
        'tsmCxCMovimientodeCarteraMovimientoDiariodeCartera
        '
        Me.tsmCxCMovimientodeCarteraMovimientoDiariodeCartera.Name = "tsmCxCMovimientodeCarteraMovimientoDiariodeCartera"
        Me.tsmCxCMovimientodeCarteraMovimientoDiariodeCartera.Size = New System.Drawing.Size(239, 22)
        Me.tsmCxCMovimientodeCarteraMovimientoDiariodeCartera.Text = "Movimiento Diario de Cartera..."
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(315, 6)
        '
        'CuentasPorPagarToolStripMenuItem
        '
        Me.CuentasPorPagarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarAcreedoresToolStripMenuItem, Me.InformeDeCuentasPorPagarToolStripMenuItem, Me.MovimientoDeAcreedoresToolStripMenuItem})
        Me.CuentasPorPagarToolStripMenuItem.Name = "CuentasPorPagarToolStripMenuItem"
        Me.CuentasPorPagarToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.CuentasPorPagarToolStripMenuItem.Text = "Cuentas por Pagar"
        '
        'ConsultarAcreedoresToolStripMenuItem
        '
        Me.ConsultarAcreedoresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmDirectoriodeAcreedores, Me.tsmEstadoDetalladodeAcreedores, Me.tsmEstadodeCuentaporAcreedor, Me.tsmMovimientoporAcreedor, Me.tsmMovimientoDiariodeAcredor})
        Me.ConsultarAcreedoresToolStripMenuItem.Name = "ConsultarAcreedoresToolStripMenuItem"
        Me.ConsultarAcreedoresToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ConsultarAcreedoresToolStripMenuItem.Text = "Consultar Acreedores"
        '
        'tsmDirectoriodeAcreedores
        '
        Me.tsmDirectoriodeAcreedores.Name = "tsmDirectoriodeAcreedores"
        Me.tsmDirectoriodeAcreedores.Size = New System.Drawing.Size(249, 22)
        Me.tsmDirectoriodeAcreedores.Text = "Directorio de Acreedores"
        '
        'tsmEstadoDetalladodeAcreedores
        '
        Me.tsmEstadoDetalladodeAcreedores.Name = "tsmEstadoDetalladodeAcreedores"
        Me.tsmEstadoDetalladodeAcreedores.Size = New System.Drawing.Size(249, 22)
        Me.tsmEstadoDetalladodeAcreedores.Text = "Estado Detallado de Acreedores..."
        '
        'tsmEstadodeCuentaporAcreedor
        '
        Me.tsmEstadodeCuentaporAcreedor.Name = "tsmEstadodeCuentaporAcreedor"
        Me.tsmEstadodeCuentaporAcreedor.Size = New System.Drawing.Size(249, 22)
        Me.tsmEstadodeCuentaporAcreedor.Text = "Estado de Cuenta por Acreedor..."
        '
        'tsmMovimientoporAcreedor
        '
        Me.tsmMovimientoporAcreedor.Name = "tsmMovimientoporAcreedor"
        Me.tsmMovimientoporAcreedor.Size = New System.Drawing.Size(249, 22)
        Me.tsmMovimientoporAcreedor.Text = "Movimiento por Acreedor..."
        '
        'tsmMovimientoDiariodeAcredor
        '
        Me.tsmMovimientoDiariodeAcredor.Name = "tsmMovimientoDiariodeAcredor"
        Me.tsmMovimientoDiariodeAcredor.Size = New System.Drawing.Size(249, 22)
        Me.tsmMovimientoDiariodeAcredor.Text = "Movimiento Diario de Acreedor..."
        '
        'InformeDeCuentasPorPagarToolStripMenuItem
        '
        Me.InformeDeCuentasPorPagarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmEstadoGeneralCorriente_Click, Me.tsmEstadoGeneralporEdades, Me.tsmEstadoDetalladoporEdades, Me.tsmEstadodePrueba})
        Me.InformeDeCuentasPorPagarToolStripMenuItem.Name = "InformeDeCuentasPorPagarToolStripMenuItem"
        Me.InformeDeCuentasPorPagarToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.InformeDeCuentasPorPagarToolStripMenuItem.Text = "Informe de Cuentas por Pagar"
        '
        'tsmEstadoGeneralCorriente_Click
        '
        Me.tsmEstadoGeneralCorriente_Click.Name = "tsmEstadoGeneralCorriente_Click"
        Me.tsmEstadoGeneralCorriente_Click.Size = New System.Drawing.Size(232, 22)
        Me.tsmEstadoGeneralCorriente_Click.Text = "Estado General Corriente..."
        '
        'tsmEstadoGeneralporEdades
        '
        Me.tsmEstadoGeneralporEdades.Name = "tsmEstadoGeneralporEdades"
        Me.tsmEstadoGeneralporEdades.Size = New System.Drawing.Size(232, 22)
        Me.tsmEstadoGeneralporEdades.Text = "Estado General por Edades..."
        '
        'tsmEstadoDetalladoporEdades
        '
        Me.tsmEstadoDetalladoporEdades.Name = "tsmEstadoDetalladoporEdades"
        Me.tsmEstadoDetalladoporEdades.Size = New System.Drawing.Size(232, 22)
        Me.tsmEstadoDetalladoporEdades.Text = "Estado Detallado por Edades..."
        '
        'tsmEstadodePrueba
        '
        Me.tsmEstadodePrueba.Name = "tsmEstadodePrueba"
        Me.tsmEstadodePrueba.Size = New System.Drawing.Size(232, 22)
        Me.tsmEstadodePrueba.Text = "Estado de Prueba..."
        '
        'MovimientoDeAcreedoresToolStripMenuItem
        '
        Me.MovimientoDeAcreedoresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCxPMovimientoporAcreedor, Me.tsmMovimientodeAcreedoresMovimientodiariodeAcreedr})
        Me.MovimientoDeAcreedoresToolStripMenuItem.Name = "MovimientoDeAcreedoresToolStripMenuItem"
        Me.MovimientoDeAcreedoresToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.MovimientoDeAcreedoresToolStripMenuItem.Text = "Movimiento de Acreedores"
        '
        'tsmCxPMovimientoporAcreedor
        '
        Me.tsmCxPMovimientoporAcreedor.Name = "tsmCxPMovimientoporAcreedor"
        Me.tsmCxPMovimientoporAcreedor.Size = New System.Drawing.Size(260, 22)
        Me.tsmCxPMovimientoporAcreedor.Text = "Movimiento por Acreedor..."
        '
        'tsmMovimientodeAcreedoresMovimientodiariodeAcreedr
        '
        Me.tsmMovimientodeAcreedoresMovimientodiariodeAcreedr.Name = "tsmMovimientodeAcreedoresMovimientodiariodeAcreedr"
        Me.tsmMovimientodeAcreedoresMovimientodiariodeAcreedr.Size = New System.Drawing.Size(260, 22)
        Me.tsmMovimientodeAcreedoresMovimientodiariodeAcreedr.Text = "Movimiento Diario de Acreedores..."
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(315, 6)
        '
        'tsmComprabanteDiario
        '
        Me.tsmComprabanteDiario.Name = "tsmComprabanteDiario"
        Me.tsmComprabanteDiario.Size = New System.Drawing.Size(318, 22)
        Me.tsmComprabanteDiario.Text = "Comprabante Diario"
        '
        'ListadoDeDocumentosToolStripMenuItem
        '
        Me.ListadoDeDocumentosToolStripMenuItem.Name = "ListadoDeDocumentosToolStripMenuItem"
        Me.ListadoDeDocumentosToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.ListadoDeDocumentosToolStripMenuItem.Text = "Listado de Documentos"
        '
        'tsmListadoMovimientosCuentaTerceros
        '
        Me.tsmListadoMovimientosCuentaTerceros.Name = "tsmListadoMovimientosCuentaTerceros"
        Me.tsmListadoMovimientosCuentaTerceros.Size = New System.Drawing.Size(318, 22)
        Me.tsmListadoMovimientosCuentaTerceros.Text = "Listado de Movimientos por Cuenta y Terceros"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(315, 6)
        '
        'tsmEstadoCajaBancos
        '
        Me.tsmEstadoCajaBancos.Name = "tsmEstadoCajaBancos"
        Me.tsmEstadoCajaBancos.Size = New System.Drawing.Size(318, 22)
        Me.tsmEstadoCajaBancos.Text = "Estado de Caja y Bancos"
        '
        'tsmEstadoPerdidaGanaciasConsilidado
        '
        Me.tsmEstadoPerdidaGanaciasConsilidado.Name = "tsmEstadoPerdidaGanaciasConsilidado"
        Me.tsmEstadoPerdidaGanaciasConsilidado.Size = New System.Drawing.Size(318, 22)
        Me.tsmEstadoPerdidaGanaciasConsilidado.Text = "Estado de Pérdida y Ganacias Consolidado"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(315, 6)
        '
        'tsmLibroDiarioMayorizado
        '
        Me.tsmLibroDiarioMayorizado.Name = "tsmLibroDiarioMayorizado"
        Me.tsmLibroDiarioMayorizado.Size = New System.Drawing.Size(318, 22)
        Me.tsmLibroDiarioMayorizado.Text = "Libro Diario Mayorizado"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(315, 6)
        '
        'tsmPlanCuentas
        '
        Me.tsmPlanCuentas.Name = "tsmPlanCuentas"
        Me.tsmPlanCuentas.Size = New System.Drawing.Size(318, 22)
        Me.tsmPlanCuentas.Text = "Plan de Cuentas"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(315, 6)
        '
        'InformaciònExogenaToolStripMenuItem
        '
        Me.InformaciònExogenaToolStripMenuItem.Name = "InformaciònExogenaToolStripMenuItem"
        Me.InformaciònExogenaToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.InformaciònExogenaToolStripMenuItem.Text = "Informaciòn Exogena"
        '
        'RetencionesPorMesToolStripMenuItem
        '
        Me.RetencionesPorMesToolStripMenuItem.Name = "RetencionesPorMesToolStripMenuItem"
        Me.RetencionesPorMesToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.RetencionesPorMesToolStripMenuItem.Text = "Retenciones por mes"
        '
        'IvaFacturadoToolStripMenuItem
        '
        Me.IvaFacturadoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IvaVentasToolStripMenuItem, Me.IvaComprasToolStripMenuItem, Me.IcaVentasToolStripMenuItem, Me.IcaPagadoToolStripMenuItem})
        Me.IvaFacturadoToolStripMenuItem.Name = "IvaFacturadoToolStripMenuItem"
        Me.IvaFacturadoToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.IvaFacturadoToolStripMenuItem.Text = "Iva/ica.."
        '
        'IvaVentasToolStripMenuItem
        '
        Me.IvaVentasToolStripMenuItem.Name = "IvaVentasToolStripMenuItem"
        Me.IvaVentasToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.IvaVentasToolStripMenuItem.Text = "Iva Ventas"
        '
        'IvaComprasToolStripMenuItem
        '
        Me.IvaComprasToolStripMenuItem.Name = "IvaComprasToolStripMenuItem"
        Me.IvaComprasToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.IvaComprasToolStripMenuItem.Text = "Iva Compras"
        '
        'IcaVentasToolStripMenuItem
        '
        Me.IcaVentasToolStripMenuItem.Name = "IcaVentasToolStripMenuItem"
        Me.IcaVentasToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.IcaVentasToolStripMenuItem.Text = "Ica Ventas"
        '
        'IcaPagadoToolStripMenuItem
        '
        Me.IcaPagadoToolStripMenuItem.Name = "IcaPagadoToolStripMenuItem"
        Me.IcaPagadoToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.IcaPagadoToolStripMenuItem.Text = "Ica Pagado"
        '
        'CertificadoDeRetencionesToolStripMenuItem
        '
        Me.CertificadoDeRetencionesToolStripMenuItem.Name = "CertificadoDeRetencionesToolStripMenuItem"
        Me.CertificadoDeRetencionesToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.CertificadoDeRetencionesToolStripMenuItem.Text = "Certificado de Retenciones"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(315, 6)
        '
        'GraficosToolStripMenuItem
        '
        Me.GraficosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeVentasToolStripMenuItem, Me.ClientesToolStripMenuItem, Me.CostosYGastosToolStripMenuItem, Me.RecursosHumanosToolStripMenuItem, Me.BSCToolStripMenuItem})
        Me.GraficosToolStripMenuItem.Image = CType(resources.GetObject("GraficosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GraficosToolStripMenuItem.Name = "GraficosToolStripMenuItem"
        Me.GraficosToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.GraficosToolStripMenuItem.Text = "Graficos y Estadisticas"
        '
        'DeVentasToolStripMenuItem
        '
        Me.DeVentasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RentabilidadDeLaEmpresaToolStripMenuItem, Me.RecuperacionDeCarteraToolStripMenuItem, Me.ReduccionDeCuentasXPagarToolStripMenuItem})
        Me.DeVentasToolStripMenuItem.Name = "DeVentasToolStripMenuItem"
        Me.DeVentasToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.DeVentasToolStripMenuItem.Text = "Financiera"
        '
        'RentabilidadDeLaEmpresaToolStripMenuItem
        '
        Me.RentabilidadDeLaEmpresaToolStripMenuItem.Name = "RentabilidadDeLaEmpresaToolStripMenuItem"
        Me.RentabilidadDeLaEmpresaToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.RentabilidadDeLaEmpresaToolStripMenuItem.Text = "Rentabilidad de la Empresa"
        '
        'RecuperacionDeCarteraToolStripMenuItem
        '
        Me.RecuperacionDeCarteraToolStripMenuItem.Name = "RecuperacionDeCarteraToolStripMenuItem"
        Me.RecuperacionDeCarteraToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.RecuperacionDeCarteraToolStripMenuItem.Text = "Recuperacion de Cartera"
        '
        'ReduccionDeCuentasXPagarToolStripMenuItem
        '
        Me.ReduccionDeCuentasXPagarToolStripMenuItem.Name = "ReduccionDeCuentasXPagarToolStripMenuItem"
        Me.ReduccionDeCuentasXPagarToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ReduccionDeCuentasXPagarToolStripMenuItem.Text = "Reduccion de Cuentas x Pagar"
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VentasPorColaboradorToolStripMenuItem, Me.VentasPorToolStripMenuItem, Me.ProductoMasVendidoToolStripMenuItem, Me.ClientesQueRepitenToolStripMenuItem, Me.MarcasMasVendidasToolStripMenuItem})
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ClientesToolStripMenuItem.Text = "Clientes"
        '
        'VentasPorColaboradorToolStripMenuItem
        '
        Me.VentasPorColaboradorToolStripMenuItem.Name = "VentasPorColaboradorToolStripMenuItem"
        Me.VentasPorColaboradorToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.VentasPorColaboradorToolStripMenuItem.Text = "Ventas por Colaborador"
        '
        'VentasPorToolStripMenuItem
        '
        Me.VentasPorToolStripMenuItem.Name = "VentasPorToolStripMenuItem"
        Me.VentasPorToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.VentasPorToolStripMenuItem.Text = "Ingresos por Producto"
        '
        'ProductoMasVendidoToolStripMenuItem
        '
        Me.ProductoMasVendidoToolStripMenuItem.Name = "ProductoMasVendidoToolStripMenuItem"
        Me.ProductoMasVendidoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ProductoMasVendidoToolStripMenuItem.Text = "Producto mas Vendido"
        '
        'ClientesQueRepitenToolStripMenuItem
        '
        Me.ClientesQueRepitenToolStripMenuItem.Name = "ClientesQueRepitenToolStripMenuItem"
        Me.ClientesQueRepitenToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ClientesQueRepitenToolStripMenuItem.Text = "Clientes que Repiten"
        '
        'MarcasMasVendidasToolStripMenuItem
        '
        Me.MarcasMasVendidasToolStripMenuItem.Name = "MarcasMasVendidasToolStripMenuItem"
        Me.MarcasMasVendidasToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.MarcasMasVendidasToolStripMenuItem.Text = "Marcas mas Vendidas"
        '
        'CostosYGastosToolStripMenuItem
        '
        Me.CostosYGastosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RotacionDeInventariosToolStripMenuItem, Me.RotacionDeCarteraToolStripMenuItem, Me.ProduccionToolStripMenuItem, Me.CostosDeProduccionToolStripMenuItem})
        Me.CostosYGastosToolStripMenuItem.Name = "CostosYGastosToolStripMenuItem"
        Me.CostosYGastosToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.CostosYGastosToolStripMenuItem.Text = "Procesos Internos"
        '
        'RotacionDeInventariosToolStripMenuItem
        '
        Me.RotacionDeInventariosToolStripMenuItem.Name = "RotacionDeInventariosToolStripMenuItem"
        Me.RotacionDeInventariosToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.RotacionDeInventariosToolStripMenuItem.Text = "Rotacion de Inventarios"
        '
        'RotacionDeCarteraToolStripMenuItem
        '
        Me.RotacionDeCarteraToolStripMenuItem.Name = "RotacionDeCarteraToolStripMenuItem"
        Me.RotacionDeCarteraToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.RotacionDeCarteraToolStripMenuItem.Text = "Rotacion de Cartera"
        '
        'ProduccionToolStripMenuItem
        '
        Me.ProduccionToolStripMenuItem.Name = "ProduccionToolStripMenuItem"
        Me.ProduccionToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ProduccionToolStripMenuItem.Text = "Produccion"
        '
        'CostosDeProduccionToolStripMenuItem
        '
        Me.CostosDeProduccionToolStripMenuItem.Name = "CostosDeProduccionToolStripMenuItem"
        Me.CostosDeProduccionToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.CostosDeProduccionToolStripMenuItem.Text = "Costos de Produccion"
        '
        'RecursosHumanosToolStripMenuItem
        '
        Me.RecursosHumanosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem20, Me.RotacionDelPersonalToolStripMenuItem})
        Me.RecursosHumanosToolStripMenuItem.Name = "RecursosHumanosToolStripMenuItem"
        Me.RecursosHumanosToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.RecursosHumanosToolStripMenuItem.Text = "Recursos Humanos"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(217, 22)
        Me.ToolStripMenuItem20.Text = "Competencias del personal"
        '
        'RotacionDelPersonalToolStripMenuItem
        '
        Me.RotacionDelPersonalToolStripMenuItem.Name = "RotacionDelPersonalToolStripMenuItem"
        Me.RotacionDelPersonalToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.RotacionDelPersonalToolStripMenuItem.Text = "Rotacion del Personal"
        '
        'BSCToolStripMenuItem
        '
        Me.BSCToolStripMenuItem.Image = CType(resources.GetObject("BSCToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BSCToolStripMenuItem.Name = "BSCToolStripMenuItem"
        Me.BSCToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.BSCToolStripMenuItem.Text = "BSC"
        '
        'mnuHerramientas
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmModificarDatosUsuario, Me.ToolStripMenuItem19, Me.mnuHerramientaReconectar})
        Me.mnuHerramientas.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(90, 20)
        Me.mnuHerramientas.Text = "Herramientas"
        '
        'tsmModificarDatosUsuario
        '
        Me.tsmModificarDatosUsuario.Name = "tsmModificarDatosUsuario"
        Me.tsmModificarDatosUsuario.Size = New System.Drawing.Size(226, 22)
        Me.tsmModificarDatosUsuario.Text = "Modificar Datos de Usuario..."
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(223, 6)
        '
        'mnuHerramientaReconectar
        '
        Me.mnuHerramientaReconectar.Image = CType(resources.GetObject("mnuHerramientaReconectar.Image"), System.Drawing.Image)
        Me.mnuHerramientaReconectar.Name = "mnuHerramientaReconectar"
        Me.mnuHerramientaReconectar.Size = New System.Drawing.Size(226, 22)
        Me.mnuHerramientaReconectar.Text = "Reconectar"
        '
        'tsmVentana
        '
        Me.tsmVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMosaicoHorizontal, Me.tsmMosaicoVertical, Me.ToolStripSeparator5, Me.tsmCascada, Me.ToolStripSeparator4, Me.tsmOrganizarIcono, Me.ToolStripSeparator3, Me.tsmCerrarVentana})
        Me.tsmVentana.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.tsmVentana.Name = "tsmVentana"
        Me.tsmVentana.Size = New System.Drawing.Size(61, 20)
        Me.tsmVentana.Text = "&Ventana"
        '
        'tsmMosaicoHorizontal
        '
        Me.tsmMosaicoHorizontal.Image = CType(resources.GetObject("tsmMosaicoHorizontal.Image"), System.Drawing.Image)
        Me.tsmMosaicoHorizontal.Name = "tsmMosaicoHorizontal"
        Me.tsmMosaicoHorizontal.Size = New System.Drawing.Size(175, 22)
        Me.tsmMosaicoHorizontal.Text = "Mosaico &horizontal"
        '
        'tsmMosaicoVertical
        '
        Me.tsmMosaicoVertical.Image = CType(resources.GetObject("tsmMosaicoVertical.Image"), System.Drawing.Image)
        Me.tsmMosaicoVertical.Name = "tsmMosaicoVertical"
        Me.tsmMosaicoVertical.Size = New System.Drawing.Size(175, 22)
        Me.tsmMosaicoVertical.Text = "Mosaico &vertical"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(172, 6)
        '
        'tsmCascada
        '
        Me.tsmCascada.Image = CType(resources.GetObject("tsmCascada.Image"), System.Drawing.Image)
        Me.tsmCascada.Name = "tsmCascada"
        Me.tsmCascada.Size = New System.Drawing.Size(175, 22)
        Me.tsmCascada.Text = "&Cascada"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(172, 6)
        '
        'tsmOrganizarIcono
        '
        Me.tsmOrganizarIcono.Name = "tsmOrganizarIcono"
        Me.tsmOrganizarIcono.Size = New System.Drawing.Size(175, 22)
        Me.tsmOrganizarIcono.Text = "&Organizar iconos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(172, 6)
        '
        'tsmCerrarVentana
        '
        Me.tsmCerrarVentana.Image = CType(resources.GetObject("tsmCerrarVentana.Image"), System.Drawing.Image)
        Me.tsmCerrarVentana.Name = "tsmCerrarVentana"
        Me.tsmCerrarVentana.Size = New System.Drawing.Size(175, 22)
        Me.tsmCerrarVentana.Text = "Cerrar &todo"
        '
        'tsmAyuda
        '
        Me.tsmAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAyudaContenido, Me.BuscarActualizacionToolStripMenuItem})
        Me.tsmAyuda.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.tsmAyuda.Name = "tsmAyuda"
        Me.tsmAyuda.Size = New System.Drawing.Size(53, 20)
        Me.tsmAyuda.Text = "Ay&uda"
        '
        'tsmAyudaContenido
        '
        Me.tsmAyudaContenido.Name = "tsmAyudaContenido"
        Me.tsmAyudaContenido.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmAyudaContenido.Size = New System.Drawing.Size(192, 22)
        Me.tsmAyudaContenido.Text = "&Contenido"
        '
        'BuscarActualizacionToolStripMenuItem
        '
        Me.BuscarActualizacionToolStripMenuItem.Image = CType(resources.GetObject("BuscarActualizacionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BuscarActualizacionToolStripMenuItem.Name = "BuscarActualizacionToolStripMenuItem"
        Me.BuscarActualizacionToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.BuscarActualizacionToolStripMenuItem.Text = "Buscar Actualizacion..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AcercaDeToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "&?"
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.AcercaDeToolStripMenuItem.Text = "Acerca de..."
        '
        'entidad
        '
        Me.entidad.AutoSize = False
        Me.entidad.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.entidad.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.entidad.Margin = New System.Windows.Forms.Padding(0)
        Me.entidad.Name = "entidad"
        Me.entidad.Size = New System.Drawing.Size(400, 22)
        Me.entidad.Text = "Nombre Entidad"
        Me.entidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.entidad.ToolTipText = "Municipio"
        '
        'nom_completo
        '
        Me.nom_completo.AutoSize = False
        Me.nom_completo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.nom_completo.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.nom_completo.Margin = New System.Windows.Forms.Padding(0)
        Me.nom_completo.Name = "nom_completo"
        Me.nom_completo.Size = New System.Drawing.Size(350, 24)
        Me.nom_completo.Text = "Nombre completo del usuario"
        Me.nom_completo.ToolTipText = "Nombre completo del usuario"
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.usuario, Me.año, Me.nom_completo, Me.entidad, Me.nom_caja, Me.nom_punto_pago, Me.sys1})
        Me.stb.Location = New System.Drawing.Point(0, 380)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(950, 24)
        Me.stb.TabIndex = 4
        '
        'usuario
        '
        Me.usuario.AutoSize = False
        Me.usuario.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.usuario.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.usuario.Image = CType(resources.GetObject("usuario.Image"), System.Drawing.Image)
        Me.usuario.Margin = New System.Windows.Forms.Padding(0)
        Me.usuario.Name = "usuario"
        Me.usuario.Size = New System.Drawing.Size(150, 24)
        Me.usuario.Text = "Usuario"
        Me.usuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.usuario.ToolTipText = "Nombre del Usuario"
        '
        'año
        '
        Me.año.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.año.ForeColor = System.Drawing.Color.Red
        Me.año.Image = CType(resources.GetObject("año.Image"), System.Drawing.Image)
        Me.año.Name = "año"
        Me.año.Size = New System.Drawing.Size(57, 19)
        Me.año.Text = "Año"
        Me.año.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.año.VisitedLinkColor = System.Drawing.Color.Red
        '
        'nom_caja
        '
        Me.nom_caja.AutoSize = False
        Me.nom_caja.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.nom_caja.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.nom_caja.Margin = New System.Windows.Forms.Padding(0)
        Me.nom_caja.Name = "nom_caja"
        Me.nom_caja.Size = New System.Drawing.Size(150, 22)
        Me.nom_caja.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.nom_caja.ToolTipText = "Caja"
        '
        'nom_punto_pago
        '
        Me.nom_punto_pago.AutoSize = False
        Me.nom_punto_pago.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.nom_punto_pago.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.nom_punto_pago.IsLink = True
        Me.nom_punto_pago.Margin = New System.Windows.Forms.Padding(0)
        Me.nom_punto_pago.Name = "nom_punto_pago"
        Me.nom_punto_pago.Size = New System.Drawing.Size(1, 22)
        Me.nom_punto_pago.Spring = True
        Me.nom_punto_pago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.nom_punto_pago.ToolTipText = "Punto de Pago"
        '
        'sys1
        '
        Me.sys1.Name = "sys1"
        Me.sys1.Size = New System.Drawing.Size(119, 15)
        Me.sys1.Text = "ToolStripStatusLabel1"
        Me.sys1.Visible = False
        '
        'tsMenu
        '
        Me.tsMenu.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSocios, Me.ToolStripSeparator11, Me.ToolStripSplitButton2, Me.ToolStripSeparator9, Me.tsbPlanContable, Me.ToolStripSeparator12, Me.tsbConciliacionBancos, Me.ToolStripSeparator10, Me.tsbBSC, Me.ToolStripSeparator17, Me.tsbSalir})
        Me.tsMenu.Location = New System.Drawing.Point(0, 24)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(950, 39)
        Me.tsMenu.TabIndex = 30
        Me.tsMenu.Text = "ts"
        '
        'tsbSocios
        '
        Me.tsbSocios.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSocios.Image = CType(resources.GetObject("tsbSocios.Image"), System.Drawing.Image)
        Me.tsbSocios.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSocios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSocios.Name = "tsbSocios"
        Me.tsbSocios.Size = New System.Drawing.Size(36, 36)
        Me.tsbSocios.Text = "Tercero"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAjusteInflacion, Me.ToolStripSeparator6, Me.tsbComprobanteCierre, Me.ToolStripMenuItem12, Me.tsbComprobanteContabilidad, Me.ToolStripMenuItem31, Me.tsbComprobanteEgreso, Me.ToolStripMenuItem32, Me.tsbFacturaCompra, Me.tsbFacturaVenta, Me.ToolStripMenuItem33, Me.tsbComprobanteNomina, Me.ToolStripMenuItem34, Me.tsbNotaCredito, Me.ToolStripMenuItem35, Me.tsbNotaDebito, Me.ToolStripMenuItem36, Me.tsbReciboCaja, Me.ToolStripMenuItem40, Me.tsbAjusteContable, Me.ToolStripMenuItem37, Me.tsbNotaContabilidad, Me.ToolStripMenuItem38, Me.tsbSaldosIniciales})
        Me.ToolStripSplitButton2.Image = CType(resources.GetObject("ToolStripSplitButton2.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(48, 36)
        Me.ToolStripSplitButton2.ToolTipText = "Movimientos Contables"
        '
        'tsbAjusteInflacion
        '
        Me.tsbAjusteInflacion.Name = "tsbAjusteInflacion"
        Me.tsbAjusteInflacion.Size = New System.Drawing.Size(244, 22)
        Me.tsbAjusteInflacion.Text = "Ajuste por Inflación..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(241, 6)
        '
        'tsbComprobanteCierre
        '
        Me.tsbComprobanteCierre.Name = "tsbComprobanteCierre"
        Me.tsbComprobanteCierre.Size = New System.Drawing.Size(244, 22)
        Me.tsbComprobanteCierre.Text = "Comprobante de Cierre..."
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(241, 6)
        '
        'tsbComprobanteContabilidad
        '
        Me.tsbComprobanteContabilidad.Name = "tsbComprobanteContabilidad"
        Me.tsbComprobanteContabilidad.Size = New System.Drawing.Size(244, 22)
        Me.tsbComprobanteContabilidad.Text = "Comprobante de Contabilidad..."
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(241, 6)
        '
        'tsbComprobanteEgreso
        '
        Me.tsbComprobanteEgreso.Name = "tsbComprobanteEgreso"
        Me.tsbComprobanteEgreso.Size = New System.Drawing.Size(244, 22)
        Me.tsbComprobanteEgreso.Text = "Comprobante de Egreso..."
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(241, 6)
        '
        'tsbFacturaCompra
        '
        Me.tsbFacturaCompra.Name = "tsbFacturaCompra"
        Me.tsbFacturaCompra.Size = New System.Drawing.Size(244, 22)
        Me.tsbFacturaCompra.Text = "Factura de Compra..."
        '
        'tsbFacturaVenta
        '
        Me.tsbFacturaVenta.Name = "tsbFacturaVenta"
        Me.tsbFacturaVenta.Size = New System.Drawing.Size(244, 22)
        Me.tsbFacturaVenta.Text = "Factura de Venta..."
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(241, 6)
        '
        'tsbComprobanteNomina
        '
        Me.tsbComprobanteNomina.Name = "tsbComprobanteNomina"
        Me.tsbComprobanteNomina.Size = New System.Drawing.Size(244, 22)
        Me.tsbComprobanteNomina.Text = "Comprobante de Nómina..."
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(241, 6)
        '
        'tsbNotaCredito
        '
        Me.tsbNotaCredito.Name = "tsbNotaCredito"
        Me.tsbNotaCredito.Size = New System.Drawing.Size(244, 22)
        Me.tsbNotaCredito.Text = "Nota Crédito..."
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Size = New System.Drawing.Size(241, 6)
        '
        'tsbNotaDebito
        '
        Me.tsbNotaDebito.Name = "tsbNotaDebito"
        Me.tsbNotaDebito.Size = New System.Drawing.Size(244, 22)
        Me.tsbNotaDebito.Text = "Nota Débito..."
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Size = New System.Drawing.Size(241, 6)
        '
        'tsbReciboCaja
        '
        Me.tsbReciboCaja.Name = "tsbReciboCaja"
        Me.tsbReciboCaja.Size = New System.Drawing.Size(244, 22)
        Me.tsbReciboCaja.Text = "Recibo de Caja"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Size = New System.Drawing.Size(241, 6)
        '
        'tsbAjusteContable
        '
        Me.tsbAjusteContable.Name = "tsbAjusteContable"
        Me.tsbAjusteContable.Size = New System.Drawing.Size(244, 22)
        Me.tsbAjusteContable.Text = "Ajuste Contable..."
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.ToolStripMenuItem37.Size = New System.Drawing.Size(241, 6)
        '
        'tsbNotaContabilidad
        '
        Me.tsbNotaContabilidad.Name = "tsbNotaContabilidad"
        Me.tsbNotaContabilidad.Size = New System.Drawing.Size(244, 22)
        Me.tsbNotaContabilidad.Text = "Nota de Contabilidad..."
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Size = New System.Drawing.Size(241, 6)
        '
        'tsbSaldosIniciales
        '
        Me.tsbSaldosIniciales.Name = "tsbSaldosIniciales"
        Me.tsbSaldosIniciales.Size = New System.Drawing.Size(244, 22)
        Me.tsbSaldosIniciales.Text = "Saldos Iniciales..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'tsbPlanContable
        '
        Me.tsbPlanContable.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPlanContable.Image = CType(resources.GetObject("tsbPlanContable.Image"), System.Drawing.Image)
        Me.tsbPlanContable.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPlanContable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPlanContable.Name = "tsbPlanContable"
        Me.tsbPlanContable.Size = New System.Drawing.Size(36, 36)
        Me.tsbPlanContable.Text = "Plan Contable"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'tsbConciliacionBancos
        '
        Me.tsbConciliacionBancos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbConciliacionBancos.Image = CType(resources.GetObject("tsbConciliacionBancos.Image"), System.Drawing.Image)
        Me.tsbConciliacionBancos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbConciliacionBancos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConciliacionBancos.Name = "tsbConciliacionBancos"
        Me.tsbConciliacionBancos.Size = New System.Drawing.Size(36, 36)
        Me.tsbConciliacionBancos.Text = "Conciliación de Bancos"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'tsbBSC
        '
        Me.tsbBSC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbBSC.Image = My.Resources.Resources.BSC
        Me.tsbBSC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbBSC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBSC.Name = "tsbBSC"
        Me.tsbBSC.Size = New System.Drawing.Size(36, 36)
        Me.tsbBSC.Text = "BSC"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 39)
        '
        'tsbSalir
        '
        Me.tsbSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(36, 36)
        Me.tsbSalir.Text = "Salir"
        '
        'tsBarra
        '
        Me.tsBarra.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tsBarra.Location = New System.Drawing.Point(0, 63)
        Me.tsBarra.Name = "tsBarra"
        Me.tsBarra.Size = New System.Drawing.Size(950, 25)
        Me.tsBarra.TabIndex = 32
        Me.tsBarra.Text = "ts"
        '
        'mdiContabilidad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BackgroundImage = My.Resources.Resources.FONDO__1A_GE_2
        Me.ClientSize = New System.Drawing.Size(950, 404)
        Me.Controls.Add(Me.tsBarra)
        Me.Controls.Add(Me.tsMenu)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.stb)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "mdiContabilidad"
        Me.Text = "Contabilidad"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
