<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdinomina
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdinomina))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContratacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPeriodo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSeccionNomina = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalarioPersonal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAuxilio = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBonificacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIncentivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.HorasExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRetroactivoSueldo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmDeduccion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDescuento = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAportePatronal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAportePatronalConcepto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConceptoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaludToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PensionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiesgosLaboralesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAportePatronalSalud = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAportePatronalPension = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrimaDeServiciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VacacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEntidadAporteSalud = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaludToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PensionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiesgosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOperadorPlanillaIntegrada = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionPorcentjesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovedadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAuxilios = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNovedadAuxilio = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCopiarAuxilio = New System.Windows.Forms.ToolStripMenuItem()
        Me.HorasExtrasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrarHorasExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNBonificacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNovedadBonificacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCopiarBonificacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIncentivos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNovedadIncentivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopiarIncentivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRetroactivosSueldos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNovedadRetroactivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCopiarRetroactivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmNDeduccion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNovedadDeduccion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCopiarDeduccion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNDescuento = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmsNovedadDescuento = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCopiarDescuento = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PimasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrarPrimasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VacacionesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistroVacacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NominaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGenerarNomina = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmLiquidacionNomina = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDocumentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGenerarCausacionContable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGenerarDocumentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGenerarDocumentosCesantias = New System.Windows.Forms.ToolStripMenuItem()
        Me.CausarPrimaDeServiciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CausarVacacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteGeneracionNomina = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModificarUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMosaicoHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMosaicoVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCascada = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOrganizarIcono = New System.Windows.Forms.ToolStripMenuItem()
        Me.CerrarVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyudaContenido = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AcercaDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarActualizacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.imgMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.tsBarra = New System.Windows.Forms.ToolStrip()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.Entidad = New System.Windows.Forms.ToolStripStatusLabel()
        Me.usuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.nom_completo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Version = New System.Windows.Forms.ToolStripStatusLabel()
        Me.año = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pagina = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainMenu1.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro, Me.mnuContratacion, Me.NovedadesToolStripMenuItem, Me.NominaToolStripMenuItem, Me.tsmDocumentos, Me.ReportesToolStripMenuItem, Me.mnuHerramientas, Me.tsmVentana, Me.mnuAyuda})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.MdiWindowListItem = Me.tsmVentana
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(746, 24)
        Me.MainMenu1.TabIndex = 5
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSalir})
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmSalir
        '
        Me.tsmSalir.Image = CType(resources.GetObject("tsmSalir.Image"), System.Drawing.Image)
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(96, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'mnuContratacion
        '
        Me.mnuContratacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPeriodo, Me.ToolStripMenuItem14, Me.tsmSeccionNomina, Me.ToolStripMenuItem3, Me.tsmSalarioPersonal, Me.ToolStripMenuItem8, Me.tsmAuxilio, Me.tsmBonificacion, Me.tsmIncentivo, Me.HorasExtrasToolStripMenuItem, Me.tsmRetroactivoSueldo, Me.ToolStripMenuItem1, Me.tsmDeduccion, Me.tsmDescuento, Me.ToolStripMenuItem2, Me.tsmAportePatronal, Me.ToolStripMenuItem9, Me.PrimaDeServiciosToolStripMenuItem, Me.VacacionesToolStripMenuItem, Me.tsmEntidadAporteSalud, Me.tsmOperadorPlanillaIntegrada, Me.ConfiguracionPorcentjesToolStripMenuItem})
        Me.mnuContratacion.Name = "mnuContratacion"
        Me.mnuContratacion.Size = New System.Drawing.Size(95, 20)
        Me.mnuContratacion.Text = "C&onfiguración"
        '
        'tsmPeriodo
        '
        Me.tsmPeriodo.Name = "tsmPeriodo"
        Me.tsmPeriodo.Size = New System.Drawing.Size(227, 22)
        Me.tsmPeriodo.Text = "Periodo de liquidación..."
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(224, 6)
        '
        'tsmSeccionNomina
        '
        Me.tsmSeccionNomina.Name = "tsmSeccionNomina"
        Me.tsmSeccionNomina.Size = New System.Drawing.Size(227, 22)
        Me.tsmSeccionNomina.Text = "Sección de nómina..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(224, 6)
        '
        'tsmSalarioPersonal
        '
        Me.tsmSalarioPersonal.Name = "tsmSalarioPersonal"
        Me.tsmSalarioPersonal.Size = New System.Drawing.Size(227, 22)
        Me.tsmSalarioPersonal.Text = "Salario personal..."
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(224, 6)
        '
        'tsmAuxilio
        '
        Me.tsmAuxilio.Name = "tsmAuxilio"
        Me.tsmAuxilio.Size = New System.Drawing.Size(227, 22)
        Me.tsmAuxilio.Text = "Auxilio..."
        '
        'tsmBonificacion
        '
        Me.tsmBonificacion.Name = "tsmBonificacion"
        Me.tsmBonificacion.Size = New System.Drawing.Size(227, 22)
        Me.tsmBonificacion.Text = "Bonificación..."
        '
        'tsmIncentivo
        '
        Me.tsmIncentivo.Name = "tsmIncentivo"
        Me.tsmIncentivo.Size = New System.Drawing.Size(227, 22)
        Me.tsmIncentivo.Text = "Incentivo..."
        '
        'HorasExtrasToolStripMenuItem
        '
        Me.HorasExtrasToolStripMenuItem.Name = "HorasExtrasToolStripMenuItem"
        Me.HorasExtrasToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.HorasExtrasToolStripMenuItem.Text = "Horas Extras"
        '
        'tsmRetroactivoSueldo
        '
        Me.tsmRetroactivoSueldo.Name = "tsmRetroactivoSueldo"
        Me.tsmRetroactivoSueldo.Size = New System.Drawing.Size(227, 22)
        Me.tsmRetroactivoSueldo.Text = "Retroactivo sueldo..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(224, 6)
        '
        'tsmDeduccion
        '
        Me.tsmDeduccion.Name = "tsmDeduccion"
        Me.tsmDeduccion.Size = New System.Drawing.Size(227, 22)
        Me.tsmDeduccion.Text = "Deducción..."
        '
        'tsmDescuento
        '
        Me.tsmDescuento.Name = "tsmDescuento"
        Me.tsmDescuento.Size = New System.Drawing.Size(227, 22)
        Me.tsmDescuento.Text = "Descuento..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(224, 6)
        '
        'tsmAportePatronal
        '
        Me.tsmAportePatronal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAportePatronalConcepto, Me.ToolStripMenuItem13, Me.tsmAportePatronalSalud, Me.tsmAportePatronalPension})
        Me.tsmAportePatronal.Name = "tsmAportePatronal"
        Me.tsmAportePatronal.Size = New System.Drawing.Size(227, 22)
        Me.tsmAportePatronal.Text = "Aportes"
        '
        'tsmAportePatronalConcepto
        '
        Me.tsmAportePatronalConcepto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConceptoToolStripMenuItem, Me.SaludToolStripMenuItem1, Me.PensionToolStripMenuItem1, Me.RiesgosLaboralesToolStripMenuItem})
        Me.tsmAportePatronalConcepto.Name = "tsmAportePatronalConcepto"
        Me.tsmAportePatronalConcepto.Size = New System.Drawing.Size(135, 22)
        Me.tsmAportePatronalConcepto.Text = "Patronal"
        '
        'ConceptoToolStripMenuItem
        '
        Me.ConceptoToolStripMenuItem.Name = "ConceptoToolStripMenuItem"
        Me.ConceptoToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ConceptoToolStripMenuItem.Text = "Concepto..."
        '
        'SaludToolStripMenuItem1
        '
        Me.SaludToolStripMenuItem1.Name = "SaludToolStripMenuItem1"
        Me.SaludToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.SaludToolStripMenuItem1.Text = "Salud..."
        '
        'PensionToolStripMenuItem1
        '
        Me.PensionToolStripMenuItem1.Name = "PensionToolStripMenuItem1"
        Me.PensionToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.PensionToolStripMenuItem1.Text = "Pension..."
        '
        'RiesgosLaboralesToolStripMenuItem
        '
        Me.RiesgosLaboralesToolStripMenuItem.Name = "RiesgosLaboralesToolStripMenuItem"
        Me.RiesgosLaboralesToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.RiesgosLaboralesToolStripMenuItem.Text = "Riesgos Laborales..."
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(132, 6)
        '
        'tsmAportePatronalSalud
        '
        Me.tsmAportePatronalSalud.Name = "tsmAportePatronalSalud"
        Me.tsmAportePatronalSalud.Size = New System.Drawing.Size(135, 22)
        Me.tsmAportePatronalSalud.Text = "Parafiscales"
        '
        'tsmAportePatronalPension
        '
        Me.tsmAportePatronalPension.Name = "tsmAportePatronalPension"
        Me.tsmAportePatronalPension.Size = New System.Drawing.Size(135, 22)
        Me.tsmAportePatronalPension.Text = "Cesantias"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(224, 6)
        '
        'PrimaDeServiciosToolStripMenuItem
        '
        Me.PrimaDeServiciosToolStripMenuItem.Name = "PrimaDeServiciosToolStripMenuItem"
        Me.PrimaDeServiciosToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.PrimaDeServiciosToolStripMenuItem.Text = "Primas"
        '
        'VacacionesToolStripMenuItem
        '
        Me.VacacionesToolStripMenuItem.Name = "VacacionesToolStripMenuItem"
        Me.VacacionesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.VacacionesToolStripMenuItem.Text = "Vacaciones"
        '
        'tsmEntidadAporteSalud
        '
        Me.tsmEntidadAporteSalud.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaludToolStripMenuItem, Me.PensionToolStripMenuItem, Me.RiesgosToolStripMenuItem})
        Me.tsmEntidadAporteSalud.Name = "tsmEntidadAporteSalud"
        Me.tsmEntidadAporteSalud.Size = New System.Drawing.Size(227, 22)
        Me.tsmEntidadAporteSalud.Text = "Entidad aporte..."
        '
        'SaludToolStripMenuItem
        '
        Me.SaludToolStripMenuItem.Name = "SaludToolStripMenuItem"
        Me.SaludToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.SaludToolStripMenuItem.Text = "Salud..."
        '
        'PensionToolStripMenuItem
        '
        Me.PensionToolStripMenuItem.Name = "PensionToolStripMenuItem"
        Me.PensionToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.PensionToolStripMenuItem.Text = "Pension..."
        '
        'RiesgosToolStripMenuItem
        '
        Me.RiesgosToolStripMenuItem.Name = "RiesgosToolStripMenuItem"
        Me.RiesgosToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.RiesgosToolStripMenuItem.Text = "Riesgos..."
        '
        'tsmOperadorPlanillaIntegrada
        '
        Me.tsmOperadorPlanillaIntegrada.Name = "tsmOperadorPlanillaIntegrada"
        Me.tsmOperadorPlanillaIntegrada.Size = New System.Drawing.Size(227, 22)
        Me.tsmOperadorPlanillaIntegrada.Text = "Operador planilla integrada..."
        '
        'ConfiguracionPorcentjesToolStripMenuItem
        '
        Me.ConfiguracionPorcentjesToolStripMenuItem.Name = "ConfiguracionPorcentjesToolStripMenuItem"
        Me.ConfiguracionPorcentjesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ConfiguracionPorcentjesToolStripMenuItem.Text = "Configuracion Porcentajes..."
        '
        'NovedadesToolStripMenuItem
        '
        Me.NovedadesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAuxilios, Me.HorasExtrasToolStripMenuItem1, Me.tsmNBonificacion, Me.tsmIncentivos, Me.tsmRetroactivosSueldos, Me.ToolStripSeparator1, Me.tsmNDeduccion, Me.tsmNDescuento, Me.ToolStripMenuItem6, Me.PimasToolStripMenuItem, Me.VacacionesToolStripMenuItem1})
        Me.NovedadesToolStripMenuItem.Name = "NovedadesToolStripMenuItem"
        Me.NovedadesToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.NovedadesToolStripMenuItem.Text = "Novedades"
        '
        'tsmAuxilios
        '
        Me.tsmAuxilios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNovedadAuxilio, Me.ToolStripMenuItem5, Me.tsmCopiarAuxilio})
        Me.tsmAuxilios.Name = "tsmAuxilios"
        Me.tsmAuxilios.Size = New System.Drawing.Size(182, 22)
        Me.tsmAuxilios.Text = "Auxilios"
        '
        'tsmNovedadAuxilio
        '
        Me.tsmNovedadAuxilio.Name = "tsmNovedadAuxilio"
        Me.tsmNovedadAuxilio.Size = New System.Drawing.Size(156, 22)
        Me.tsmNovedadAuxilio.Text = "Auxilio..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(153, 6)
        '
        'tsmCopiarAuxilio
        '
        Me.tsmCopiarAuxilio.Name = "tsmCopiarAuxilio"
        Me.tsmCopiarAuxilio.Size = New System.Drawing.Size(156, 22)
        Me.tsmCopiarAuxilio.Text = "Copiar auxilio..."
        '
        'HorasExtrasToolStripMenuItem1
        '
        Me.HorasExtrasToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistrarHorasExtrasToolStripMenuItem})
        Me.HorasExtrasToolStripMenuItem1.Name = "HorasExtrasToolStripMenuItem1"
        Me.HorasExtrasToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.HorasExtrasToolStripMenuItem1.Text = "Horas Extras"
        '
        'RegistrarHorasExtrasToolStripMenuItem
        '
        Me.RegistrarHorasExtrasToolStripMenuItem.Name = "RegistrarHorasExtrasToolStripMenuItem"
        Me.RegistrarHorasExtrasToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.RegistrarHorasExtrasToolStripMenuItem.Text = "Registrar horas extras..."
        '
        'tsmNBonificacion
        '
        Me.tsmNBonificacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNovedadBonificacion, Me.ToolStripMenuItem12, Me.tsmCopiarBonificacion})
        Me.tsmNBonificacion.Name = "tsmNBonificacion"
        Me.tsmNBonificacion.Size = New System.Drawing.Size(182, 22)
        Me.tsmNBonificacion.Text = "Bonificaciones"
        '
        'tsmNovedadBonificacion
        '
        Me.tsmNovedadBonificacion.Name = "tsmNovedadBonificacion"
        Me.tsmNovedadBonificacion.Size = New System.Drawing.Size(187, 22)
        Me.tsmNovedadBonificacion.Text = "Bonificación..."
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(184, 6)
        '
        'tsmCopiarBonificacion
        '
        Me.tsmCopiarBonificacion.Name = "tsmCopiarBonificacion"
        Me.tsmCopiarBonificacion.Size = New System.Drawing.Size(187, 22)
        Me.tsmCopiarBonificacion.Text = "Copiar bonificación..."
        '
        'tsmIncentivos
        '
        Me.tsmIncentivos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNovedadIncentivo, Me.ToolStripMenuItem17, Me.CopiarIncentivoToolStripMenuItem})
        Me.tsmIncentivos.Name = "tsmIncentivos"
        Me.tsmIncentivos.Size = New System.Drawing.Size(182, 22)
        Me.tsmIncentivos.Text = "Incentivos"
        '
        'tsmNovedadIncentivo
        '
        Me.tsmNovedadIncentivo.Name = "tsmNovedadIncentivo"
        Me.tsmNovedadIncentivo.Size = New System.Drawing.Size(183, 22)
        Me.tsmNovedadIncentivo.Text = "Novedad incentivo..."
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(180, 6)
        '
        'CopiarIncentivoToolStripMenuItem
        '
        Me.CopiarIncentivoToolStripMenuItem.Name = "CopiarIncentivoToolStripMenuItem"
        Me.CopiarIncentivoToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.CopiarIncentivoToolStripMenuItem.Text = "Copiar incentivo..."
        '
        'tsmRetroactivosSueldos
        '
        Me.tsmRetroactivosSueldos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNovedadRetroactivo, Me.ToolStripMenuItem15, Me.tsmCopiarRetroactivo})
        Me.tsmRetroactivosSueldos.Name = "tsmRetroactivosSueldos"
        Me.tsmRetroactivosSueldos.Size = New System.Drawing.Size(182, 22)
        Me.tsmRetroactivosSueldos.Text = "Retroactivos sueldos"
        '
        'tsmNovedadRetroactivo
        '
        Me.tsmNovedadRetroactivo.Name = "tsmNovedadRetroactivo"
        Me.tsmNovedadRetroactivo.Size = New System.Drawing.Size(191, 22)
        Me.tsmNovedadRetroactivo.Text = "Novedad retroactivo..."
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(188, 6)
        '
        'tsmCopiarRetroactivo
        '
        Me.tsmCopiarRetroactivo.Name = "tsmCopiarRetroactivo"
        Me.tsmCopiarRetroactivo.Size = New System.Drawing.Size(191, 22)
        Me.tsmCopiarRetroactivo.Text = "Copiar retroactivo..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(179, 6)
        '
        'tsmNDeduccion
        '
        Me.tsmNDeduccion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNovedadDeduccion, Me.ToolStripMenuItem10, Me.tsmCopiarDeduccion})
        Me.tsmNDeduccion.Name = "tsmNDeduccion"
        Me.tsmNDeduccion.Size = New System.Drawing.Size(182, 22)
        Me.tsmNDeduccion.Text = "Deducciones"
        '
        'tsmNovedadDeduccion
        '
        Me.tsmNovedadDeduccion.Name = "tsmNovedadDeduccion"
        Me.tsmNovedadDeduccion.Size = New System.Drawing.Size(177, 22)
        Me.tsmNovedadDeduccion.Text = "Deducción..."
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(174, 6)
        '
        'tsmCopiarDeduccion
        '
        Me.tsmCopiarDeduccion.Name = "tsmCopiarDeduccion"
        Me.tsmCopiarDeduccion.Size = New System.Drawing.Size(177, 22)
        Me.tsmCopiarDeduccion.Text = "Copiar deducción..."
        '
        'tsmNDescuento
        '
        Me.tsmNDescuento.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmsNovedadDescuento, Me.ToolStripMenuItem11, Me.tsmCopiarDescuento})
        Me.tsmNDescuento.Name = "tsmNDescuento"
        Me.tsmNDescuento.Size = New System.Drawing.Size(182, 22)
        Me.tsmNDescuento.Text = "Descuentos"
        '
        'tmsNovedadDescuento
        '
        Me.tmsNovedadDescuento.Name = "tmsNovedadDescuento"
        Me.tmsNovedadDescuento.Size = New System.Drawing.Size(176, 22)
        Me.tmsNovedadDescuento.Text = "Descuento..."
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(173, 6)
        '
        'tsmCopiarDescuento
        '
        Me.tsmCopiarDescuento.Name = "tsmCopiarDescuento"
        Me.tsmCopiarDescuento.Size = New System.Drawing.Size(176, 22)
        Me.tsmCopiarDescuento.Text = "Copiar descuento..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(179, 6)
        '
        'PimasToolStripMenuItem
        '
        Me.PimasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistrarPrimasToolStripMenuItem})
        Me.PimasToolStripMenuItem.Name = "PimasToolStripMenuItem"
        Me.PimasToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.PimasToolStripMenuItem.Text = "Pimas"
        '
        'RegistrarPrimasToolStripMenuItem
        '
        Me.RegistrarPrimasToolStripMenuItem.Name = "RegistrarPrimasToolStripMenuItem"
        Me.RegistrarPrimasToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.RegistrarPrimasToolStripMenuItem.Text = "Registrar Primas"
        '
        'VacacionesToolStripMenuItem1
        '
        Me.VacacionesToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistroVacacionesToolStripMenuItem})
        Me.VacacionesToolStripMenuItem1.Name = "VacacionesToolStripMenuItem1"
        Me.VacacionesToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.VacacionesToolStripMenuItem1.Text = "vacaciones"
        '
        'RegistroVacacionesToolStripMenuItem
        '
        Me.RegistroVacacionesToolStripMenuItem.Name = "RegistroVacacionesToolStripMenuItem"
        Me.RegistroVacacionesToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.RegistroVacacionesToolStripMenuItem.Text = "Registro Vacaciones.."
        '
        'NominaToolStripMenuItem
        '
        Me.NominaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmGenerarNomina, Me.ToolStripMenuItem7, Me.tsmLiquidacionNomina})
        Me.NominaToolStripMenuItem.Name = "NominaToolStripMenuItem"
        Me.NominaToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.NominaToolStripMenuItem.Text = "Nomina"
        '
        'tsmGenerarNomina
        '
        Me.tsmGenerarNomina.Name = "tsmGenerarNomina"
        Me.tsmGenerarNomina.Size = New System.Drawing.Size(189, 22)
        Me.tsmGenerarNomina.Text = "Generar de nómina..."
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(186, 6)
        '
        'tsmLiquidacionNomina
        '
        Me.tsmLiquidacionNomina.Name = "tsmLiquidacionNomina"
        Me.tsmLiquidacionNomina.Size = New System.Drawing.Size(189, 22)
        Me.tsmLiquidacionNomina.Text = "Liquidar de  nómina..."
        '
        'tsmDocumentos
        '
        Me.tsmDocumentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmGenerarCausacionContable, Me.ToolStripMenuItem18, Me.tsmGenerarDocumentos, Me.ToolStripMenuItem16, Me.tsmGenerarDocumentosCesantias, Me.CausarPrimaDeServiciosToolStripMenuItem, Me.CausarVacacionesToolStripMenuItem})
        Me.tsmDocumentos.Name = "tsmDocumentos"
        Me.tsmDocumentos.Size = New System.Drawing.Size(87, 20)
        Me.tsmDocumentos.Text = "Documentos"
        '
        'tsmGenerarCausacionContable
        '
        Me.tsmGenerarCausacionContable.Name = "tsmGenerarCausacionContable"
        Me.tsmGenerarCausacionContable.Size = New System.Drawing.Size(325, 22)
        Me.tsmGenerarCausacionContable.Text = "Causar Nomina..."
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(322, 6)
        '
        'tsmGenerarDocumentos
        '
        Me.tsmGenerarDocumentos.Name = "tsmGenerarDocumentos"
        Me.tsmGenerarDocumentos.Size = New System.Drawing.Size(325, 22)
        Me.tsmGenerarDocumentos.Text = "Generar documentos patronales y parafiscales..."
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(322, 6)
        '
        'tsmGenerarDocumentosCesantias
        '
        Me.tsmGenerarDocumentosCesantias.Name = "tsmGenerarDocumentosCesantias"
        Me.tsmGenerarDocumentosCesantias.Size = New System.Drawing.Size(325, 22)
        Me.tsmGenerarDocumentosCesantias.Text = "Provisionar  cesantías..."
        '
        'CausarPrimaDeServiciosToolStripMenuItem
        '
        Me.CausarPrimaDeServiciosToolStripMenuItem.Name = "CausarPrimaDeServiciosToolStripMenuItem"
        Me.CausarPrimaDeServiciosToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Me.CausarPrimaDeServiciosToolStripMenuItem.Text = "Provisionar Prima de Servicios"
        '
        'CausarVacacionesToolStripMenuItem
        '
        Me.CausarVacacionesToolStripMenuItem.Name = "CausarVacacionesToolStripMenuItem"
        Me.CausarVacacionesToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Me.CausarVacacionesToolStripMenuItem.Text = "Provisionar  Vacaciones..."
        '
        'ReportesToolStripMenuItem
        '
        Me.ReportesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReporteGeneracionNomina})
        Me.ReportesToolStripMenuItem.Name = "ReportesToolStripMenuItem"
        Me.ReportesToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ReportesToolStripMenuItem.Text = "&Reportes"
        '
        'ReporteGeneracionNomina
        '
        Me.ReporteGeneracionNomina.Name = "ReporteGeneracionNomina"
        Me.ReporteGeneracionNomina.Size = New System.Drawing.Size(203, 22)
        Me.ReporteGeneracionNomina.Text = "Generación de nomina..."
        '
        'mnuHerramientas
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModificarUsuario})
        Me.mnuHerramientas.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(90, 20)
        Me.mnuHerramientas.Text = "&Herramientas"
        '
        'mnuModificarUsuario
        '
        Me.mnuModificarUsuario.Name = "mnuModificarUsuario"
        Me.mnuModificarUsuario.Size = New System.Drawing.Size(224, 22)
        Me.mnuModificarUsuario.Text = "&Modificar datos de usuario..."
        '
        'tsmVentana
        '
        Me.tsmVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMosaicoHorizontal, Me.btnMosaicoVertical, Me.mnuCascada, Me.mnuOrganizarIcono, Me.CerrarVentana})
        Me.tsmVentana.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.tsmVentana.Name = "tsmVentana"
        Me.tsmVentana.Size = New System.Drawing.Size(61, 20)
        Me.tsmVentana.Text = "&Ventana"
        '
        'btnMosaicoHorizontal
        '
        Me.btnMosaicoHorizontal.Image = CType(resources.GetObject("btnMosaicoHorizontal.Image"), System.Drawing.Image)
        Me.btnMosaicoHorizontal.Name = "btnMosaicoHorizontal"
        Me.btnMosaicoHorizontal.Size = New System.Drawing.Size(175, 22)
        Me.btnMosaicoHorizontal.Text = "Mosaico &horizontal"
        '
        'btnMosaicoVertical
        '
        Me.btnMosaicoVertical.Image = CType(resources.GetObject("btnMosaicoVertical.Image"), System.Drawing.Image)
        Me.btnMosaicoVertical.Name = "btnMosaicoVertical"
        Me.btnMosaicoVertical.Size = New System.Drawing.Size(175, 22)
        Me.btnMosaicoVertical.Text = "Mosaico &vertical"
        '
        'mnuCascada
        '
        Me.mnuCascada.Image = CType(resources.GetObject("mnuCascada.Image"), System.Drawing.Image)
        Me.mnuCascada.Name = "mnuCascada"
        Me.mnuCascada.Size = New System.Drawing.Size(175, 22)
        Me.mnuCascada.Text = "&Cascada"
        '
        'mnuOrganizarIcono
        '
        Me.mnuOrganizarIcono.Name = "mnuOrganizarIcono"
        Me.mnuOrganizarIcono.Size = New System.Drawing.Size(175, 22)
        Me.mnuOrganizarIcono.Text = "&Organizar iconos"
        '
        'CerrarVentana
        '
        Me.CerrarVentana.Image = CType(resources.GetObject("CerrarVentana.Image"), System.Drawing.Image)
        Me.CerrarVentana.Name = "CerrarVentana"
        Me.CerrarVentana.Size = New System.Drawing.Size(175, 22)
        Me.CerrarVentana.Text = "C&errar"
        '
        'mnuAyuda
        '
        Me.mnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAyudaContenido, Me.ToolStripMenuItem4, Me.AcercaDe, Me.BuscarActualizacionesToolStripMenuItem})
        Me.mnuAyuda.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuAyuda.Name = "mnuAyuda"
        Me.mnuAyuda.Size = New System.Drawing.Size(53, 20)
        Me.mnuAyuda.Text = "Ay&uda"
        '
        'mnuAyudaContenido
        '
        Me.mnuAyudaContenido.Name = "mnuAyudaContenido"
        Me.mnuAyudaContenido.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuAyudaContenido.Size = New System.Drawing.Size(203, 22)
        Me.mnuAyudaContenido.Text = "&Contenido"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(200, 6)
        '
        'AcercaDe
        '
        Me.AcercaDe.Image = CType(resources.GetObject("AcercaDe.Image"), System.Drawing.Image)
        Me.AcercaDe.Name = "AcercaDe"
        Me.AcercaDe.Size = New System.Drawing.Size(203, 22)
        Me.AcercaDe.Text = "Acerca de ZALRAVEX..."
        '
        'BuscarActualizacionesToolStripMenuItem
        '
        Me.BuscarActualizacionesToolStripMenuItem.Image = CType(resources.GetObject("BuscarActualizacionesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BuscarActualizacionesToolStripMenuItem.Name = "BuscarActualizacionesToolStripMenuItem"
        Me.BuscarActualizacionesToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.BuscarActualizacionesToolStripMenuItem.Text = "Buscar Actualizaciones..."
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "Factura")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "Factura Detallada")
        Me.ImageList1.Images.SetKeyName(6, "Predio")
        Me.ImageList1.Images.SetKeyName(7, "Salir")
        '
        'imgMenu
        '
        Me.imgMenu.ImageStream = CType(resources.GetObject("imgMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMenu.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imgMenu.Images.SetKeyName(0, "Nuevo")
        Me.imgMenu.Images.SetKeyName(1, "Guardar")
        Me.imgMenu.Images.SetKeyName(2, "Modificar")
        Me.imgMenu.Images.SetKeyName(3, "Eliminar")
        Me.imgMenu.Images.SetKeyName(4, "Buscar")
        Me.imgMenu.Images.SetKeyName(5, "Refrescar")
        Me.imgMenu.Images.SetKeyName(6, "Imprimir")
        Me.imgMenu.Images.SetKeyName(7, "Cerrar")
        Me.imgMenu.Images.SetKeyName(8, "Factura")
        Me.imgMenu.Images.SetKeyName(9, "Factura Detallada")
        Me.imgMenu.Images.SetKeyName(10, "Salir")
        '
        'tsBarra
        '
        Me.tsBarra.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tsBarra.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsBarra.Location = New System.Drawing.Point(0, 24)
        Me.tsBarra.Name = "tsBarra"
        Me.tsBarra.Size = New System.Drawing.Size(746, 25)
        Me.tsBarra.TabIndex = 40
        Me.tsBarra.Text = "ToolStrip2"
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Entidad, Me.usuario, Me.nom_completo, Me.Version, Me.año, Me.pagina})
        Me.stb.Location = New System.Drawing.Point(0, 283)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(746, 24)
        Me.stb.TabIndex = 44
        '
        'Entidad
        '
        Me.Entidad.AutoSize = False
        Me.Entidad.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Entidad.Image = CType(resources.GetObject("Entidad.Image"), System.Drawing.Image)
        Me.Entidad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Entidad.Margin = New System.Windows.Forms.Padding(0)
        Me.Entidad.Name = "Entidad"
        Me.Entidad.Size = New System.Drawing.Size(330, 24)
        Me.Entidad.Text = "Entidad"
        Me.Entidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Entidad.ToolTipText = "Año de Trabajo"
        '
        'usuario
        '
        Me.usuario.AutoSize = False
        Me.usuario.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.usuario.Image = CType(resources.GetObject("usuario.Image"), System.Drawing.Image)
        Me.usuario.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.usuario.Margin = New System.Windows.Forms.Padding(0)
        Me.usuario.Name = "usuario"
        Me.usuario.Size = New System.Drawing.Size(160, 24)
        Me.usuario.Text = "Usuario"
        Me.usuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.usuario.ToolTipText = "Nombre del Usuario"
        '
        'nom_completo
        '
        Me.nom_completo.AutoSize = False
        Me.nom_completo.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.nom_completo.Margin = New System.Windows.Forms.Padding(0)
        Me.nom_completo.Name = "nom_completo"
        Me.nom_completo.Size = New System.Drawing.Size(150, 24)
        Me.nom_completo.Text = "Nombre completo del usuario"
        Me.nom_completo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.nom_completo.ToolTipText = "Nombre completo del usuario"
        '
        'Version
        '
        Me.Version.AutoSize = False
        Me.Version.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Version.Margin = New System.Windows.Forms.Padding(0)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(90, 24)
        Me.Version.Text = "Version"
        Me.Version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'año
        '
        Me.año.AutoSize = False
        Me.año.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.año.Margin = New System.Windows.Forms.Padding(0)
        Me.año.Name = "año"
        Me.año.Size = New System.Drawing.Size(70, 24)
        Me.año.Text = "Año"
        Me.año.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.año.ToolTipText = "Año de Trabajo"
        '
        'pagina
        '
        Me.pagina.AutoSize = False
        Me.pagina.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.pagina.IsLink = True
        Me.pagina.Margin = New System.Windows.Forms.Padding(0)
        Me.pagina.Name = "pagina"
        Me.pagina.Size = New System.Drawing.Size(165, 24)
        Me.pagina.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mdinomina
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.BackgroundImage = My.Resources.Resources.FONDO__1A_GE_
        Me.ClientSize = New System.Drawing.Size(746, 307)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.tsBarra)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "mdinomina"
        Me.Text = "ZALRAVEX MYPYME - Nómina"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuHerramientas As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuModificarUsuario As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAyuda As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAyudaContenido As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents imgMenu As System.Windows.Forms.ImageList
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmVentana As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnMosaicoHorizontal As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnMosaicoVertical As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCascada As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOrganizarIcono As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContratacion As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsBarra As System.Windows.Forms.ToolStrip
    Friend WithEvents ReportesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AcercaDe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CerrarVentana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAuxilio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmDeduccion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBonificacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDescuento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NominaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGenerarNomina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAportePatronal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NovedadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAuxilios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNBonificacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmNDeduccion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmLiquidacionNomina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteGeneracionNomina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSalarioPersonal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmEntidadAporteSalud As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNDescuento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNovedadAuxilio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCopiarAuxilio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmNovedadDeduccion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCopiarDeduccion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmsNovedadDescuento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCopiarDescuento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNovedadBonificacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCopiarBonificacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAportePatronalConcepto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAportePatronalSalud As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAportePatronalPension As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRetroactivoSueldo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSeccionNomina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRetroactivosSueldos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNovedadRetroactivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCopiarRetroactivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIncentivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIncentivos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNovedadIncentivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopiarIncentivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDocumentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmGenerarCausacionContable As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents stb As System.Windows.Forms.StatusStrip
    Public WithEvents Entidad As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents usuario As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents nom_completo As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents Version As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents año As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents pagina As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGenerarDocumentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOperadorPlanillaIntegrada As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGenerarDocumentosCesantias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HorasExtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HorasExtrasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrarHorasExtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPeriodo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfiguracionPorcentjesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CausarPrimaDeServiciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrimaDeServiciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PimasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrarPrimasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BuscarActualizacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CausarVacacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VacacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VacacionesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistroVacacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaludToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PensionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RiesgosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConceptoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaludToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PensionToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RiesgosLaboralesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
