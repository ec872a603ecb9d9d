<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdisysalmacen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdisysalmacen))
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMovimiento = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOrdenCompra = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSepRadicacion = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmOrdenIngreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOrdenEgreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.AplicaVNRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BodegaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManofacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FabriacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdenesDeProduccionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlaneacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanificacionDeLaOrdenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListaDeMaterialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDatosBasicos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArtículosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmArticulo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsignarArticuloTipoIngreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEnlaceArticuloTipoDeIngreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsignarArticuloTipoEgreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEnlaceArticuloTipoEgreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsignarArticulosVNRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjusteVNAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmTercero = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Grupo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Subgrupo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPresentaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUnidadMedida = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmMarca = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmModelo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLinea = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReferencia = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmTipoIngreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTipoEgreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReporteOrdenCompra = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepReportesRadicacion = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmReporteOrdenIngreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepReportesRadicacionDependencia = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmReporteOrdenEgreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReporteContratoSuministro = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegistroDetalladoCompras = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Existencia = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExistenciaGrupoSubgrupo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecalcularKardex = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActualizarCodigoArticulo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActualizarCodigoSubgrupo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActualizarCodigosGrupo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.DatoGeneral = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmDatosUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmReconectar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActualizarMovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdenIngresoActualizar = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdenEgresoActualizar = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCascada = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmOrganizarIconos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCerrarTodo = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarActualizacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOrdenCompra = New System.Windows.Forms.ToolStripButton()
        Me.tsbSepRadicacion = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbOrdenIngreso = New System.Windows.Forms.ToolStripButton()
        Me.tsbSepRadicacionDependencia = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbOrdenEgreso = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.usuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.nom_completo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.año = New System.Windows.Forms.ToolStripStatusLabel()
        Me.entidad = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Version = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sys = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sys1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsBarra = New System.Windows.Forms.ToolStrip()
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrVersion = New System.Windows.Forms.Timer(Me.components)
        Me.tmrParpadeo = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro, Me.tsmMovimiento, Me.ManofacturaToolStripMenuItem, Me.tsmDatosBasicos, Me.tsmReportes, Me.ToolsMenu, Me.WindowsMenu, Me.HelpMenu})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.MdiWindowListItem = Me.WindowsMenu
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(935, 24)
        Me.MainMenu.TabIndex = 5
        Me.MainMenu.Text = "MenuStrip"
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSalir})
        Me.tsmRegistro.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmSalir
        '
        Me.tsmSalir.Image = CType(resources.GetObject("tsmSalir.Image"), System.Drawing.Image)
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.tsmSalir.Size = New System.Drawing.Size(139, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'tsmMovimiento
        '
        Me.tsmMovimiento.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmOrdenCompra, Me.tsmSepRadicacion, Me.tsmOrdenIngreso, Me.tsmOrdenEgreso, Me.AplicaVNRToolStripMenuItem, Me.BodegaToolStripMenuItem})
        Me.tsmMovimiento.Name = "tsmMovimiento"
        Me.tsmMovimiento.Size = New System.Drawing.Size(89, 20)
        Me.tsmMovimiento.Text = "&Movimientos"
        '
        'tsmOrdenCompra
        '
        Me.tsmOrdenCompra.Image = CType(resources.GetObject("tsmOrdenCompra.Image"), System.Drawing.Image)
        Me.tsmOrdenCompra.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsmOrdenCompra.Name = "tsmOrdenCompra"
        Me.tsmOrdenCompra.Size = New System.Drawing.Size(214, 22)
        Me.tsmOrdenCompra.Text = "Orden  de Pedido/Compra"
        '
        'tsmSepRadicacion
        '
        Me.tsmSepRadicacion.Name = "tsmSepRadicacion"
        Me.tsmSepRadicacion.Size = New System.Drawing.Size(211, 6)
        '
        'tsmOrdenIngreso
        '
        Me.tsmOrdenIngreso.Image = CType(resources.GetObject("tsmOrdenIngreso.Image"), System.Drawing.Image)
        Me.tsmOrdenIngreso.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsmOrdenIngreso.Name = "tsmOrdenIngreso"
        Me.tsmOrdenIngreso.Size = New System.Drawing.Size(214, 22)
        Me.tsmOrdenIngreso.Text = "Orden de Ingreso"
        '
        'tsmOrdenEgreso
        '
        Me.tsmOrdenEgreso.Image = CType(resources.GetObject("tsmOrdenEgreso.Image"), System.Drawing.Image)
        Me.tsmOrdenEgreso.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsmOrdenEgreso.Name = "tsmOrdenEgreso"
        Me.tsmOrdenEgreso.Size = New System.Drawing.Size(214, 22)
        Me.tsmOrdenEgreso.Text = "Orden de Egreso"
        '
        'AplicaVNRToolStripMenuItem
        '
        Me.AplicaVNRToolStripMenuItem.Image = CType(resources.GetObject("AplicaVNRToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AplicaVNRToolStripMenuItem.Name = "AplicaVNRToolStripMenuItem"
        Me.AplicaVNRToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.AplicaVNRToolStripMenuItem.Text = "Aplica VNR"
        '
        'BodegaToolStripMenuItem
        '
        Me.BodegaToolStripMenuItem.Image = CType(resources.GetObject("BodegaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BodegaToolStripMenuItem.Name = "BodegaToolStripMenuItem"
        Me.BodegaToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.BodegaToolStripMenuItem.Text = "Bodega"
        '
        'ManofacturaToolStripMenuItem
        '
        Me.ManofacturaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FabriacionToolStripMenuItem, Me.PlaneacionToolStripMenuItem, Me.ProductosToolStripMenuItem})
        Me.ManofacturaToolStripMenuItem.Name = "ManofacturaToolStripMenuItem"
        Me.ManofacturaToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.ManofacturaToolStripMenuItem.Text = "Manofactura"
        '
        'FabriacionToolStripMenuItem
        '
        Me.FabriacionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrdenesDeProduccionToolStripMenuItem})
        Me.FabriacionToolStripMenuItem.Name = "FabriacionToolStripMenuItem"
        Me.FabriacionToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.FabriacionToolStripMenuItem.Text = "Fabriacion"
        '
        'OrdenesDeProduccionToolStripMenuItem
        '
        Me.OrdenesDeProduccionToolStripMenuItem.Name = "OrdenesDeProduccionToolStripMenuItem"
        Me.OrdenesDeProduccionToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OrdenesDeProduccionToolStripMenuItem.Text = "Ordenes de Produccion..."
        '
        'PlaneacionToolStripMenuItem
        '
        Me.PlaneacionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlanificacionDeLaOrdenToolStripMenuItem})
        Me.PlaneacionToolStripMenuItem.Name = "PlaneacionToolStripMenuItem"
        Me.PlaneacionToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.PlaneacionToolStripMenuItem.Text = "Planeacion"
        '
        'PlanificacionDeLaOrdenToolStripMenuItem
        '
        Me.PlanificacionDeLaOrdenToolStripMenuItem.Name = "PlanificacionDeLaOrdenToolStripMenuItem"
        Me.PlanificacionDeLaOrdenToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.PlanificacionDeLaOrdenToolStripMenuItem.Text = "Planificacion de la Orden..."
        '
        'ProductosToolStripMenuItem
        '
        Me.ProductosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListaDeMaterialesToolStripMenuItem})
        Me.ProductosToolStripMenuItem.Name = "ProductosToolStripMenuItem"
        Me.ProductosToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ProductosToolStripMenuItem.Text = "Productos"
        '
        'ListaDeMaterialesToolStripMenuItem
        '
        Me.ListaDeMaterialesToolStripMenuItem.Name = "ListaDeMaterialesToolStripMenuItem"
        Me.ListaDeMaterialesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ListaDeMaterialesToolStripMenuItem.Text = "Lista de Materiales..."
        '
        'tsmDatosBasicos
        '
        Me.tsmDatosBasicos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArtículosToolStripMenuItem, Me.ToolStripMenuItem1, Me.tsmTercero, Me.ToolStripMenuItem4, Me.Grupo, Me.Subgrupo, Me.ToolStripMenuItem9, Me.tsmPresentaciones, Me.tsmUnidadMedida, Me.ToolStripMenuItem6, Me.tsmMarca, Me.tsmModelo, Me.tsmLinea, Me.tsmReferencia, Me.ToolStripMenuItem18, Me.tsmTipoIngreso, Me.tsmTipoEgreso, Me.ToolStripMenuItem17})
        Me.tsmDatosBasicos.Name = "tsmDatosBasicos"
        Me.tsmDatosBasicos.Size = New System.Drawing.Size(91, 20)
        Me.tsmDatosBasicos.Text = "&Datos Básicos"
        '
        'ArtículosToolStripMenuItem
        '
        Me.ArtículosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmArticulo, Me.ToolStripMenuItem11, Me.AsignarArticuloTipoIngreso, Me.tsmEnlaceArticuloTipoDeIngreso, Me.ToolStripMenuItem12, Me.AsignarArticuloTipoEgreso, Me.tsmEnlaceArticuloTipoEgreso, Me.ToolStripSeparator4, Me.AsignarArticulosVNRToolStripMenuItem, Me.AjusteVNAToolStripMenuItem})
        Me.ArtículosToolStripMenuItem.Name = "ArtículosToolStripMenuItem"
        Me.ArtículosToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ArtículosToolStripMenuItem.Text = "Artículos"
        '
        'tsmArticulo
        '
        Me.tsmArticulo.Image = CType(resources.GetObject("tsmArticulo.Image"), System.Drawing.Image)
        Me.tsmArticulo.Name = "tsmArticulo"
        Me.tsmArticulo.Size = New System.Drawing.Size(324, 22)
        Me.tsmArticulo.Text = "Registro de artículos..."
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(321, 6)
        '
        'AsignarArticuloTipoIngreso
        '
        Me.AsignarArticuloTipoIngreso.Name = "AsignarArticuloTipoIngreso"
        Me.AsignarArticuloTipoIngreso.Size = New System.Drawing.Size(324, 22)
        Me.AsignarArticuloTipoIngreso.Text = "Asignar artículos a tipo de ingreso..."
        '
        'tsmEnlaceArticuloTipoDeIngreso
        '
        Me.tsmEnlaceArticuloTipoDeIngreso.Name = "tsmEnlaceArticuloTipoDeIngreso"
        Me.tsmEnlaceArticuloTipoDeIngreso.Size = New System.Drawing.Size(324, 22)
        Me.tsmEnlaceArticuloTipoDeIngreso.Text = "Enlace artículos tipo de ingreso - contabilidad..."
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(321, 6)
        '
        'AsignarArticuloTipoEgreso
        '
        Me.AsignarArticuloTipoEgreso.Name = "AsignarArticuloTipoEgreso"
        Me.AsignarArticuloTipoEgreso.Size = New System.Drawing.Size(324, 22)
        Me.AsignarArticuloTipoEgreso.Text = "Asignar artículos a tipo de egreso..."
        '
        'tsmEnlaceArticuloTipoEgreso
        '
        Me.tsmEnlaceArticuloTipoEgreso.Name = "tsmEnlaceArticuloTipoEgreso"
        Me.tsmEnlaceArticuloTipoEgreso.Size = New System.Drawing.Size(324, 22)
        Me.tsmEnlaceArticuloTipoEgreso.Text = "Enlace artículos tipo de egreso - contabilidad..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(321, 6)
        '
        'AsignarArticulosVNRToolStripMenuItem
        '
        Me.AsignarArticulosVNRToolStripMenuItem.Name = "AsignarArticulosVNRToolStripMenuItem"
        Me.AsignarArticulosVNRToolStripMenuItem.Size = New System.Drawing.Size(324, 22)
        Me.AsignarArticulosVNRToolStripMenuItem.Text = "Asignar Articulos VNR"
        '
        'AjusteVNAToolStripMenuItem
        '
        Me.AjusteVNAToolStripMenuItem.Name = "AjusteVNAToolStripMenuItem"
        Me.AjusteVNAToolStripMenuItem.Size = New System.Drawing.Size(324, 22)
        Me.AjusteVNAToolStripMenuItem.Text = "Ajuste VNR"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(188, 6)
        '
        'tsmTercero
        '
        Me.tsmTercero.Image = CType(resources.GetObject("tsmTercero.Image"), System.Drawing.Image)
        Me.tsmTercero.Name = "tsmTercero"
        Me.tsmTercero.Size = New System.Drawing.Size(191, 22)
        Me.tsmTercero.Text = "Terceros..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(188, 6)
        '
        'Grupo
        '
        Me.Grupo.Name = "Grupo"
        Me.Grupo.Size = New System.Drawing.Size(191, 22)
        Me.Grupo.Text = "Grupo..."
        '
        'Subgrupo
        '
        Me.Subgrupo.Name = "Subgrupo"
        Me.Subgrupo.Size = New System.Drawing.Size(191, 22)
        Me.Subgrupo.Text = "Subgrupo..."
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(188, 6)
        '
        'tsmPresentaciones
        '
        Me.tsmPresentaciones.Image = CType(resources.GetObject("tsmPresentaciones.Image"), System.Drawing.Image)
        Me.tsmPresentaciones.Name = "tsmPresentaciones"
        Me.tsmPresentaciones.Size = New System.Drawing.Size(191, 22)
        Me.tsmPresentaciones.Text = "Presentaciones..."
        '
        'tsmUnidadMedida
        '
        Me.tsmUnidadMedida.Image = CType(resources.GetObject("tsmUnidadMedida.Image"), System.Drawing.Image)
        Me.tsmUnidadMedida.Name = "tsmUnidadMedida"
        Me.tsmUnidadMedida.Size = New System.Drawing.Size(191, 22)
        Me.tsmUnidadMedida.Text = "Unidades de medida..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(188, 6)
        '
        'tsmMarca
        '
        Me.tsmMarca.Name = "tsmMarca"
        Me.tsmMarca.Size = New System.Drawing.Size(191, 22)
        Me.tsmMarca.Text = "Marca..."
        '
        'tsmModelo
        '
        Me.tsmModelo.Name = "tsmModelo"
        Me.tsmModelo.Size = New System.Drawing.Size(191, 22)
        Me.tsmModelo.Text = "Modelo..."
        '
        'tsmLinea
        '
        Me.tsmLinea.Name = "tsmLinea"
        Me.tsmLinea.Size = New System.Drawing.Size(191, 22)
        Me.tsmLinea.Text = "Línea..."
        '
        'tsmReferencia
        '
        Me.tsmReferencia.Name = "tsmReferencia"
        Me.tsmReferencia.Size = New System.Drawing.Size(191, 22)
        Me.tsmReferencia.Text = "Referencia..."
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(188, 6)
        '
        'tsmTipoIngreso
        '
        Me.tsmTipoIngreso.Image = CType(resources.GetObject("tsmTipoIngreso.Image"), System.Drawing.Image)
        Me.tsmTipoIngreso.Name = "tsmTipoIngreso"
        Me.tsmTipoIngreso.Size = New System.Drawing.Size(191, 22)
        Me.tsmTipoIngreso.Text = "Tipos de ingresos..."
        '
        'tsmTipoEgreso
        '
        Me.tsmTipoEgreso.Image = CType(resources.GetObject("tsmTipoEgreso.Image"), System.Drawing.Image)
        Me.tsmTipoEgreso.Name = "tsmTipoEgreso"
        Me.tsmTipoEgreso.Size = New System.Drawing.Size(191, 22)
        Me.tsmTipoEgreso.Text = "Tipos de egresos..."
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(188, 6)
        '
        'tsmReportes
        '
        Me.tsmReportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmReporteOrdenCompra, Me.sepReportesRadicacion, Me.tsmReporteOrdenIngreso, Me.sepReportesRadicacionDependencia, Me.tsmReporteOrdenEgreso, Me.tsmReporteContratoSuministro, Me.ToolStripMenuItem2, Me.RegistroDetalladoCompras, Me.ToolStripMenuItem5, Me.ExisToolStripMenuItem})
        Me.tsmReportes.Name = "tsmReportes"
        Me.tsmReportes.Size = New System.Drawing.Size(65, 20)
        Me.tsmReportes.Text = "&Reportes"
        '
        'tsmReporteOrdenCompra
        '
        Me.tsmReporteOrdenCompra.Name = "tsmReporteOrdenCompra"
        Me.tsmReporteOrdenCompra.Size = New System.Drawing.Size(248, 22)
        Me.tsmReporteOrdenCompra.Text = "Ordenes de pedido/compra..."
        '
        'sepReportesRadicacion
        '
        Me.sepReportesRadicacion.Name = "sepReportesRadicacion"
        Me.sepReportesRadicacion.Size = New System.Drawing.Size(245, 6)
        '
        'tsmReporteOrdenIngreso
        '
        Me.tsmReporteOrdenIngreso.Name = "tsmReporteOrdenIngreso"
        Me.tsmReporteOrdenIngreso.Size = New System.Drawing.Size(248, 22)
        Me.tsmReporteOrdenIngreso.Text = "Ordenes de ingreso..."
        '
        'sepReportesRadicacionDependencia
        '
        Me.sepReportesRadicacionDependencia.Name = "sepReportesRadicacionDependencia"
        Me.sepReportesRadicacionDependencia.Size = New System.Drawing.Size(245, 6)
        '
        'tsmReporteOrdenEgreso
        '
        Me.tsmReporteOrdenEgreso.Name = "tsmReporteOrdenEgreso"
        Me.tsmReporteOrdenEgreso.Size = New System.Drawing.Size(248, 22)
        Me.tsmReporteOrdenEgreso.Text = "Ordenes de egreso..."
        Me.tsmReporteContratoSuministro.Name = "tsmReporteContratoSuministro"
        Me.tsmReporteContratoSuministro.Text = "Contratos de suministro..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(245, 6)
        '
        'RegistroDetalladoCompras
        '
        Me.RegistroDetalladoCompras.Name = "RegistroDetalladoCompras"
        Me.RegistroDetalladoCompras.Size = New System.Drawing.Size(248, 22)
        Me.RegistroDetalladoCompras.Text = "Registro detallado por compras..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(245, 6)
        '
        'ExisToolStripMenuItem
        '
        Me.ExisToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Existencia, Me.ToolStripMenuItem3, Me.ExistenciaGrupoSubgrupo})
        Me.ExisToolStripMenuItem.Name = "ExisToolStripMenuItem"
        Me.ExisToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.ExisToolStripMenuItem.Text = "Existencias"
        '
        'Existencia
        '
        Me.Existencia.Name = "Existencia"
        Me.Existencia.Size = New System.Drawing.Size(174, 22)
        Me.Existencia.Text = "Existencias..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(171, 6)
        '
        'ExistenciaGrupoSubgrupo
        '
        Me.ExistenciaGrupoSubgrupo.Name = "ExistenciaGrupoSubgrupo"
        Me.ExistenciaGrupoSubgrupo.Size = New System.Drawing.Size(174, 22)
        Me.ExistenciaGrupoSubgrupo.Text = "Grupos/Subgrupos"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RecalcularKardex, Me.ToolStripMenuItem13, Me.ActualizarCodigoArticulo, Me.ToolStripMenuItem15, Me.ActualizarCodigoSubgrupo, Me.ToolStripMenuItem14, Me.ActualizarCodigosGrupo, Me.ToolStripMenuItem16, Me.DatoGeneral, Me.ToolStripMenuItem8, Me.tsmDatosUsuario, Me.ToolStripMenuItem7, Me.tsmReconectar, Me.ToolStripMenuItem10, Me.ActualizarMovimientosToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(90, 20)
        Me.ToolsMenu.Text = "&Herramientas"
        '
        'RecalcularKardex
        '
        Me.RecalcularKardex.Image = CType(resources.GetObject("RecalcularKardex.Image"), System.Drawing.Image)
        Me.RecalcularKardex.Name = "RecalcularKardex"
        Me.RecalcularKardex.Size = New System.Drawing.Size(248, 22)
        Me.RecalcularKardex.Text = "Recalcular kardex..."
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(245, 6)
        '
        'ActualizarCodigoArticulo
        '
        Me.ActualizarCodigoArticulo.Name = "ActualizarCodigoArticulo"
        Me.ActualizarCodigoArticulo.Size = New System.Drawing.Size(248, 22)
        Me.ActualizarCodigoArticulo.Text = "Actualizar código a artículos..."
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(245, 6)
        '
        'ActualizarCodigoSubgrupo
        '
        Me.ActualizarCodigoSubgrupo.Name = "ActualizarCodigoSubgrupo"
        Me.ActualizarCodigoSubgrupo.Size = New System.Drawing.Size(248, 22)
        Me.ActualizarCodigoSubgrupo.Text = "Actualizar códigos a subgrupos..."
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(245, 6)
        '
        'ActualizarCodigosGrupo
        '
        Me.ActualizarCodigosGrupo.Name = "ActualizarCodigosGrupo"
        Me.ActualizarCodigosGrupo.Size = New System.Drawing.Size(248, 22)
        Me.ActualizarCodigosGrupo.Text = "Actualizar códigos a grupos...."
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(245, 6)
        '
        'DatoGeneral
        '
        Me.DatoGeneral.Name = "DatoGeneral"
        Me.DatoGeneral.Size = New System.Drawing.Size(248, 22)
        Me.DatoGeneral.Text = "Datos generales Consecutivos..."
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(245, 6)
        '
        'tsmDatosUsuario
        '
        Me.tsmDatosUsuario.Image = CType(resources.GetObject("tsmDatosUsuario.Image"), System.Drawing.Image)
        Me.tsmDatosUsuario.Name = "tsmDatosUsuario"
        Me.tsmDatosUsuario.Size = New System.Drawing.Size(248, 22)
        Me.tsmDatosUsuario.Text = "Actualizar datos de usuario..."
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(245, 6)
        '
        'tsmReconectar
        '
        Me.tsmReconectar.Image = CType(resources.GetObject("tsmReconectar.Image"), System.Drawing.Image)
        Me.tsmReconectar.Name = "tsmReconectar"
        Me.tsmReconectar.Size = New System.Drawing.Size(248, 22)
        Me.tsmReconectar.Text = "Reconectar..."
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(245, 6)
        Me.ToolStripMenuItem10.Visible = False
        '
        'ActualizarMovimientosToolStripMenuItem
        '
        Me.ActualizarMovimientosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrdenIngresoActualizar, Me.OrdenEgresoActualizar})
        Me.ActualizarMovimientosToolStripMenuItem.Name = "ActualizarMovimientosToolStripMenuItem"
        Me.ActualizarMovimientosToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.ActualizarMovimientosToolStripMenuItem.Text = "Actualizar movimientos"
        Me.ActualizarMovimientosToolStripMenuItem.Visible = False
        '
        'OrdenIngresoActualizar
        '
        Me.OrdenIngresoActualizar.Name = "OrdenIngresoActualizar"
        Me.OrdenIngresoActualizar.Size = New System.Drawing.Size(174, 22)
        Me.OrdenIngresoActualizar.Text = "Orden de ingreso..."
        '
        'OrdenEgresoActualizar
        '
        Me.OrdenEgresoActualizar.Name = "OrdenEgresoActualizar"
        Me.OrdenEgresoActualizar.Size = New System.Drawing.Size(174, 22)
        Me.OrdenEgresoActualizar.Text = "Orden de egreso..."
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMosaicoHorizontal, Me.tsmMosaicoVertical, Me.tsmCascada, Me.ToolStripSeparator3, Me.tsmOrganizarIconos, Me.ToolStripSeparator2, Me.tsmCerrarTodo})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(66, 20)
        Me.WindowsMenu.Text = "&Ventanas"
        '
        'tsmMosaicoHorizontal
        '
        Me.tsmMosaicoHorizontal.Image = CType(resources.GetObject("tsmMosaicoHorizontal.Image"), System.Drawing.Image)
        Me.tsmMosaicoHorizontal.Name = "tsmMosaicoHorizontal"
        Me.tsmMosaicoHorizontal.Size = New System.Drawing.Size(186, 22)
        Me.tsmMosaicoHorizontal.Text = "Mosaico &horizontal"
        '
        'tsmMosaicoVertical
        '
        Me.tsmMosaicoVertical.Image = CType(resources.GetObject("tsmMosaicoVertical.Image"), System.Drawing.Image)
        Me.tsmMosaicoVertical.Name = "tsmMosaicoVertical"
        Me.tsmMosaicoVertical.Size = New System.Drawing.Size(186, 22)
        Me.tsmMosaicoVertical.Text = "Mosaico &vertical"
        '
        'tsmCascada
        '
        Me.tsmCascada.Image = CType(resources.GetObject("tsmCascada.Image"), System.Drawing.Image)
        Me.tsmCascada.Name = "tsmCascada"
        Me.tsmCascada.Size = New System.Drawing.Size(186, 22)
        Me.tsmCascada.Text = "Cascada"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(183, 6)
        '
        'tsmOrganizarIconos
        '
        Me.tsmOrganizarIconos.Name = "tsmOrganizarIconos"
        Me.tsmOrganizarIconos.Size = New System.Drawing.Size(186, 22)
        Me.tsmOrganizarIconos.Text = "&Organizar iconos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(183, 6)
        '
        'tsmCerrarTodo
        '
        Me.tsmCerrarTodo.Image = CType(resources.GetObject("tsmCerrarTodo.Image"), System.Drawing.Image)
        Me.tsmCerrarTodo.Name = "tsmCerrarTodo"
        Me.tsmCerrarTodo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.tsmCerrarTodo.Size = New System.Drawing.Size(186, 22)
        Me.tsmCerrarTodo.Text = "C&errar todo"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.BuscarActualizacionesToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(53, 20)
        Me.HelpMenu.Text = "Ay&uda"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contenido"
        '
        'BuscarActualizacionesToolStripMenuItem
        '
        Me.BuscarActualizacionesToolStripMenuItem.Image = CType(resources.GetObject("BuscarActualizacionesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BuscarActualizacionesToolStripMenuItem.Name = "BuscarActualizacionesToolStripMenuItem"
        Me.BuscarActualizacionesToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.BuscarActualizacionesToolStripMenuItem.Text = "&Buscar Actualizaciones"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOrdenCompra, Me.tsbSepRadicacion, Me.tsbOrdenIngreso, Me.tsbSepRadicacionDependencia, Me.tsbOrdenEgreso, Me.ToolStripSeparator1, Me.tsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(935, 39)
        Me.ToolStrip1.TabIndex = 36
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbOrdenCompra
        '
        Me.tsbOrdenCompra.Image = CType(resources.GetObject("tsbOrdenCompra.Image"), System.Drawing.Image)
        Me.tsbOrdenCompra.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbOrdenCompra.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOrdenCompra.Name = "tsbOrdenCompra"
        Me.tsbOrdenCompra.Size = New System.Drawing.Size(180, 36)
        Me.tsbOrdenCompra.Text = "Orden de Pedido/Compra"
        '
        'tsbSepRadicacion
        '
        Me.tsbSepRadicacion.Name = "tsbSepRadicacion"
        Me.tsbSepRadicacion.Size = New System.Drawing.Size(6, 39)
        '
        'tsbOrdenIngreso
        '
        Me.tsbOrdenIngreso.Image = CType(resources.GetObject("tsbOrdenIngreso.Image"), System.Drawing.Image)
        Me.tsbOrdenIngreso.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbOrdenIngreso.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOrdenIngreso.Name = "tsbOrdenIngreso"
        Me.tsbOrdenIngreso.Size = New System.Drawing.Size(134, 36)
        Me.tsbOrdenIngreso.Text = "Orden de Ingreso"
        '
        'tsbSepRadicacionDependencia
        '
        Me.tsbSepRadicacionDependencia.Name = "tsbSepRadicacionDependencia"
        Me.tsbSepRadicacionDependencia.Size = New System.Drawing.Size(6, 39)
        '
        'tsbOrdenEgreso
        '
        Me.tsbOrdenEgreso.Image = CType(resources.GetObject("tsbOrdenEgreso.Image"), System.Drawing.Image)
        Me.tsbOrdenEgreso.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbOrdenEgreso.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOrdenEgreso.Name = "tsbOrdenEgreso"
        Me.tsbOrdenEgreso.Size = New System.Drawing.Size(130, 36)
        Me.tsbOrdenEgreso.Text = "Orden de Egreso"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(65, 36)
        Me.tsbSalir.Text = "Salir"
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.usuario, Me.nom_completo, Me.año, Me.entidad, Me.Version, Me.sys, Me.sys1})
        Me.stb.Location = New System.Drawing.Point(0, 431)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(935, 22)
        Me.stb.TabIndex = 38
        '
        'usuario
        '
        Me.usuario.AutoSize = False
        Me.usuario.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.usuario.Image = CType(resources.GetObject("usuario.Image"), System.Drawing.Image)
        Me.usuario.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.usuario.Margin = New System.Windows.Forms.Padding(0)
        Me.usuario.Name = "usuario"
        Me.usuario.Size = New System.Drawing.Size(130, 22)
        Me.usuario.Text = "Usuario"
        Me.usuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.usuario.ToolTipText = "Nombre del Usuario"
        '
        'nom_completo
        '
        Me.nom_completo.AutoSize = False
        Me.nom_completo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.nom_completo.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.nom_completo.Margin = New System.Windows.Forms.Padding(0)
        Me.nom_completo.Name = "nom_completo"
        Me.nom_completo.Size = New System.Drawing.Size(200, 22)
        Me.nom_completo.Text = "Nombre completo del usuario"
        Me.nom_completo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.nom_completo.ToolTipText = "Nombre completo del usuario"
        '
        'año
        '
        Me.año.AutoSize = False
        Me.año.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.año.ForeColor = System.Drawing.Color.Red
        Me.año.Image = CType(resources.GetObject("año.Image"), System.Drawing.Image)
        Me.año.Name = "año"
        Me.año.Size = New System.Drawing.Size(120, 17)
        Me.año.Text = "Año:"
        Me.año.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.año.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.año.ToolTipText = "Año"
        '
        'entidad
        '
        Me.entidad.AutoSize = False
        Me.entidad.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.entidad.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.entidad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.entidad.Margin = New System.Windows.Forms.Padding(0)
        Me.entidad.Name = "entidad"
        Me.entidad.Size = New System.Drawing.Size(400, 22)
        Me.entidad.Text = "Entidad"
        Me.entidad.ToolTipText = "Entidad"
        '
        'Version
        '
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(48, 17)
        Me.Version.Text = "Version:"
        '
        'sys
        '
        Me.sys.AutoSize = False
        Me.sys.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sys.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sys.Image = CType(resources.GetObject("sys.Image"), System.Drawing.Image)
        Me.sys.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sys.LinkVisited = True
        Me.sys.Margin = New System.Windows.Forms.Padding(0)
        Me.sys.Name = "sys"
        Me.sys.Size = New System.Drawing.Size(230, 22)
        Me.sys.Spring = True
        Me.sys.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sys1
        '
        Me.sys1.Name = "sys1"
        Me.sys1.Size = New System.Drawing.Size(119, 15)
        Me.sys1.Text = "ToolStripStatusLabel1"
        Me.sys1.Visible = False
        '
        'tsBarra
        '
        Me.tsBarra.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tsBarra.Location = New System.Drawing.Point(0, 63)
        Me.tsBarra.Name = "tsBarra"
        Me.tsBarra.Size = New System.Drawing.Size(935, 25)
        Me.tsBarra.TabIndex = 43
        Me.tsBarra.Text = "ts"
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "sumatoria")
        '
        'tmrVersion
        '
        Me.tmrVersion.Enabled = True
        Me.tmrVersion.Interval = 2500
        '
        'tmrParpadeo
        '
        '
        'mdisysalmacen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.BackgroundImage = My.Resources.Resources.FONDO__1A_GE_1
        Me.ClientSize = New System.Drawing.Size(935, 453)
        Me.Controls.Add(Me.tsBarra)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "mdisysalmacen"
        Me.Text = "ZALRAVEX ELBEMEX - Almacén"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOrganizarIconos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCerrarTodo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMosaicoVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMosaicoHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDatosUsuario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmMovimiento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOrdenCompra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOrdenIngreso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSepRadicacion As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmOrdenEgreso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDatosBasicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTercero As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsmCascada As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPresentaciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmUnidadMedida As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmTipoIngreso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReportes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReporteOrdenCompra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepReportesRadicacion As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmReporteOrdenIngreso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepReportesRadicacionDependencia As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmReporteOrdenEgreso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReporteContratoSuministro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmReconectar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbOrdenCompra As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSepRadicacion As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbOrdenIngreso As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSepRadicacionDependencia As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbOrdenEgreso As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Public WithEvents stb As System.Windows.Forms.StatusStrip
    Public WithEvents usuario As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents nom_completo As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents entidad As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsmTipoEgreso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsBarra As System.Windows.Forms.ToolStrip
    Public WithEvents sys As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DatoGeneral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ArtículosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmArticulo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsignarArticuloTipoIngreso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmEnlaceArticuloTipoDeIngreso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AsignarArticuloTipoEgreso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEnlaceArticuloTipoEgreso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecalcularKardex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ActualizarMovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdenIngresoActualizar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdenEgresoActualizar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Grupo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Subgrupo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Existencia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExistenciaGrupoSubgrupo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistroDetalladoCompras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ActualizarCodigoArticulo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents año As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ActualizarCodigoSubgrupo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizarCodigosGrupo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmMarca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmModelo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLinea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReferencia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BuscarActualizacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrVersion As System.Windows.Forms.Timer
    Friend WithEvents tmrParpadeo As System.Windows.Forms.Timer
    Friend WithEvents sys1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AjusteVNAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AsignarArticulosVNRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AplicaVNRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BodegaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManofacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FabriacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdenesDeProduccionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlaneacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlanificacionDeLaOrdenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListaDeMaterialesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
