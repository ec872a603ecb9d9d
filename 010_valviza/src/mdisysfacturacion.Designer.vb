<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdisysfacturacion
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdisysfacturacion))
        Me.mnu = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClientesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBonos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmActualizarClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMovimientos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCotizacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPedido = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRemision = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminarRemision = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminarFactura = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmElectronica = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDian = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmResolucion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmParqueaderoMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmParqueadero = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmConfiguracionParqueadero = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmServicios = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmServicioRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmServicioContabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReporteCotizacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReportePedido = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReporteRemision = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReporteFacturacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReporteListaPrecio = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReporteExistencias = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCascada = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrarTodo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBarra = New valviza.BarraComun()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.usuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.nom_completo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.entidad = New System.Windows.Forms.ToolStripStatusLabel()
        Me.año = New System.Windows.Forms.ToolStripStatusLabel()
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.dgvfactura = New System.Windows.Forms.DataGridView()
        Me.col0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnu.SuspendLayout()
        Me.stb.SuspendLayout()
        CType(Me.dgvfactura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnu
        '
        Me.mnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro, Me.tsmClientesMenu, Me.tsmMovimientos, Me.tsmElectronica, Me.tsmParqueaderoMenu, Me.tsmServicios, Me.tsmReportes, Me.tsmVentana})
        Me.mnu.Location = New System.Drawing.Point(0, 0)
        Me.mnu.MdiWindowListItem = Me.tsmVentana
        Me.mnu.Name = "mnu"
        Me.mnu.Size = New System.Drawing.Size(935, 24)
        Me.mnu.TabIndex = 0
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSalir})
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Text = "&Salir"
        '
        'tsmClientesMenu
        '
        Me.tsmClientesMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClientes, Me.tsmBonos, Me.tsmActualizarClientes})
        Me.tsmClientesMenu.Name = "tsmClientesMenu"
        Me.tsmClientesMenu.Text = "&Clientes"
        '
        'tsmClientes
        '
        Me.tsmClientes.Name = "tsmClientes"
        Me.tsmClientes.Text = "Clientes"
        '
        'tsmBonos
        '
        Me.tsmBonos.Name = "tsmBonos"
        Me.tsmBonos.Text = "Bonos"
        '
        'tsmActualizarClientes
        '
        Me.tsmActualizarClientes.Name = "tsmActualizarClientes"
        Me.tsmActualizarClientes.Text = "Actualizar clientes en facturación"
        '
        'tsmMovimientos
        '
        Me.tsmMovimientos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCotizacion, Me.tsmPedido, Me.tsmRemision, Me.tsmEliminarRemision, Me.tsmEliminarFactura})
        Me.tsmMovimientos.Name = "tsmMovimientos"
        Me.tsmMovimientos.Text = "&Movimientos"
        '
        'tsmCotizacion
        '
        Me.tsmCotizacion.Name = "tsmCotizacion"
        Me.tsmCotizacion.Text = "Cotización"
        '
        'tsmPedido
        '
        Me.tsmPedido.Name = "tsmPedido"
        Me.tsmPedido.Text = "Orden de pedido"
        '
        'tsmRemision
        '
        Me.tsmRemision.Name = "tsmRemision"
        Me.tsmRemision.Text = "Remisión"
        '
        'tsmEliminarRemision
        '
        Me.tsmEliminarRemision.Name = "tsmEliminarRemision"
        Me.tsmEliminarRemision.Text = "Eliminar remisión"
        '
        'tsmEliminarFactura
        '
        Me.tsmEliminarFactura.Name = "tsmEliminarFactura"
        Me.tsmEliminarFactura.Text = "Eliminar factura"
        '
        'tsmElectronica
        '
        Me.tsmElectronica.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmDian, Me.tsmResolucion})
        Me.tsmElectronica.Name = "tsmElectronica"
        Me.tsmElectronica.Text = "&Facturación electrónica"
        '
        'tsmDian
        '
        Me.tsmDian.Name = "tsmDian"
        Me.tsmDian.Text = "Documentos electrónicos DIAN"
        '
        'tsmResolucion
        '
        Me.tsmResolucion.Name = "tsmResolucion"
        Me.tsmResolucion.Text = "Resoluciones DIAN"
        '
        'tsmParqueaderoMenu
        '
        Me.tsmParqueaderoMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmParqueadero, Me.tsmConfiguracionParqueadero})
        Me.tsmParqueaderoMenu.Name = "tsmParqueaderoMenu"
        Me.tsmParqueaderoMenu.Text = "&Parqueadero"
        '
        'tsmParqueadero
        '
        Me.tsmParqueadero.Name = "tsmParqueadero"
        Me.tsmParqueadero.Text = "Parqueadero"
        '
        'tsmConfiguracionParqueadero
        '
        Me.tsmConfiguracionParqueadero.Name = "tsmConfiguracionParqueadero"
        Me.tsmConfiguracionParqueadero.Text = "Configuración del parqueadero"
        '
        'tsmServicios
        '
        Me.tsmServicios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmServicioRegistro, Me.tsmServicioContabilidad})
        Me.tsmServicios.Name = "tsmServicios"
        Me.tsmServicios.Text = "S&ervicios"
        '
        'tsmServicioRegistro
        '
        Me.tsmServicioRegistro.Name = "tsmServicioRegistro"
        Me.tsmServicioRegistro.Text = "Registrar servicio"
        '
        'tsmServicioContabilidad
        '
        Me.tsmServicioContabilidad.Name = "tsmServicioContabilidad"
        Me.tsmServicioContabilidad.Text = "Enlace de servicios - contabilidad"
        '
        'tsmReportes
        '
        Me.tsmReportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmReporteCotizacion, Me.tsmReportePedido, Me.tsmReporteRemision, Me.tsmReporteFacturacion, Me.tsmReporteListaPrecio, Me.tsmReporteExistencias})
        Me.tsmReportes.Name = "tsmReportes"
        Me.tsmReportes.Text = "&Reportes"
        '
        'tsmReporteCotizacion
        '
        Me.tsmReporteCotizacion.Name = "tsmReporteCotizacion"
        Me.tsmReporteCotizacion.Text = "Cotizaciones"
        '
        'tsmReportePedido
        '
        Me.tsmReportePedido.Name = "tsmReportePedido"
        Me.tsmReportePedido.Text = "Órdenes de pedido"
        '
        'tsmReporteRemision
        '
        Me.tsmReporteRemision.Name = "tsmReporteRemision"
        Me.tsmReporteRemision.Text = "Remisiones"
        '
        'tsmReporteFacturacion
        '
        Me.tsmReporteFacturacion.Name = "tsmReporteFacturacion"
        Me.tsmReporteFacturacion.Text = "Facturación"
        '
        'tsmReporteListaPrecio
        '
        Me.tsmReporteListaPrecio.Name = "tsmReporteListaPrecio"
        Me.tsmReporteListaPrecio.Text = "Lista de precios"
        '
        'tsmReporteExistencias
        '
        Me.tsmReporteExistencias.Name = "tsmReporteExistencias"
        Me.tsmReporteExistencias.Text = "Existencias"
        '
        'tsmVentana
        '
        Me.tsmVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCascada, Me.tsmMosaicoVertical, Me.tsmMosaicoHorizontal, Me.tsmCerrarTodo})
        Me.tsmVentana.Name = "tsmVentana"
        Me.tsmVentana.Text = "&Ventana"
        '
        'tsmCascada
        '
        Me.tsmCascada.Name = "tsmCascada"
        Me.tsmCascada.Text = "Cascada"
        '
        'tsmMosaicoVertical
        '
        Me.tsmMosaicoVertical.Name = "tsmMosaicoVertical"
        Me.tsmMosaicoVertical.Text = "Mosaico vertical"
        '
        'tsmMosaicoHorizontal
        '
        Me.tsmMosaicoHorizontal.Name = "tsmMosaicoHorizontal"
        Me.tsmMosaicoHorizontal.Text = "Mosaico horizontal"
        '
        'tsmCerrarTodo
        '
        Me.tsmCerrarTodo.Name = "tsmCerrarTodo"
        Me.tsmCerrarTodo.Text = "Cerrar todo"
        '
        'tsBarra
        '
        Me.tsBarra.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tsBarra.Location = New System.Drawing.Point(0, 24)
        Me.tsBarra.Name = "tsBarra"
        Me.tsBarra.Size = New System.Drawing.Size(935, 25)
        Me.tsBarra.TabIndex = 1
        Me.tsBarra.Text = "ts"
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.usuario, Me.nom_completo, Me.entidad, Me.año})
        Me.stb.Location = New System.Drawing.Point(0, 431)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(935, 22)
        Me.stb.TabIndex = 2
        '
        'usuario
        '
        Me.usuario.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.usuario.Name = "usuario"
        '
        'nom_completo
        '
        Me.nom_completo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.nom_completo.Name = "nom_completo"
        '
        'entidad
        '
        Me.entidad.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.entidad.Name = "entidad"
        '
        'año
        '
        Me.año.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.año.Name = "año"
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "aceptar")
        Me.img.Images.SetKeyName(1, "buscar")
        Me.img.Images.SetKeyName(2, "buscar16")
        Me.img.Images.SetKeyName(3, "buscardoc")
        Me.img.Images.SetKeyName(4, "cancelar")
        Me.img.Images.SetKeyName(5, "cancelar16")
        Me.img.Images.SetKeyName(6, "cerrar")
        Me.img.Images.SetKeyName(7, "cotizacionbuscar")
        Me.img.Images.SetKeyName(8, "eliminar")
        Me.img.Images.SetKeyName(9, "guardar")
        Me.img.Images.SetKeyName(10, "imprimir")
        Me.img.Images.SetKeyName(11, "modificar")
        Me.img.Images.SetKeyName(12, "nuevo")
        Me.img.Images.SetKeyName(13, "prohibido")
        Me.img.Images.SetKeyName(14, "salir")
        Me.img.Images.SetKeyName(15, "seleccionar16")
        '
        'dgvfactura
        '
        Me.dgvfactura.AllowUserToAddRows = False
        Me.dgvfactura.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvfactura.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col0, Me.col1, Me.col2, Me.col3, Me.col4, Me.col5, Me.col6, Me.col7, Me.col8, Me.col9, Me.col10, Me.col11, Me.col12, Me.col13, Me.col14, Me.col15, Me.col16, Me.col17, Me.col18, Me.col19, Me.col20, Me.col21, Me.col22, Me.col23, Me.col24, Me.col25, Me.col26, Me.col27, Me.col28, Me.col29, Me.col30, Me.col31, Me.col32, Me.col33, Me.col34, Me.col35, Me.col36, Me.col37, Me.col38, Me.col39, Me.col40, Me.col41, Me.col42})
        Me.dgvfactura.Location = New System.Drawing.Point(0, 60)
        Me.dgvfactura.Name = "dgvfactura"
        Me.dgvfactura.Size = New System.Drawing.Size(240, 150)
        Me.dgvfactura.TabIndex = 3
        Me.dgvfactura.Visible = False
        '
        'col0
        '
        Me.col0.DataPropertyName = "num_factura_clave"
        Me.col0.Name = "col0"
        '
        'col1
        '
        Me.col1.DataPropertyName = "num_factura"
        Me.col1.Name = "col1"
        '
        'col2
        '
        Me.col2.DataPropertyName = "fec_factura"
        Me.col2.Name = "col2"
        '
        'col3
        '
        Me.col3.Name = "col3"
        '
        'col4
        '
        Me.col4.Name = "col4"
        '
        'col5
        '
        Me.col5.Name = "col5"
        '
        'col6
        '
        Me.col6.Name = "col6"
        '
        'col7
        '
        Me.col7.Name = "col7"
        '
        'col8
        '
        Me.col8.DataPropertyName = "nit_cliente"
        Me.col8.Name = "col8"
        '
        'col9
        '
        Me.col9.DataPropertyName = "nom_cliente"
        Me.col9.Name = "col9"
        '
        'col10
        '
        Me.col10.DataPropertyName = "dir_ter"
        Me.col10.Name = "col10"
        '
        'col11
        '
        Me.col11.DataPropertyName = "tel_ter"
        Me.col11.Name = "col11"
        '
        'col12
        '
        Me.col12.DataPropertyName = "fec_vencimiento"
        Me.col12.Name = "col12"
        '
        'col13
        '
        Me.col13.DataPropertyName = "email"
        Me.col13.Name = "col13"
        '
        'col14
        '
        Me.col14.Name = "col14"
        '
        'col15
        '
        Me.col15.Name = "col15"
        '
        'col16
        '
        Me.col16.DataPropertyName = "for_pago"
        Me.col16.Name = "col16"
        '
        'col17
        '
        Me.col17.Name = "col17"
        '
        'col18
        '
        Me.col18.DataPropertyName = "fec_factura"
        Me.col18.Name = "col18"
        '
        'col19
        '
        Me.col19.DataPropertyName = "can_articulo"
        Me.col19.Name = "col19"
        '
        'col20
        '
        Me.col20.DataPropertyName = "cod_articulo"
        Me.col20.Name = "col20"
        '
        'col21
        '
        Me.col21.DataPropertyName = "nom_articulo"
        Me.col21.Name = "col21"
        '
        'col22
        '
        Me.col22.DataPropertyName = "descripcion"
        Me.col22.Name = "col22"
        '
        'col23
        '
        Me.col23.DataPropertyName = "Cod_Unidad_Medida"
        Me.col23.Name = "col23"
        '
        'col24
        '
        Me.col24.DataPropertyName = "val_articulo"
        Me.col24.Name = "col24"
        '
        'col25
        '
        Me.col25.Name = "col25"
        '
        'col26
        '
        Me.col26.Name = "col26"
        '
        'col27
        '
        Me.col27.Name = "col27"
        '
        'col28
        '
        Me.col28.Name = "col28"
        '
        'col29
        '
        Me.col29.Name = "col29"
        '
        'col30
        '
        Me.col30.Name = "col30"
        '
        'col31
        '
        Me.col31.Name = "col31"
        '
        'col32
        '
        Me.col32.Name = "col32"
        '
        'col33
        '
        Me.col33.Name = "col33"
        '
        'col34
        '
        Me.col34.Name = "col34"
        '
        'col35
        '
        Me.col35.Name = "col35"
        '
        'col36
        '
        Me.col36.DataPropertyName = "des_articulo"
        Me.col36.Name = "col36"
        '
        'col37
        '
        Me.col37.Name = "col37"
        '
        'col38
        '
        Me.col38.Name = "col38"
        '
        'col39
        '
        Me.col39.DataPropertyName = "iva_articulo"
        Me.col39.Name = "col39"
        '
        'col40
        '
        Me.col40.Name = "col40"
        '
        'col41
        '
        Me.col41.Name = "col41"
        '
        'col42
        '
        Me.col42.Name = "col42"
        '
        'mdisysfacturacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(935, 453)
        Me.Controls.Add(Me.dgvfactura)
        Me.Controls.Add(Me.tsBarra)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.mnu)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnu
        Me.Name = "mdisysfacturacion"
        Me.Text = "SyS - Facturación"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnu.ResumeLayout(False)
        Me.mnu.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        CType(Me.dgvfactura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents mnu As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClientesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBonos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmActualizarClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMovimientos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCotizacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPedido As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRemision As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEliminarRemision As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEliminarFactura As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmElectronica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmResolucion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmParqueaderoMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmParqueadero As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmConfiguracionParqueadero As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmServicios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmServicioRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmServicioContabilidad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReportes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReporteCotizacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReportePedido As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReporteRemision As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReporteFacturacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReporteListaPrecio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReporteExistencias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmVentana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCascada As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMosaicoVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMosaicoHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCerrarTodo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsBarra As valviza.BarraComun
    Public WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents usuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents nom_completo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents entidad As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents año As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents img As System.Windows.Forms.ImageList
    Public WithEvents dgvfactura As System.Windows.Forms.DataGridView
    Friend WithEvents col0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col42 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
