Partial Class frmMovimientosCotizacionp
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMovimientosCotizacionp))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBuscarCotizacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.grpEncabezado = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboTipoEgreso = New SySObjects.SySComboBox()
        Me.dgvContabilidad = New System.Windows.Forms.DataGridView()
        Me.con_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_codigo_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_ejecucion_debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_ejecucion_credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_codigo_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_cuenta_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_saldo_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_base_gravable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_ide_detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_codigo_afecta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_numero_afecta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_nombre_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_nombre_cuenta_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.costo_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.costo_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.costo_credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.costo_debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_centro_costo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtNumeroCotizacion = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtObservacion = New SySObjects.SySTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtVigencia = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mskFecha = New SySObjects.SySMaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSeleccionarVendedor = New System.Windows.Forms.Button()
        Me.txtElabora = New SySObjects.SySTextBox()
        Me.txtIdentificacionElabora = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSeleccionarCliente = New System.Windows.Forms.Button()
        Me.txtCliente = New SySObjects.SySTextBox()
        Me.txtIdentificacionCliente = New SySObjects.SySTextBox()
        Me.pnlPie = New System.Windows.Forms.Panel()
        Me.txtTotal = New SySObjects.SySTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTotalIVA = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTotalDescuento = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSubTotal = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtObservacionTiempoEntrega = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDiaEntrega = New SySObjects.SySTextBox()
        Me.grpFormaPago = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDiaPago = New SySObjects.SySTextBox()
        Me.rbtFormaPagoCredito = New SySObjects.SySRadioButton()
        Me.rbtFormaPagoContado = New SySObjects.SySRadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtValorLetras = New SySObjects.SySTextBox()
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.facturar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSeleccionarArticulo = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.serial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.existencias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.costo_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_cotizado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.can_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubtotalCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subtotaldescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subtotaliva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_debito_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_debito_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_credito_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_credito_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_iva_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_iva_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_desc_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_desc_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_costo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_costo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_costo_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_costo_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ingreso_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ingreso_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ingreso_codigo_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ingreso_cuenta_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_devolutivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1.SuspendLayout()
        Me.sst.SuspendLayout()
        Me.grpEncabezado.SuspendLayout()
        CType(Me.dgvContabilidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPie.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpFormaPago.SuspendLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(805, 24)
        Me.MainMenu1.TabIndex = 11
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep1, Me.tsmCerrar, Me.ToolStripSeparator2, Me.tsmGuardar, Me.ToolStripSeparator3, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmBuscar, Me.tsmBuscarCotizacion, Me.tsmSep4, Me.tsmImprimir, Me.ToolStripSeparator1, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmNuevo.Size = New System.Drawing.Size(179, 22)
        Me.tsmNuevo.Text = "&Nuevo..."
        '
        'tsmSep1
        '
        Me.tsmSep1.Name = "tsmSep1"
        Me.tsmSep1.Size = New System.Drawing.Size(176, 6)
        '
        'tsmCerrar
        '
        Me.tsmCerrar.Name = "tsmCerrar"
        Me.tsmCerrar.Size = New System.Drawing.Size(179, 22)
        Me.tsmCerrar.Text = "Cerrar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(176, 6)
        '
        'tsmGuardar
        '
        Me.tsmGuardar.Enabled = False
        Me.tsmGuardar.Name = "tsmGuardar"
        Me.tsmGuardar.Size = New System.Drawing.Size(179, 22)
        Me.tsmGuardar.Text = "&Guardar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(176, 6)
        '
        'tsmModificar
        '
        Me.tsmModificar.Enabled = False
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmModificar.Size = New System.Drawing.Size(179, 22)
        Me.tsmModificar.Text = "&Modificar..."
        Me.tsmModificar.Visible = False
        '
        'tsmEliminar
        '
        Me.tsmEliminar.Name = "tsmEliminar"
        Me.tsmEliminar.Size = New System.Drawing.Size(179, 22)
        Me.tsmEliminar.Text = "&Eliminar"
        Me.tsmEliminar.Visible = False
        '
        'tsmSep3
        '
        Me.tsmSep3.Name = "tsmSep3"
        Me.tsmSep3.Size = New System.Drawing.Size(176, 6)
        Me.tsmSep3.Visible = False
        '
        'tsmBuscar
        '
        Me.tsmBuscar.Name = "tsmBuscar"
        Me.tsmBuscar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.tsmBuscar.Size = New System.Drawing.Size(179, 22)
        Me.tsmBuscar.Text = "&Buscar..."
        '
        'tsmBuscarCotizacion
        '
        Me.tsmBuscarCotizacion.Name = "tsmBuscarCotizacion"
        Me.tsmBuscarCotizacion.Size = New System.Drawing.Size(179, 22)
        Me.tsmBuscarCotizacion.Text = "Buscar &Cotización..."
        '
        'tsmSep4
        '
        Me.tsmSep4.Name = "tsmSep4"
        Me.tsmSep4.Size = New System.Drawing.Size(176, 6)
        '
        'tsmImprimir
        '
        Me.tsmImprimir.Enabled = False
        Me.tsmImprimir.Name = "tsmImprimir"
        Me.tsmImprimir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmImprimir.Size = New System.Drawing.Size(179, 22)
        Me.tsmImprimir.Text = "Imprimi&r..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(176, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(179, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cod_ter"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "nit_ter"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Identificación"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "nom_ter"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 200
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "cod_tipo"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn4.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 150
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "dir_ter"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Dirección"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 70
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "tel_ter"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn6.HeaderText = "Teléfono"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 70
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "email"
        Me.DataGridViewTextBoxColumn7.HeaderText = "E - Mail"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 150
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "nom_mun"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Municipio"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 150
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "nom_dep"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Departamento"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 150
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "nom_mun"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Municipio"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 150
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "nom_dep"
        Me.DataGridViewTextBoxColumn11.HeaderText = "Departamento"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 150
        '
        'sst
        '
        Me.sst.AutoSize = False
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotalRegistros, Me.stbRegistroXdeY})
        Me.sst.Location = New System.Drawing.Point(0, 455)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(804, 20)
        Me.sst.TabIndex = 2
        Me.sst.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 14)
        '
        'stbTotalRegistros
        '
        Me.stbTotalRegistros.AutoSize = False
        Me.stbTotalRegistros.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbTotalRegistros.Name = "stbTotalRegistros"
        Me.stbTotalRegistros.Size = New System.Drawing.Size(178, 15)
        Me.stbTotalRegistros.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbRegistroXdeY
        '
        Me.stbRegistroXdeY.AutoSize = False
        Me.stbRegistroXdeY.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbRegistroXdeY.Name = "stbRegistroXdeY"
        Me.stbRegistroXdeY.Size = New System.Drawing.Size(183, 15)
        Me.stbRegistroXdeY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpEncabezado
        '
        Me.grpEncabezado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEncabezado.Controls.Add(Me.Label15)
        Me.grpEncabezado.Controls.Add(Me.cboTipoEgreso)
        Me.grpEncabezado.Controls.Add(Me.dgvContabilidad)
        Me.grpEncabezado.Controls.Add(Me.Label14)
        Me.grpEncabezado.Controls.Add(Me.txtNumeroCotizacion)
        Me.grpEncabezado.Controls.Add(Me.Label9)
        Me.grpEncabezado.Controls.Add(Me.txtObservacion)
        Me.grpEncabezado.Controls.Add(Me.Label8)
        Me.grpEncabezado.Controls.Add(Me.Label7)
        Me.grpEncabezado.Controls.Add(Me.txtVigencia)
        Me.grpEncabezado.Controls.Add(Me.Label6)
        Me.grpEncabezado.Controls.Add(Me.mskFecha)
        Me.grpEncabezado.Controls.Add(Me.Label5)
        Me.grpEncabezado.Controls.Add(Me.btnSeleccionarVendedor)
        Me.grpEncabezado.Controls.Add(Me.txtElabora)
        Me.grpEncabezado.Controls.Add(Me.txtIdentificacionElabora)
        Me.grpEncabezado.Controls.Add(Me.Label3)
        Me.grpEncabezado.Controls.Add(Me.btnSeleccionarCliente)
        Me.grpEncabezado.Controls.Add(Me.txtCliente)
        Me.grpEncabezado.Controls.Add(Me.txtIdentificacionCliente)
        Me.grpEncabezado.Enabled = False
        Me.grpEncabezado.Location = New System.Drawing.Point(2, 0)
        Me.grpEncabezado.Name = "grpEncabezado"
        Me.grpEncabezado.Size = New System.Drawing.Size(800, 167)
        Me.grpEncabezado.TabIndex = 0
        Me.grpEncabezado.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 13)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Tipo Pedido:"
        '
        'cboTipoEgreso
        '
        Me.cboTipoEgreso.BackColor = System.Drawing.Color.White
        Me.cboTipoEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoEgreso.FormattingEnabled = True
        Me.cboTipoEgreso.Location = New System.Drawing.Point(90, 40)
        Me.cboTipoEgreso.Name = "cboTipoEgreso"
        Me.cboTipoEgreso.Size = New System.Drawing.Size(700, 21)
        Me.cboTipoEgreso.SyS.AllowNullValue = False
        Me.cboTipoEgreso.SyS.AutoTab = True
        Me.cboTipoEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoEgreso.TabIndex = 28
        '
        'dgvContabilidad
        '
        Me.dgvContabilidad.AllowUserToAddRows = False
        Me.dgvContabilidad.AllowUserToDeleteRows = False
        Me.dgvContabilidad.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvContabilidad.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvContabilidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.con_codigo, Me.con_codigo_niif, Me.con_debito, Me.con_credito, Me.con_ejecucion_debito, Me.con_ejecucion_credito, Me.con_codigo_presupuesto, Me.con_cuenta_presupuesto, Me.con_saldo_cuenta, Me.con_base_gravable, Me.con_item, Me.con_ide_detalle, Me.con_codigo_afecta, Me.con_numero_afecta, Me.con_nombre_cuenta, Me.con_nombre_cuenta_niif, Me.costo_nombre, Me.costo_codigo, Me.costo_credito, Me.costo_debito, Me.cod_centro_costo})
        Me.dgvContabilidad.Location = New System.Drawing.Point(768, 121)
        Me.dgvContabilidad.Name = "dgvContabilidad"
        Me.dgvContabilidad.ReadOnly = True
        Me.dgvContabilidad.RowHeadersWidth = 24
        Me.dgvContabilidad.RowTemplate.Height = 18
        Me.dgvContabilidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvContabilidad.Size = New System.Drawing.Size(21, 36)
        Me.dgvContabilidad.TabIndex = 13
        '
        'con_codigo
        '
        Me.con_codigo.DataPropertyName = "codigo"
        Me.con_codigo.HeaderText = "Codigo Cuenta"
        Me.con_codigo.Name = "con_codigo"
        Me.con_codigo.ReadOnly = True
        '
        'con_codigo_niif
        '
        Me.con_codigo_niif.DataPropertyName = "codigo_niif"
        Me.con_codigo_niif.HeaderText = "Codigo cuenta NIIF"
        Me.con_codigo_niif.Name = "con_codigo_niif"
        Me.con_codigo_niif.ReadOnly = True
        '
        'con_debito
        '
        Me.con_debito.DataPropertyName = "debito"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.con_debito.DefaultCellStyle = DataGridViewCellStyle4
        Me.con_debito.HeaderText = "Débito"
        Me.con_debito.Name = "con_debito"
        Me.con_debito.ReadOnly = True
        '
        'con_credito
        '
        Me.con_credito.DataPropertyName = "credito"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.con_credito.DefaultCellStyle = DataGridViewCellStyle5
        Me.con_credito.HeaderText = "Credito"
        Me.con_credito.Name = "con_credito"
        Me.con_credito.ReadOnly = True
        '
        'con_ejecucion_debito
        '
        Me.con_ejecucion_debito.DataPropertyName = "ejecucion_debito"
        Me.con_ejecucion_debito.HeaderText = "Ejecucion Debito"
        Me.con_ejecucion_debito.Name = "con_ejecucion_debito"
        Me.con_ejecucion_debito.ReadOnly = True
        '
        'con_ejecucion_credito
        '
        Me.con_ejecucion_credito.DataPropertyName = "ejecucion_credito"
        Me.con_ejecucion_credito.HeaderText = "Ejecucion Credito"
        Me.con_ejecucion_credito.Name = "con_ejecucion_credito"
        Me.con_ejecucion_credito.ReadOnly = True
        '
        'con_codigo_presupuesto
        '
        Me.con_codigo_presupuesto.DataPropertyName = "codigo_presupuesto"
        Me.con_codigo_presupuesto.HeaderText = "Código Presupuesto"
        Me.con_codigo_presupuesto.Name = "con_codigo_presupuesto"
        Me.con_codigo_presupuesto.ReadOnly = True
        '
        'con_cuenta_presupuesto
        '
        Me.con_cuenta_presupuesto.DataPropertyName = "cuenta_presupuesto"
        Me.con_cuenta_presupuesto.HeaderText = "Cuenta Presupuesto"
        Me.con_cuenta_presupuesto.Name = "con_cuenta_presupuesto"
        Me.con_cuenta_presupuesto.ReadOnly = True
        '
        'con_saldo_cuenta
        '
        Me.con_saldo_cuenta.DataPropertyName = "saldo_cuenta"
        Me.con_saldo_cuenta.HeaderText = "Saldo Cuenta"
        Me.con_saldo_cuenta.Name = "con_saldo_cuenta"
        Me.con_saldo_cuenta.ReadOnly = True
        '
        'con_base_gravable
        '
        Me.con_base_gravable.DataPropertyName = "base_gravable"
        Me.con_base_gravable.HeaderText = "Base Gravable"
        Me.con_base_gravable.Name = "con_base_gravable"
        Me.con_base_gravable.ReadOnly = True
        '
        'con_item
        '
        Me.con_item.DataPropertyName = "item"
        Me.con_item.HeaderText = "Item"
        Me.con_item.Name = "con_item"
        Me.con_item.ReadOnly = True
        '
        'con_ide_detalle
        '
        Me.con_ide_detalle.DataPropertyName = "ide_detalle"
        Me.con_ide_detalle.HeaderText = "ide Detalle"
        Me.con_ide_detalle.Name = "con_ide_detalle"
        Me.con_ide_detalle.ReadOnly = True
        '
        'con_codigo_afecta
        '
        Me.con_codigo_afecta.DataPropertyName = "codigo_afecta"
        Me.con_codigo_afecta.HeaderText = "Codigo Afecta"
        Me.con_codigo_afecta.Name = "con_codigo_afecta"
        Me.con_codigo_afecta.ReadOnly = True
        '
        'con_numero_afecta
        '
        Me.con_numero_afecta.DataPropertyName = "numero_afecta"
        Me.con_numero_afecta.HeaderText = "Numero Afecta"
        Me.con_numero_afecta.Name = "con_numero_afecta"
        Me.con_numero_afecta.ReadOnly = True
        '
        'con_nombre_cuenta
        '
        Me.con_nombre_cuenta.DataPropertyName = "nombre_cuenta"
        Me.con_nombre_cuenta.HeaderText = "Nombre Cuenta"
        Me.con_nombre_cuenta.Name = "con_nombre_cuenta"
        Me.con_nombre_cuenta.ReadOnly = True
        '
        'con_nombre_cuenta_niif
        '
        Me.con_nombre_cuenta_niif.DataPropertyName = "nombre_cuenta_niif"
        Me.con_nombre_cuenta_niif.HeaderText = "Nombre Cuenta NIIF"
        Me.con_nombre_cuenta_niif.Name = "con_nombre_cuenta_niif"
        Me.con_nombre_cuenta_niif.ReadOnly = True
        '
        'costo_nombre
        '
        Me.costo_nombre.HeaderText = "Nombre cuenta costo"
        Me.costo_nombre.Name = "costo_nombre"
        Me.costo_nombre.ReadOnly = True
        '
        'costo_codigo
        '
        Me.costo_codigo.HeaderText = "Codigo cuenta costo"
        Me.costo_codigo.Name = "costo_codigo"
        Me.costo_codigo.ReadOnly = True
        '
        'costo_credito
        '
        Me.costo_credito.HeaderText = "Valor Credito del costo"
        Me.costo_credito.Name = "costo_credito"
        Me.costo_credito.ReadOnly = True
        '
        'costo_debito
        '
        Me.costo_debito.HeaderText = "Valor Debito del costo"
        Me.costo_debito.Name = "costo_debito"
        Me.costo_debito.ReadOnly = True
        '
        'cod_centro_costo
        '
        Me.cod_centro_costo.HeaderText = "cod_centro_costo"
        Me.cod_centro_costo.Name = "cod_centro_costo"
        Me.cod_centro_costo.ReadOnly = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Nº Pedido:"
        '
        'txtNumeroCotizacion
        '
        Me.txtNumeroCotizacion.AcceptsReturn = True
        Me.txtNumeroCotizacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumeroCotizacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumeroCotizacion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumeroCotizacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumeroCotizacion.Location = New System.Drawing.Point(90, 13)
        Me.txtNumeroCotizacion.MaxLength = 15
        Me.txtNumeroCotizacion.Name = "txtNumeroCotizacion"
        Me.txtNumeroCotizacion.ReadOnly = True
        Me.txtNumeroCotizacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumeroCotizacion.Size = New System.Drawing.Size(168, 20)
        Me.txtNumeroCotizacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtNumeroCotizacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtNumeroCotizacion.SyS.FormatText = Nothing
        Me.txtNumeroCotizacion.SyS.MaxValue = 0R
        Me.txtNumeroCotizacion.SyS.MinValue = 0R
        Me.txtNumeroCotizacion.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Detalles:"
        '
        'txtObservacion
        '
        Me.txtObservacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObservacion.Location = New System.Drawing.Point(87, 120)
        Me.txtObservacion.MaxLength = 200
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacion.Size = New System.Drawing.Size(703, 41)
        Me.txtObservacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtObservacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtObservacion.SyS.FormatText = Nothing
        Me.txtObservacion.SyS.MaxValue = 0R
        Me.txtObservacion.SyS.MinValue = 0R
        Me.txtObservacion.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(765, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "días"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(432, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Pedido es válida por:"
        '
        'txtVigencia
        '
        Me.txtVigencia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVigencia.Location = New System.Drawing.Point(572, 13)
        Me.txtVigencia.MaxLength = 20
        Me.txtVigencia.Name = "txtVigencia"
        Me.txtVigencia.Size = New System.Drawing.Size(187, 20)
        Me.txtVigencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtVigencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtVigencia.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtVigencia.SyS.FormatText = Nothing
        Me.txtVigencia.SyS.MaxValue = 9223372036854775807R
        Me.txtVigencia.SyS.MinValue = -9223372036854775808R
        Me.txtVigencia.TabIndex = 5
        Me.txtVigencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(264, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Fecha:"
        '
        'mskFecha
        '
        Me.mskFecha.Location = New System.Drawing.Point(308, 13)
        Me.mskFecha.Mask = "00/00/0000"
        Me.mskFecha.Name = "mskFecha"
        Me.mskFecha.Size = New System.Drawing.Size(112, 20)
        Me.mskFecha.SyS.AllowNullValue = False
        Me.mskFecha.SyS.AutoSelect = True
        Me.mskFecha.SyS.AutoTab = True
        Me.mskFecha.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecha.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecha.SyS.MaxValue = ""
        Me.mskFecha.SyS.MinValue = ""
        Me.mskFecha.SyS.NullValue = ""
        Me.mskFecha.TabIndex = 3
        Me.mskFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFecha.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Ide Elabora:"
        '
        'btnSeleccionarVendedor
        '
        Me.btnSeleccionarVendedor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSeleccionarVendedor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarVendedor.Location = New System.Drawing.Point(172, 95)
        Me.btnSeleccionarVendedor.Name = "btnSeleccionarVendedor"
        Me.btnSeleccionarVendedor.Size = New System.Drawing.Size(28, 21)
        Me.btnSeleccionarVendedor.TabIndex = 27
        Me.btnSeleccionarVendedor.TabStop = False
        Me.btnSeleccionarVendedor.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnSeleccionarVendedor, "Seleccionar un responsable")
        '
        'txtElabora
        '
        Me.txtElabora.AcceptsReturn = True
        Me.txtElabora.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtElabora.BackColor = System.Drawing.SystemColors.Control
        Me.txtElabora.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtElabora.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtElabora.Location = New System.Drawing.Point(203, 95)
        Me.txtElabora.Name = "txtElabora"
        Me.txtElabora.ReadOnly = True
        Me.txtElabora.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtElabora.Size = New System.Drawing.Size(588, 20)
        Me.txtElabora.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtElabora.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtElabora.SyS.FormatText = Nothing
        Me.txtElabora.SyS.MaxValue = 0R
        Me.txtElabora.SyS.MinValue = 0R
        Me.txtElabora.TabIndex = 12
        Me.txtElabora.TabStop = False
        '
        'txtIdentificacionElabora
        '
        Me.txtIdentificacionElabora.AcceptsReturn = True
        Me.txtIdentificacionElabora.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacionElabora.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdentificacionElabora.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIdentificacionElabora.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdentificacionElabora.Location = New System.Drawing.Point(88, 95)
        Me.txtIdentificacionElabora.MaxLength = 15
        Me.txtIdentificacionElabora.Name = "txtIdentificacionElabora"
        Me.txtIdentificacionElabora.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdentificacionElabora.Size = New System.Drawing.Size(82, 20)
        Me.txtIdentificacionElabora.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacionElabora.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacionElabora.SyS.FormatText = Nothing
        Me.txtIdentificacionElabora.SyS.MaxValue = 0R
        Me.txtIdentificacionElabora.SyS.MinValue = 0R
        Me.txtIdentificacionElabora.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Ide Cliente:"
        '
        'btnSeleccionarCliente
        '
        Me.btnSeleccionarCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSeleccionarCliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCliente.Location = New System.Drawing.Point(172, 67)
        Me.btnSeleccionarCliente.Name = "btnSeleccionarCliente"
        Me.btnSeleccionarCliente.Size = New System.Drawing.Size(28, 21)
        Me.btnSeleccionarCliente.TabIndex = 23
        Me.btnSeleccionarCliente.TabStop = False
        Me.btnSeleccionarCliente.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnSeleccionarCliente, "Seleccionar un cliente")
        '
        'txtCliente
        '
        Me.txtCliente.AcceptsReturn = True
        Me.txtCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCliente.BackColor = System.Drawing.SystemColors.Control
        Me.txtCliente.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCliente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCliente.Location = New System.Drawing.Point(203, 67)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCliente.Size = New System.Drawing.Size(588, 20)
        Me.txtCliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtCliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtCliente.SyS.FormatText = Nothing
        Me.txtCliente.SyS.MaxValue = 0R
        Me.txtCliente.SyS.MinValue = 0R
        Me.txtCliente.TabIndex = 9
        Me.txtCliente.TabStop = False
        '
        'txtIdentificacionCliente
        '
        Me.txtIdentificacionCliente.AcceptsReturn = True
        Me.txtIdentificacionCliente.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacionCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdentificacionCliente.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIdentificacionCliente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdentificacionCliente.Location = New System.Drawing.Point(88, 67)
        Me.txtIdentificacionCliente.MaxLength = 15
        Me.txtIdentificacionCliente.Name = "txtIdentificacionCliente"
        Me.txtIdentificacionCliente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdentificacionCliente.Size = New System.Drawing.Size(82, 20)
        Me.txtIdentificacionCliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacionCliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacionCliente.SyS.FormatText = Nothing
        Me.txtIdentificacionCliente.SyS.MaxValue = 0R
        Me.txtIdentificacionCliente.SyS.MinValue = 0R
        Me.txtIdentificacionCliente.TabIndex = 8
        '
        'pnlPie
        '
        Me.pnlPie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPie.Controls.Add(Me.txtTotal)
        Me.pnlPie.Controls.Add(Me.Label13)
        Me.pnlPie.Controls.Add(Me.txtTotalIVA)
        Me.pnlPie.Controls.Add(Me.Label12)
        Me.pnlPie.Controls.Add(Me.txtTotalDescuento)
        Me.pnlPie.Controls.Add(Me.Label11)
        Me.pnlPie.Controls.Add(Me.txtSubTotal)
        Me.pnlPie.Controls.Add(Me.Label1)
        Me.pnlPie.Controls.Add(Me.GroupBox1)
        Me.pnlPie.Controls.Add(Me.grpFormaPago)
        Me.pnlPie.Enabled = False
        Me.pnlPie.Location = New System.Drawing.Point(2, 321)
        Me.pnlPie.Name = "pnlPie"
        Me.pnlPie.Size = New System.Drawing.Size(800, 105)
        Me.pnlPie.TabIndex = 2
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal.Location = New System.Drawing.Point(550, 81)
        Me.txtTotal.MaxLength = 20
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(249, 20)
        Me.txtTotal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotal.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimals
        Me.txtTotal.SyS.FormatText = Nothing
        Me.txtTotal.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotal.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotal.TabIndex = 9
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0.00"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(487, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Total       $"
        '
        'txtTotalIVA
        '
        Me.txtTotalIVA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalIVA.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalIVA.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtTotalIVA.Location = New System.Drawing.Point(550, 58)
        Me.txtTotalIVA.MaxLength = 20
        Me.txtTotalIVA.Name = "txtTotalIVA"
        Me.txtTotalIVA.ReadOnly = True
        Me.txtTotalIVA.Size = New System.Drawing.Size(249, 20)
        Me.txtTotalIVA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIVA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIVA.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimals
        Me.txtTotalIVA.SyS.FormatText = Nothing
        Me.txtTotalIVA.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalIVA.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalIVA.TabIndex = 7
        Me.txtTotalIVA.TabStop = False
        Me.txtTotalIVA.Text = "0.00"
        Me.txtTotalIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(487, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "I.V.A."
        '
        'txtTotalDescuento
        '
        Me.txtTotalDescuento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalDescuento.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDescuento.ForeColor = System.Drawing.Color.DarkRed
        Me.txtTotalDescuento.Location = New System.Drawing.Point(550, 35)
        Me.txtTotalDescuento.MaxLength = 20
        Me.txtTotalDescuento.Name = "txtTotalDescuento"
        Me.txtTotalDescuento.ReadOnly = True
        Me.txtTotalDescuento.Size = New System.Drawing.Size(249, 20)
        Me.txtTotalDescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalDescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalDescuento.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimals
        Me.txtTotalDescuento.SyS.FormatText = Nothing
        Me.txtTotalDescuento.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalDescuento.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalDescuento.TabIndex = 5
        Me.txtTotalDescuento.TabStop = False
        Me.txtTotalDescuento.Text = "0.00"
        Me.txtTotalDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(487, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Descuento"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubTotal.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtSubTotal.Location = New System.Drawing.Point(550, 12)
        Me.txtSubTotal.MaxLength = 20
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.ReadOnly = True
        Me.txtSubTotal.Size = New System.Drawing.Size(249, 20)
        Me.txtSubTotal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtSubTotal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtSubTotal.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimals
        Me.txtSubTotal.SyS.FormatText = Nothing
        Me.txtSubTotal.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtSubTotal.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtSubTotal.TabIndex = 3
        Me.txtSubTotal.TabStop = False
        Me.txtSubTotal.Text = "0.00"
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(487, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Subtotal"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtObservacionTiempoEntrega)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDiaEntrega)
        Me.GroupBox1.Location = New System.Drawing.Point(140, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(336, 98)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tiempo de Entrega"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Detalles:"
        '
        'txtObservacionTiempoEntrega
        '
        Me.txtObservacionTiempoEntrega.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObservacionTiempoEntrega.Location = New System.Drawing.Point(15, 60)
        Me.txtObservacionTiempoEntrega.MaxLength = 200
        Me.txtObservacionTiempoEntrega.Multiline = True
        Me.txtObservacionTiempoEntrega.Name = "txtObservacionTiempoEntrega"
        Me.txtObservacionTiempoEntrega.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacionTiempoEntrega.Size = New System.Drawing.Size(312, 30)
        Me.txtObservacionTiempoEntrega.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtObservacionTiempoEntrega.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtObservacionTiempoEntrega.SyS.FormatText = Nothing
        Me.txtObservacionTiempoEntrega.SyS.MaxValue = 0R
        Me.txtObservacionTiempoEntrega.SyS.MinValue = 0R
        Me.txtObservacionTiempoEntrega.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Días:"
        '
        'txtDiaEntrega
        '
        Me.txtDiaEntrega.Location = New System.Drawing.Point(51, 17)
        Me.txtDiaEntrega.MaxLength = 20
        Me.txtDiaEntrega.Name = "txtDiaEntrega"
        Me.txtDiaEntrega.Size = New System.Drawing.Size(42, 20)
        Me.txtDiaEntrega.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDiaEntrega.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDiaEntrega.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtDiaEntrega.SyS.FormatText = Nothing
        Me.txtDiaEntrega.SyS.MaxValue = 9223372036854775807R
        Me.txtDiaEntrega.SyS.MinValue = -9223372036854775808R
        Me.txtDiaEntrega.TabIndex = 1
        Me.txtDiaEntrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpFormaPago
        '
        Me.grpFormaPago.Controls.Add(Me.Label2)
        Me.grpFormaPago.Controls.Add(Me.txtDiaPago)
        Me.grpFormaPago.Controls.Add(Me.rbtFormaPagoCredito)
        Me.grpFormaPago.Controls.Add(Me.rbtFormaPagoContado)
        Me.grpFormaPago.Location = New System.Drawing.Point(9, 3)
        Me.grpFormaPago.Name = "grpFormaPago"
        Me.grpFormaPago.Size = New System.Drawing.Size(122, 98)
        Me.grpFormaPago.TabIndex = 0
        Me.grpFormaPago.TabStop = False
        Me.grpFormaPago.Text = "Forma de Pago"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Días:"
        '
        'txtDiaPago
        '
        Me.txtDiaPago.Enabled = False
        Me.txtDiaPago.Location = New System.Drawing.Point(64, 61)
        Me.txtDiaPago.MaxLength = 20
        Me.txtDiaPago.Name = "txtDiaPago"
        Me.txtDiaPago.Size = New System.Drawing.Size(42, 20)
        Me.txtDiaPago.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDiaPago.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDiaPago.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtDiaPago.SyS.FormatText = Nothing
        Me.txtDiaPago.SyS.MaxValue = 9223372036854775807R
        Me.txtDiaPago.SyS.MinValue = -9223372036854775808R
        Me.txtDiaPago.TabIndex = 3
        Me.txtDiaPago.Text = "1"
        Me.txtDiaPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbtFormaPagoCredito
        '
        Me.rbtFormaPagoCredito.AutoSize = True
        Me.rbtFormaPagoCredito.Location = New System.Drawing.Point(11, 39)
        Me.rbtFormaPagoCredito.Name = "rbtFormaPagoCredito"
        Me.rbtFormaPagoCredito.Size = New System.Drawing.Size(58, 17)
        Me.rbtFormaPagoCredito.SyS.AutoTab = True
        Me.rbtFormaPagoCredito.TabIndex = 1
        Me.rbtFormaPagoCredito.Text = "Crédito"
        Me.rbtFormaPagoCredito.UseVisualStyleBackColor = True
        '
        'rbtFormaPagoContado
        '
        Me.rbtFormaPagoContado.AutoSize = True
        Me.rbtFormaPagoContado.Checked = True
        Me.rbtFormaPagoContado.Location = New System.Drawing.Point(11, 17)
        Me.rbtFormaPagoContado.Name = "rbtFormaPagoContado"
        Me.rbtFormaPagoContado.Size = New System.Drawing.Size(65, 17)
        Me.rbtFormaPagoContado.SyS.AutoTab = True
        Me.rbtFormaPagoContado.TabIndex = 0
        Me.rbtFormaPagoContado.TabStop = True
        Me.rbtFormaPagoContado.Text = "Contado"
        Me.rbtFormaPagoContado.UseVisualStyleBackColor = True
        '
        'txtValorLetras
        '
        Me.txtValorLetras.AcceptsReturn = True
        Me.txtValorLetras.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValorLetras.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorLetras.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtValorLetras.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValorLetras.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorLetras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtValorLetras.Location = New System.Drawing.Point(2, 428)
        Me.txtValorLetras.MaxLength = 300
        Me.txtValorLetras.Multiline = True
        Me.txtValorLetras.Name = "txtValorLetras"
        Me.txtValorLetras.ReadOnly = True
        Me.txtValorLetras.Size = New System.Drawing.Size(800, 25)
        Me.txtValorLetras.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtValorLetras.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtValorLetras.SyS.FormatText = Nothing
        Me.txtValorLetras.SyS.MaxValue = 0R
        Me.txtValorLetras.SyS.MinValue = 0R
        Me.txtValorLetras.TabIndex = 12
        Me.txtValorLetras.TabStop = False
        '
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDatos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDatos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDatos.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvDatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.facturar, Me.cod_articulo, Me.btnSeleccionarArticulo, Me.nom_articulo, Me.serial, Me.descripcion, Me.val_articulo, Me.existencias, Me.costo_articulo, Me.val_cotizado, Me.can_articulo, Me.iva_articulo, Me.iva, Me.por_descuento, Me.descuento, Me.subtotal, Me.SubtotalCosto, Me.subtotaldescuento, Me.subtotaliva, Me.codigo_debito, Me.cuenta_debito, Me.codigo_debito_niif, Me.cuenta_debito_niif, Me.codigo_credito, Me.cuenta_credito, Me.codigo_credito_niif, Me.cuenta_credito_niif, Me.codigo_cuenta_iva, Me.nombre_cuenta_iva, Me.codigo_cuenta_iva_niif, Me.nombre_cuenta_iva_niif, Me.codigo_cuenta_desc, Me.nombre_cuenta_desc, Me.codigo_cuenta_desc_niif, Me.nombre_cuenta_desc_niif, Me.codigo_cuenta_costo, Me.nombre_cuenta_costo, Me.codigo_cuenta_costo_niif, Me.nombre_cuenta_costo_niif, Me.ingreso_codigo, Me.ingreso_cuenta, Me.ingreso_codigo_niif, Me.ingreso_cuenta_niif, Me.con_devolutivo})
        Me.dgvDatos.Enabled = False
        Me.dgvDatos.Location = New System.Drawing.Point(5, 173)
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.RowHeadersWidth = 24
        Me.dgvDatos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvDatos.RowTemplate.Height = 18
        Me.dgvDatos.Size = New System.Drawing.Size(1345, 145)
        Me.dgvDatos.TabIndex = 17
        '
        'facturar
        '
        Me.facturar.HeaderText = "Facturar"
        Me.facturar.Name = "facturar"
        Me.facturar.ReadOnly = True
        Me.facturar.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.facturar.Width = 50
        '
        'cod_articulo
        '
        Me.cod_articulo.HeaderText = "Cód. Articulo"
        Me.cod_articulo.Name = "cod_articulo"
        Me.cod_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_articulo.Width = 120
        '
        'btnSeleccionarArticulo
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = "..."
        Me.btnSeleccionarArticulo.DefaultCellStyle = DataGridViewCellStyle7
        Me.btnSeleccionarArticulo.HeaderText = ""
        Me.btnSeleccionarArticulo.Name = "btnSeleccionarArticulo"
        Me.btnSeleccionarArticulo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.btnSeleccionarArticulo.ToolTipText = "Seleccionar un artículo"
        Me.btnSeleccionarArticulo.Width = 25
        '
        'nom_articulo
        '
        Me.nom_articulo.HeaderText = "Nombre"
        Me.nom_articulo.Name = "nom_articulo"
        Me.nom_articulo.ReadOnly = True
        Me.nom_articulo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.nom_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_articulo.Width = 180
        '
        'serial
        '
        Me.serial.HeaderText = "Serial"
        Me.serial.Name = "serial"
        Me.serial.ReadOnly = True
        '
        'descripcion
        '
        Me.descripcion.HeaderText = "Descripción"
        Me.descripcion.Name = "descripcion"
        Me.descripcion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.descripcion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descripcion.Width = 80
        '
        'val_articulo
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.val_articulo.DefaultCellStyle = DataGridViewCellStyle8
        Me.val_articulo.HeaderText = "Valor Unitario"
        Me.val_articulo.Name = "val_articulo"
        Me.val_articulo.ReadOnly = True
        Me.val_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.val_articulo.Visible = False
        Me.val_articulo.Width = 82
        '
        'existencias
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N0"
        DataGridViewCellStyle9.NullValue = "0"
        Me.existencias.DefaultCellStyle = DataGridViewCellStyle9
        Me.existencias.HeaderText = "Existencias"
        Me.existencias.Name = "existencias"
        Me.existencias.ReadOnly = True
        Me.existencias.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.existencias.Width = 62
        '
        'costo_articulo
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.costo_articulo.DefaultCellStyle = DataGridViewCellStyle10
        Me.costo_articulo.HeaderText = "costo_articulo"
        Me.costo_articulo.Name = "costo_articulo"
        Me.costo_articulo.ReadOnly = True
        Me.costo_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.costo_articulo.Visible = False
        Me.costo_articulo.Width = 82
        '
        'val_cotizado
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.val_cotizado.DefaultCellStyle = DataGridViewCellStyle11
        Me.val_cotizado.HeaderText = "Vlr. Unitario"
        Me.val_cotizado.Name = "val_cotizado"
        Me.val_cotizado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.val_cotizado.Width = 82
        '
        'can_articulo
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N0"
        DataGridViewCellStyle12.NullValue = "0"
        Me.can_articulo.DefaultCellStyle = DataGridViewCellStyle12
        Me.can_articulo.HeaderText = "can_articulo"
        Me.can_articulo.Name = "can_articulo"
        Me.can_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.can_articulo.Width = 58
        '
        'iva_articulo
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.iva_articulo.DefaultCellStyle = DataGridViewCellStyle13
        Me.iva_articulo.HeaderText = "% I.V.A."
        Me.iva_articulo.Name = "iva_articulo"
        Me.iva_articulo.ReadOnly = True
        Me.iva_articulo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.iva_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.iva_articulo.Width = 50
        '
        'iva
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.DarkGreen
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.iva.DefaultCellStyle = DataGridViewCellStyle14
        Me.iva.HeaderText = "I.V.A."
        Me.iva.Name = "iva"
        Me.iva.ReadOnly = True
        Me.iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.iva.Visible = False
        Me.iva.Width = 85
        '
        'por_descuento
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.por_descuento.DefaultCellStyle = DataGridViewCellStyle15
        Me.por_descuento.HeaderText = "% Descuento"
        Me.por_descuento.Name = "por_descuento"
        Me.por_descuento.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.por_descuento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.por_descuento.Width = 76
        '
        'descuento
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.DarkRed
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0"
        Me.descuento.DefaultCellStyle = DataGridViewCellStyle16
        Me.descuento.HeaderText = "Descuento"
        Me.descuento.Name = "descuento"
        Me.descuento.ReadOnly = True
        Me.descuento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descuento.Visible = False
        Me.descuento.Width = 85
        '
        'subtotal
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.subtotal.DefaultCellStyle = DataGridViewCellStyle17
        Me.subtotal.HeaderText = "Subtotal"
        Me.subtotal.Name = "subtotal"
        Me.subtotal.ReadOnly = True
        Me.subtotal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SubtotalCosto
        '
        Me.SubtotalCosto.HeaderText = "Subtotal costo de venta"
        Me.SubtotalCosto.Name = "SubtotalCosto"
        Me.SubtotalCosto.ReadOnly = True
        '
        'subtotaldescuento
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.LavenderBlush
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0"
        Me.subtotaldescuento.DefaultCellStyle = DataGridViewCellStyle18
        Me.subtotaldescuento.HeaderText = "Subt. Descuento"
        Me.subtotaldescuento.Name = "subtotaldescuento"
        Me.subtotaldescuento.ReadOnly = True
        Me.subtotaldescuento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'subtotaliva
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.Honeydew
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = "0"
        Me.subtotaliva.DefaultCellStyle = DataGridViewCellStyle19
        Me.subtotaliva.HeaderText = "Subt. I.V.A."
        Me.subtotaliva.Name = "subtotaliva"
        Me.subtotaliva.ReadOnly = True
        Me.subtotaliva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'codigo_debito
        '
        DataGridViewCellStyle20.NullValue = "0"
        Me.codigo_debito.DefaultCellStyle = DataGridViewCellStyle20
        Me.codigo_debito.HeaderText = "Cód. debito"
        Me.codigo_debito.Name = "codigo_debito"
        Me.codigo_debito.ReadOnly = True
        '
        'cuenta_debito
        '
        DataGridViewCellStyle21.NullValue = "0"
        Me.cuenta_debito.DefaultCellStyle = DataGridViewCellStyle21
        Me.cuenta_debito.HeaderText = "Cuenta debito"
        Me.cuenta_debito.Name = "cuenta_debito"
        Me.cuenta_debito.ReadOnly = True
        '
        'codigo_debito_niif
        '
        DataGridViewCellStyle22.NullValue = "0"
        Me.codigo_debito_niif.DefaultCellStyle = DataGridViewCellStyle22
        Me.codigo_debito_niif.HeaderText = "Cod debito NIIF"
        Me.codigo_debito_niif.Name = "codigo_debito_niif"
        Me.codigo_debito_niif.ReadOnly = True
        Me.codigo_debito_niif.Visible = False
        '
        'cuenta_debito_niif
        '
        DataGridViewCellStyle23.NullValue = "0"
        Me.cuenta_debito_niif.DefaultCellStyle = DataGridViewCellStyle23
        Me.cuenta_debito_niif.HeaderText = "Cuenta debito NIIF"
        Me.cuenta_debito_niif.Name = "cuenta_debito_niif"
        Me.cuenta_debito_niif.ReadOnly = True
        Me.cuenta_debito_niif.Visible = False
        '
        'codigo_credito
        '
        DataGridViewCellStyle24.NullValue = "0"
        Me.codigo_credito.DefaultCellStyle = DataGridViewCellStyle24
        Me.codigo_credito.HeaderText = "Cód. crédito"
        Me.codigo_credito.Name = "codigo_credito"
        Me.codigo_credito.ReadOnly = True
        '
        'cuenta_credito
        '
        DataGridViewCellStyle25.NullValue = "0"
        Me.cuenta_credito.DefaultCellStyle = DataGridViewCellStyle25
        Me.cuenta_credito.HeaderText = "Cuenta crédito"
        Me.cuenta_credito.Name = "cuenta_credito"
        Me.cuenta_credito.ReadOnly = True
        '
        'codigo_credito_niif
        '
        DataGridViewCellStyle26.NullValue = "0"
        Me.codigo_credito_niif.DefaultCellStyle = DataGridViewCellStyle26
        Me.codigo_credito_niif.HeaderText = "Cod. Credito NIIF"
        Me.codigo_credito_niif.Name = "codigo_credito_niif"
        Me.codigo_credito_niif.ReadOnly = True
        Me.codigo_credito_niif.Visible = False
        '
        'cuenta_credito_niif
        '
        DataGridViewCellStyle27.NullValue = "0"
        Me.cuenta_credito_niif.DefaultCellStyle = DataGridViewCellStyle27
        Me.cuenta_credito_niif.HeaderText = "Cuenta Credito NIIF"
        Me.cuenta_credito_niif.Name = "cuenta_credito_niif"
        Me.cuenta_credito_niif.ReadOnly = True
        Me.cuenta_credito_niif.Visible = False
        '
        'codigo_cuenta_iva
        '
        DataGridViewCellStyle28.NullValue = "0"
        Me.codigo_cuenta_iva.DefaultCellStyle = DataGridViewCellStyle28
        Me.codigo_cuenta_iva.HeaderText = "Código cuenta IVA"
        Me.codigo_cuenta_iva.Name = "codigo_cuenta_iva"
        Me.codigo_cuenta_iva.ReadOnly = True
        '
        'nombre_cuenta_iva
        '
        DataGridViewCellStyle29.NullValue = "0"
        Me.nombre_cuenta_iva.DefaultCellStyle = DataGridViewCellStyle29
        Me.nombre_cuenta_iva.HeaderText = "Nombre Cuenta IVA"
        Me.nombre_cuenta_iva.Name = "nombre_cuenta_iva"
        Me.nombre_cuenta_iva.ReadOnly = True
        '
        'codigo_cuenta_iva_niif
        '
        DataGridViewCellStyle30.NullValue = "0"
        Me.codigo_cuenta_iva_niif.DefaultCellStyle = DataGridViewCellStyle30
        Me.codigo_cuenta_iva_niif.HeaderText = "Cod IVA NIIF"
        Me.codigo_cuenta_iva_niif.Name = "codigo_cuenta_iva_niif"
        Me.codigo_cuenta_iva_niif.ReadOnly = True
        Me.codigo_cuenta_iva_niif.Visible = False
        '
        'nombre_cuenta_iva_niif
        '
        DataGridViewCellStyle31.NullValue = "0"
        Me.nombre_cuenta_iva_niif.DefaultCellStyle = DataGridViewCellStyle31
        Me.nombre_cuenta_iva_niif.HeaderText = "Cunta IVA NIIF"
        Me.nombre_cuenta_iva_niif.Name = "nombre_cuenta_iva_niif"
        Me.nombre_cuenta_iva_niif.ReadOnly = True
        Me.nombre_cuenta_iva_niif.Visible = False
        '
        'codigo_cuenta_desc
        '
        DataGridViewCellStyle32.NullValue = "0"
        Me.codigo_cuenta_desc.DefaultCellStyle = DataGridViewCellStyle32
        Me.codigo_cuenta_desc.HeaderText = "Codigo cuenta Descuento"
        Me.codigo_cuenta_desc.Name = "codigo_cuenta_desc"
        Me.codigo_cuenta_desc.ReadOnly = True
        '
        'nombre_cuenta_desc
        '
        DataGridViewCellStyle33.NullValue = "0"
        Me.nombre_cuenta_desc.DefaultCellStyle = DataGridViewCellStyle33
        Me.nombre_cuenta_desc.HeaderText = "Nombre Cuenta Descuento"
        Me.nombre_cuenta_desc.Name = "nombre_cuenta_desc"
        Me.nombre_cuenta_desc.ReadOnly = True
        '
        'codigo_cuenta_desc_niif
        '
        DataGridViewCellStyle34.NullValue = "0"
        Me.codigo_cuenta_desc_niif.DefaultCellStyle = DataGridViewCellStyle34
        Me.codigo_cuenta_desc_niif.HeaderText = "Codigo cuenta desc NIIF"
        Me.codigo_cuenta_desc_niif.Name = "codigo_cuenta_desc_niif"
        Me.codigo_cuenta_desc_niif.ReadOnly = True
        Me.codigo_cuenta_desc_niif.Visible = False
        '
        'nombre_cuenta_desc_niif
        '
        DataGridViewCellStyle35.NullValue = "0"
        Me.nombre_cuenta_desc_niif.DefaultCellStyle = DataGridViewCellStyle35
        Me.nombre_cuenta_desc_niif.HeaderText = "Nombre cuenta Descuentos NIIF"
        Me.nombre_cuenta_desc_niif.Name = "nombre_cuenta_desc_niif"
        Me.nombre_cuenta_desc_niif.ReadOnly = True
        Me.nombre_cuenta_desc_niif.Visible = False
        '
        'codigo_cuenta_costo
        '
        DataGridViewCellStyle36.NullValue = "0"
        Me.codigo_cuenta_costo.DefaultCellStyle = DataGridViewCellStyle36
        Me.codigo_cuenta_costo.HeaderText = "Codigo Cuenta Costo"
        Me.codigo_cuenta_costo.Name = "codigo_cuenta_costo"
        Me.codigo_cuenta_costo.ReadOnly = True
        '
        'nombre_cuenta_costo
        '
        DataGridViewCellStyle37.NullValue = "0"
        Me.nombre_cuenta_costo.DefaultCellStyle = DataGridViewCellStyle37
        Me.nombre_cuenta_costo.HeaderText = "Nombre Cuenta Costo de Venta"
        Me.nombre_cuenta_costo.Name = "nombre_cuenta_costo"
        Me.nombre_cuenta_costo.ReadOnly = True
        '
        'codigo_cuenta_costo_niif
        '
        DataGridViewCellStyle38.NullValue = "0"
        Me.codigo_cuenta_costo_niif.DefaultCellStyle = DataGridViewCellStyle38
        Me.codigo_cuenta_costo_niif.HeaderText = "Cod. cuenta costo NIIF"
        Me.codigo_cuenta_costo_niif.Name = "codigo_cuenta_costo_niif"
        Me.codigo_cuenta_costo_niif.ReadOnly = True
        Me.codigo_cuenta_costo_niif.Visible = False
        '
        'nombre_cuenta_costo_niif
        '
        DataGridViewCellStyle39.NullValue = "0"
        Me.nombre_cuenta_costo_niif.DefaultCellStyle = DataGridViewCellStyle39
        Me.nombre_cuenta_costo_niif.HeaderText = "Cuenta Costo NIIF"
        Me.nombre_cuenta_costo_niif.Name = "nombre_cuenta_costo_niif"
        Me.nombre_cuenta_costo_niif.ReadOnly = True
        Me.nombre_cuenta_costo_niif.Visible = False
        '
        'ingreso_codigo
        '
        DataGridViewCellStyle40.NullValue = "0"
        Me.ingreso_codigo.DefaultCellStyle = DataGridViewCellStyle40
        Me.ingreso_codigo.HeaderText = "Codigo de Inventarios"
        Me.ingreso_codigo.Name = "ingreso_codigo"
        Me.ingreso_codigo.ReadOnly = True
        '
        'ingreso_cuenta
        '
        DataGridViewCellStyle41.NullValue = "0"
        Me.ingreso_cuenta.DefaultCellStyle = DataGridViewCellStyle41
        Me.ingreso_cuenta.HeaderText = "Nombre de la cuenta inventarios"
        Me.ingreso_cuenta.Name = "ingreso_cuenta"
        Me.ingreso_cuenta.ReadOnly = True
        '
        'ingreso_codigo_niif
        '
        DataGridViewCellStyle42.NullValue = "0"
        Me.ingreso_codigo_niif.DefaultCellStyle = DataGridViewCellStyle42
        Me.ingreso_codigo_niif.HeaderText = "Codigo ingreso invnetario NIIF"
        Me.ingreso_codigo_niif.Name = "ingreso_codigo_niif"
        Me.ingreso_codigo_niif.ReadOnly = True
        Me.ingreso_codigo_niif.Visible = False
        '
        'ingreso_cuenta_niif
        '
        DataGridViewCellStyle43.NullValue = "0"
        Me.ingreso_cuenta_niif.DefaultCellStyle = DataGridViewCellStyle43
        Me.ingreso_cuenta_niif.HeaderText = "Nombre cuenta ingreso NIIF"
        Me.ingreso_cuenta_niif.Name = "ingreso_cuenta_niif"
        Me.ingreso_cuenta_niif.ReadOnly = True
        Me.ingreso_cuenta_niif.Visible = False
        '
        'con_devolutivo
        '
        DataGridViewCellStyle44.NullValue = "0"
        Me.con_devolutivo.DefaultCellStyle = DataGridViewCellStyle44
        Me.con_devolutivo.HeaderText = "codigo devolutivo"
        Me.con_devolutivo.Name = "con_devolutivo"
        Me.con_devolutivo.ReadOnly = True
        Me.con_devolutivo.Visible = False
        '
        'frmMovimientosCotizacionp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(804, 475)
        Me.Controls.Add(Me.dgvDatos)
        Me.Controls.Add(Me.txtValorLetras)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.pnlPie)
        Me.Controls.Add(Me.grpEncabezado)
        Me.Controls.Add(Me.sst)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(798, 492)
        Me.Name = "frmMovimientosCotizacionp"
        Me.Text = "Orde de Pedido"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.grpEncabezado.ResumeLayout(False)
        Me.grpEncabezado.PerformLayout()
        CType(Me.dgvContabilidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPie.ResumeLayout(False)
        Me.pnlPie.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpFormaPago.ResumeLayout(False)
        Me.grpFormaPago.PerformLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
