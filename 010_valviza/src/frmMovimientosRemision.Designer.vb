Partial Class frmMovimientosRemision
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMovimientosRemision))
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
        Me.tsmBuscarRemision = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.remisionar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSeleccionarArticulo = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.existencias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.costo_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_cotizado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.can_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.can_atendida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.saldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subtotaldescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subtotaliva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbX = New System.Windows.Forms.ToolStripStatusLabel()
        Me.grpEncabezado = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnSeleccionarFactura = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboTipoRemision = New SySObjects.SySComboBox()
        Me.txtNumeroFactura = New SySObjects.SySTextBox()
        Me.btnSeleccionarCotizacion = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNumeroCotizacion = New SySObjects.SySTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtNumeroRemision = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtObservacion = New SySObjects.SySTextBox()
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
        Me.lblFechaVence = New System.Windows.Forms.Label()
        Me.mskFechaVencimiento = New SySObjects.SySMaskedTextBox()
        Me.txtTotal = New SySObjects.SySTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grpTiempoEntrega = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtObservacionTiempoEntrega = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDiaEntrega = New SySObjects.SySTextBox()
        Me.txtTotalIVA = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTotalDescuento = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSubTotal = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpFormaPago = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDiaPago = New SySObjects.SySTextBox()
        Me.rbtFormaPagoCredito = New SySObjects.SySRadioButton()
        Me.rbtFormaPagoContado = New SySObjects.SySRadioButton()
        Me.txtValorLetras = New SySObjects.SySTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.grpEncabezado.SuspendLayout()
        Me.pnlPie.SuspendLayout()
        Me.grpTiempoEntrega.SuspendLayout()
        Me.grpFormaPago.SuspendLayout()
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
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep1, Me.tsmCerrar, Me.ToolStripSeparator2, Me.tsmGuardar, Me.ToolStripSeparator3, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmBuscar, Me.tsmBuscarRemision, Me.tsmSep4, Me.tsmImprimir, Me.ToolStripSeparator1, Me.tsmSalir})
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
        'tsmBuscarRemision
        '
        Me.tsmBuscarRemision.Name = "tsmBuscarRemision"
        Me.tsmBuscarRemision.Size = New System.Drawing.Size(179, 22)
        Me.tsmBuscarRemision.Text = "Buscar &Remisión..."
        Me.tsmBuscarRemision.Visible = False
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
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle20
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
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle21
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
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToResizeRows = False
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDatos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvDatos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDatos.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvDatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.remisionar, Me.cod_articulo, Me.btnSeleccionarArticulo, Me.nom_articulo, Me.descripcion, Me.val_articulo, Me.existencias, Me.costo_articulo, Me.val_cotizado, Me.can_articulo, Me.can_atendida, Me.saldo, Me.iva_articulo, Me.iva, Me.por_descuento, Me.descuento, Me.subtotal, Me.subtotaldescuento, Me.subtotaliva})
        Me.dgvDatos.Enabled = False
        Me.dgvDatos.Location = New System.Drawing.Point(2, 142)
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.RowHeadersWidth = 24
        Me.dgvDatos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvDatos.RowTemplate.Height = 18
        Me.dgvDatos.Size = New System.Drawing.Size(801, 176)
        Me.dgvDatos.TabIndex = 1
        '
        'remisionar
        '
        Me.remisionar.HeaderText = "Remisión"
        Me.remisionar.Name = "remisionar"
        Me.remisionar.ReadOnly = True
        Me.remisionar.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.remisionar.Width = 55
        '
        'cod_articulo
        '
        Me.cod_articulo.HeaderText = "Cód. Articulo"
        Me.cod_articulo.Name = "cod_articulo"
        Me.cod_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_articulo.Width = 90
        '
        'btnSeleccionarArticulo
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.NullValue = "..."
        Me.btnSeleccionarArticulo.DefaultCellStyle = DataGridViewCellStyle23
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
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle24.Format = "N2"
        DataGridViewCellStyle24.NullValue = "0"
        Me.val_articulo.DefaultCellStyle = DataGridViewCellStyle24
        Me.val_articulo.HeaderText = "Valor Unitario"
        Me.val_articulo.Name = "val_articulo"
        Me.val_articulo.ReadOnly = True
        Me.val_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.val_articulo.Visible = False
        Me.val_articulo.Width = 82
        '
        'existencias
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "N0"
        DataGridViewCellStyle25.NullValue = "0"
        Me.existencias.DefaultCellStyle = DataGridViewCellStyle25
        Me.existencias.HeaderText = "Existencias"
        Me.existencias.Name = "existencias"
        Me.existencias.ReadOnly = True
        Me.existencias.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.existencias.Width = 62
        '
        'costo_articulo
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "N2"
        DataGridViewCellStyle26.NullValue = "0"
        Me.costo_articulo.DefaultCellStyle = DataGridViewCellStyle26
        Me.costo_articulo.HeaderText = "costo_articulo"
        Me.costo_articulo.Name = "costo_articulo"
        Me.costo_articulo.ReadOnly = True
        Me.costo_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.costo_articulo.Visible = False
        Me.costo_articulo.Width = 82
        '
        'val_cotizado
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N2"
        DataGridViewCellStyle27.NullValue = "0"
        Me.val_cotizado.DefaultCellStyle = DataGridViewCellStyle27
        Me.val_cotizado.HeaderText = "Vlr. Unitario"
        Me.val_cotizado.Name = "val_cotizado"
        Me.val_cotizado.ReadOnly = True
        Me.val_cotizado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.val_cotizado.Width = 82
        '
        'can_articulo
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "N0"
        DataGridViewCellStyle28.NullValue = "0"
        Me.can_articulo.DefaultCellStyle = DataGridViewCellStyle28
        Me.can_articulo.HeaderText = "Solicitado"
        Me.can_articulo.Name = "can_articulo"
        Me.can_articulo.ReadOnly = True
        Me.can_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.can_articulo.Width = 58
        '
        'can_atendida
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N0"
        DataGridViewCellStyle29.NullValue = "0"
        Me.can_atendida.DefaultCellStyle = DataGridViewCellStyle29
        Me.can_atendida.HeaderText = "Atendido"
        Me.can_atendida.Name = "can_atendida"
        Me.can_atendida.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.can_atendida.Width = 58
        '
        'saldo
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle30.Format = "N0"
        DataGridViewCellStyle30.NullValue = "0"
        Me.saldo.DefaultCellStyle = DataGridViewCellStyle30
        Me.saldo.HeaderText = "Saldo"
        Me.saldo.Name = "saldo"
        Me.saldo.ReadOnly = True
        Me.saldo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.saldo.Width = 58
        '
        'iva_articulo
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = "0"
        Me.iva_articulo.DefaultCellStyle = DataGridViewCellStyle31
        Me.iva_articulo.HeaderText = "% I.V.A."
        Me.iva_articulo.Name = "iva_articulo"
        Me.iva_articulo.ReadOnly = True
        Me.iva_articulo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.iva_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.iva_articulo.Width = 50
        '
        'iva
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.DarkGreen
        DataGridViewCellStyle32.Format = "N2"
        DataGridViewCellStyle32.NullValue = "0"
        Me.iva.DefaultCellStyle = DataGridViewCellStyle32
        Me.iva.HeaderText = "I.V.A."
        Me.iva.Name = "iva"
        Me.iva.ReadOnly = True
        Me.iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.iva.Visible = False
        Me.iva.Width = 85
        '
        'por_descuento
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle33.Format = "N2"
        DataGridViewCellStyle33.NullValue = "0"
        Me.por_descuento.DefaultCellStyle = DataGridViewCellStyle33
        Me.por_descuento.HeaderText = "% Descuento"
        Me.por_descuento.Name = "por_descuento"
        Me.por_descuento.ReadOnly = True
        Me.por_descuento.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.por_descuento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.por_descuento.Width = 76
        '
        'descuento
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.DarkRed
        DataGridViewCellStyle34.Format = "N2"
        DataGridViewCellStyle34.NullValue = "0"
        Me.descuento.DefaultCellStyle = DataGridViewCellStyle34
        Me.descuento.HeaderText = "Descuento"
        Me.descuento.Name = "descuento"
        Me.descuento.ReadOnly = True
        Me.descuento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descuento.Visible = False
        Me.descuento.Width = 85
        '
        'subtotal
        '
        Dim DataGridViewCellStyle43 As DataGridViewCellStyle = New DataGridViewCellStyle()
        DataGridViewCellStyle43.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle43.BackColor = Color.AliceBlue
        DataGridViewCellStyle43.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = Color.DarkBlue
        DataGridViewCellStyle43.Format = "N2"
        DataGridViewCellStyle43.NullValue = "0"
        Me.subtotal.DefaultCellStyle = DataGridViewCellStyle43
        Me.subtotal.HeaderText = "Subtotal"
        Me.subtotal.Name = "subtotal"
        Me.subtotal.ReadOnly = True
        Me.subtotal.SortMode = DataGridViewColumnSortMode.NotSortable
        '
        'subtotaldescuento
        '
        Dim DataGridViewCellStyle44 As DataGridViewCellStyle = New DataGridViewCellStyle()
        DataGridViewCellStyle44.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.BackColor = Color.LavenderBlush
        DataGridViewCellStyle44.Format = "N2"
        DataGridViewCellStyle44.NullValue = "0"
        Me.subtotaldescuento.DefaultCellStyle = DataGridViewCellStyle44
        Me.subtotaldescuento.HeaderText = "Subt. Descuento"
        Me.subtotaldescuento.Name = "subtotaldescuento"
        Me.subtotaldescuento.ReadOnly = True
        Me.subtotaldescuento.SortMode = DataGridViewColumnSortMode.NotSortable
        '
        'subtotaliva
        '
        Dim DataGridViewCellStyle45 As DataGridViewCellStyle = New DataGridViewCellStyle()
        DataGridViewCellStyle45.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.BackColor = Color.Honeydew
        DataGridViewCellStyle45.Format = "N2"
        DataGridViewCellStyle45.NullValue = "0"
        Me.subtotaliva.DefaultCellStyle = DataGridViewCellStyle45
        Me.subtotaliva.HeaderText = "Subt. I.V.A."
        Me.subtotaliva.Name = "subtotaliva"
        Me.subtotaliva.ReadOnly = True
        Me.subtotaliva.SortMode = DataGridViewColumnSortMode.NotSortable
        '
        'sst
        '
        Me.sst.AutoSize = False
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotalRegistros, Me.stbRegistroXdeY, Me.stbX})
        Me.sst.Location = New System.Drawing.Point(0, 455)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(805, 20)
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
        'stbX
        '
        Me.stbX.ForeColor = System.Drawing.Color.Navy
        Me.stbX.Name = "stbX"
        Me.stbX.Size = New System.Drawing.Size(10, 15)
        Me.stbX.Text = "."
        '
        'grpEncabezado
        '
        Me.grpEncabezado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEncabezado.Controls.Add(Me.Label16)
        Me.grpEncabezado.Controls.Add(Me.btnSeleccionarFactura)
        Me.grpEncabezado.Controls.Add(Me.Label15)
        Me.grpEncabezado.Controls.Add(Me.cboTipoRemision)
        Me.grpEncabezado.Controls.Add(Me.txtNumeroFactura)
        Me.grpEncabezado.Controls.Add(Me.btnSeleccionarCotizacion)
        Me.grpEncabezado.Controls.Add(Me.Label7)
        Me.grpEncabezado.Controls.Add(Me.txtNumeroCotizacion)
        Me.grpEncabezado.Controls.Add(Me.Label14)
        Me.grpEncabezado.Controls.Add(Me.txtNumeroRemision)
        Me.grpEncabezado.Controls.Add(Me.Label9)
        Me.grpEncabezado.Controls.Add(Me.txtObservacion)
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
        Me.grpEncabezado.Size = New System.Drawing.Size(801, 140)
        Me.grpEncabezado.TabIndex = 0
        Me.grpEncabezado.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(429, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 13)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Tipo Movimiento:"
        '
        'btnSeleccionarFactura
        '
        Me.btnSeleccionarFactura.Enabled = False
        Me.btnSeleccionarFactura.Image = CType(resources.GetObject("btnSeleccionarFactura.Image"), System.Drawing.Image)
        Me.btnSeleccionarFactura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarFactura.Location = New System.Drawing.Point(547, 34)
        Me.btnSeleccionarFactura.Name = "btnSeleccionarFactura"
        Me.btnSeleccionarFactura.Size = New System.Drawing.Size(25, 25)
        Me.btnSeleccionarFactura.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.btnSeleccionarFactura, "Seleccionar una factura existente")
        Me.btnSeleccionarFactura.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(311, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Nº Factura:"
        '
        'cboTipoRemision
        '
        Me.cboTipoRemision.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTipoRemision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoRemision.FormattingEnabled = True
        Me.cboTipoRemision.Items.AddRange(New Object() {"Remisión", "Cotización", "Facturación"})
        Me.cboTipoRemision.Location = New System.Drawing.Point(521, 11)
        Me.cboTipoRemision.Name = "cboTipoRemision"
        Me.cboTipoRemision.Size = New System.Drawing.Size(274, 21)
        Me.cboTipoRemision.SyS.AllowNullValue = False
        Me.cboTipoRemision.SyS.AutoTab = True
        Me.cboTipoRemision.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoRemision.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoRemision.TabIndex = 33
        '
        'txtNumeroFactura
        '
        Me.txtNumeroFactura.AcceptsReturn = True
        Me.txtNumeroFactura.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumeroFactura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumeroFactura.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumeroFactura.Enabled = False
        Me.txtNumeroFactura.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumeroFactura.Location = New System.Drawing.Point(377, 37)
        Me.txtNumeroFactura.MaxLength = 15
        Me.txtNumeroFactura.Name = "txtNumeroFactura"
        Me.txtNumeroFactura.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumeroFactura.Size = New System.Drawing.Size(168, 20)
        Me.txtNumeroFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroFactura.SyS.FormatText = Nothing
        Me.txtNumeroFactura.SyS.MaxValue = 0R
        Me.txtNumeroFactura.SyS.MinValue = 0R
        Me.txtNumeroFactura.TabIndex = 31
        '
        'btnSeleccionarCotizacion
        '
        Me.btnSeleccionarCotizacion.Enabled = False
        Me.btnSeleccionarCotizacion.Image = CType(resources.GetObject("btnSeleccionarCotizacion.Image"), System.Drawing.Image)
        Me.btnSeleccionarCotizacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCotizacion.Location = New System.Drawing.Point(260, 34)
        Me.btnSeleccionarCotizacion.Name = "btnSeleccionarCotizacion"
        Me.btnSeleccionarCotizacion.Size = New System.Drawing.Size(25, 25)
        Me.btnSeleccionarCotizacion.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.btnSeleccionarCotizacion, "Seleccionar una cotización existente")
        Me.btnSeleccionarCotizacion.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Nº Cotización:"
        '
        'txtNumeroCotizacion
        '
        Me.txtNumeroCotizacion.AcceptsReturn = True
        Me.txtNumeroCotizacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumeroCotizacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumeroCotizacion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumeroCotizacion.Enabled = False
        Me.txtNumeroCotizacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumeroCotizacion.Location = New System.Drawing.Point(90, 37)
        Me.txtNumeroCotizacion.MaxLength = 15
        Me.txtNumeroCotizacion.Name = "txtNumeroCotizacion"
        Me.txtNumeroCotizacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumeroCotizacion.Size = New System.Drawing.Size(168, 20)
        Me.txtNumeroCotizacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroCotizacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroCotizacion.SyS.FormatText = Nothing
        Me.txtNumeroCotizacion.SyS.MaxValue = 0R
        Me.txtNumeroCotizacion.SyS.MinValue = 0R
        Me.txtNumeroCotizacion.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Nº Remisión:"
        '
        'txtNumeroRemision
        '
        Me.txtNumeroRemision.AcceptsReturn = True
        Me.txtNumeroRemision.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumeroRemision.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumeroRemision.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumeroRemision.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumeroRemision.Location = New System.Drawing.Point(90, 13)
        Me.txtNumeroRemision.MaxLength = 15
        Me.txtNumeroRemision.Name = "txtNumeroRemision"
        Me.txtNumeroRemision.ReadOnly = True
        Me.txtNumeroRemision.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumeroRemision.Size = New System.Drawing.Size(168, 20)
        Me.txtNumeroRemision.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtNumeroRemision.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtNumeroRemision.SyS.FormatText = Nothing
        Me.txtNumeroRemision.SyS.MaxValue = 0R
        Me.txtNumeroRemision.SyS.MinValue = 0R
        Me.txtNumeroRemision.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Detalles:"
        '
        'txtObservacion
        '
        Me.txtObservacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObservacion.Location = New System.Drawing.Point(90, 107)
        Me.txtObservacion.MaxLength = 200
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacion.Size = New System.Drawing.Size(704, 28)
        Me.txtObservacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtObservacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtObservacion.SyS.FormatText = Nothing
        Me.txtObservacion.SyS.MaxValue = 0R
        Me.txtObservacion.SyS.MinValue = 0R
        Me.txtObservacion.TabIndex = 15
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
        Me.mskFecha.Size = New System.Drawing.Size(100, 20)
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
        Me.Label5.Location = New System.Drawing.Point(11, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Ide Elabora:"
        '
        'btnSeleccionarVendedor
        '
        Me.btnSeleccionarVendedor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSeleccionarVendedor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarVendedor.Location = New System.Drawing.Point(174, 84)
        Me.btnSeleccionarVendedor.Name = "btnSeleccionarVendedor"
        Me.btnSeleccionarVendedor.Size = New System.Drawing.Size(28, 21)
        Me.btnSeleccionarVendedor.TabIndex = 12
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
        Me.txtElabora.Location = New System.Drawing.Point(205, 84)
        Me.txtElabora.Name = "txtElabora"
        Me.txtElabora.ReadOnly = True
        Me.txtElabora.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtElabora.Size = New System.Drawing.Size(590, 20)
        Me.txtElabora.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtElabora.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtElabora.SyS.FormatText = Nothing
        Me.txtElabora.SyS.MaxValue = 0R
        Me.txtElabora.SyS.MinValue = 0R
        Me.txtElabora.TabIndex = 13
        Me.txtElabora.TabStop = False
        '
        'txtIdentificacionElabora
        '
        Me.txtIdentificacionElabora.AcceptsReturn = True
        Me.txtIdentificacionElabora.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacionElabora.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdentificacionElabora.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIdentificacionElabora.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdentificacionElabora.Location = New System.Drawing.Point(90, 84)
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
        Me.Label3.Location = New System.Drawing.Point(11, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Ide Cliente:"
        '
        'btnSeleccionarCliente
        '
        Me.btnSeleccionarCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSeleccionarCliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCliente.Location = New System.Drawing.Point(174, 61)
        Me.btnSeleccionarCliente.Name = "btnSeleccionarCliente"
        Me.btnSeleccionarCliente.Size = New System.Drawing.Size(28, 21)
        Me.btnSeleccionarCliente.TabIndex = 8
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
        Me.txtCliente.Location = New System.Drawing.Point(205, 61)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCliente.Size = New System.Drawing.Size(590, 20)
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
        Me.txtIdentificacionCliente.Location = New System.Drawing.Point(90, 61)
        Me.txtIdentificacionCliente.MaxLength = 15
        Me.txtIdentificacionCliente.Name = "txtIdentificacionCliente"
        Me.txtIdentificacionCliente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdentificacionCliente.Size = New System.Drawing.Size(82, 20)
        Me.txtIdentificacionCliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacionCliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacionCliente.SyS.FormatText = Nothing
        Me.txtIdentificacionCliente.SyS.MaxValue = 0R
        Me.txtIdentificacionCliente.SyS.MinValue = 0R
        Me.txtIdentificacionCliente.TabIndex = 7
        '
        'pnlPie
        '
        Me.pnlPie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPie.Controls.Add(Me.lblFechaVence)
        Me.pnlPie.Controls.Add(Me.mskFechaVencimiento)
        Me.pnlPie.Controls.Add(Me.txtTotal)
        Me.pnlPie.Controls.Add(Me.Label13)
        Me.pnlPie.Controls.Add(Me.grpTiempoEntrega)
        Me.pnlPie.Controls.Add(Me.txtTotalIVA)
        Me.pnlPie.Controls.Add(Me.Label12)
        Me.pnlPie.Controls.Add(Me.txtTotalDescuento)
        Me.pnlPie.Controls.Add(Me.Label11)
        Me.pnlPie.Controls.Add(Me.txtSubTotal)
        Me.pnlPie.Controls.Add(Me.Label1)
        Me.pnlPie.Controls.Add(Me.grpFormaPago)
        Me.pnlPie.Enabled = False
        Me.pnlPie.Location = New System.Drawing.Point(2, 321)
        Me.pnlPie.Name = "pnlPie"
        Me.pnlPie.Size = New System.Drawing.Size(801, 105)
        Me.pnlPie.TabIndex = 2
        '
        'lblFechaVence
        '
        Me.lblFechaVence.AutoSize = True
        Me.lblFechaVence.Location = New System.Drawing.Point(6, 33)
        Me.lblFechaVence.Name = "lblFechaVence"
        Me.lblFechaVence.Size = New System.Drawing.Size(74, 13)
        Me.lblFechaVence.TabIndex = 0
        Me.lblFechaVence.Text = "Fecha Vence:"
        '
        'mskFechaVencimiento
        '
        Me.mskFechaVencimiento.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechaVencimiento.Enabled = False
        Me.mskFechaVencimiento.Location = New System.Drawing.Point(6, 49)
        Me.mskFechaVencimiento.Mask = "00/00/0000"
        Me.mskFechaVencimiento.Name = "mskFechaVencimiento"
        Me.mskFechaVencimiento.Size = New System.Drawing.Size(74, 20)
        Me.mskFechaVencimiento.SyS.AllowNullValue = False
        Me.mskFechaVencimiento.SyS.AutoSelect = True
        Me.mskFechaVencimiento.SyS.AutoTab = True
        Me.mskFechaVencimiento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaVencimiento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaVencimiento.SyS.MaxValue = ""
        Me.mskFechaVencimiento.SyS.MinValue = ""
        Me.mskFechaVencimiento.SyS.NullValue = ""
        Me.mskFechaVencimiento.TabIndex = 1
        Me.mskFechaVencimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaVencimiento.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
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
        Me.txtTotal.Size = New System.Drawing.Size(250, 20)
        Me.txtTotal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotal.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NumericText
        Me.txtTotal.SyS.FormatText = Nothing
        Me.txtTotal.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotal.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotal.TabIndex = 11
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
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Total       $"
        '
        'grpTiempoEntrega
        '
        Me.grpTiempoEntrega.Controls.Add(Me.Label8)
        Me.grpTiempoEntrega.Controls.Add(Me.txtObservacionTiempoEntrega)
        Me.grpTiempoEntrega.Controls.Add(Me.Label4)
        Me.grpTiempoEntrega.Controls.Add(Me.txtDiaEntrega)
        Me.grpTiempoEntrega.Enabled = False
        Me.grpTiempoEntrega.Location = New System.Drawing.Point(207, 3)
        Me.grpTiempoEntrega.Name = "grpTiempoEntrega"
        Me.grpTiempoEntrega.Size = New System.Drawing.Size(274, 94)
        Me.grpTiempoEntrega.TabIndex = 36
        Me.grpTiempoEntrega.TabStop = False
        Me.grpTiempoEntrega.Text = "Tiempo de Entrega"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Detalles:"
        '
        'txtObservacionTiempoEntrega
        '
        Me.txtObservacionTiempoEntrega.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObservacionTiempoEntrega.Location = New System.Drawing.Point(6, 56)
        Me.txtObservacionTiempoEntrega.MaxLength = 200
        Me.txtObservacionTiempoEntrega.Multiline = True
        Me.txtObservacionTiempoEntrega.Name = "txtObservacionTiempoEntrega"
        Me.txtObservacionTiempoEntrega.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacionTiempoEntrega.Size = New System.Drawing.Size(262, 33)
        Me.txtObservacionTiempoEntrega.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtObservacionTiempoEntrega.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtObservacionTiempoEntrega.SyS.FormatText = Nothing
        Me.txtObservacionTiempoEntrega.SyS.MaxValue = 0R
        Me.txtObservacionTiempoEntrega.SyS.MinValue = 0R
        Me.txtObservacionTiempoEntrega.TabIndex = 39
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Días:"
        '
        'txtDiaEntrega
        '
        Me.txtDiaEntrega.Location = New System.Drawing.Point(43, 18)
        Me.txtDiaEntrega.MaxLength = 20
        Me.txtDiaEntrega.Name = "txtDiaEntrega"
        Me.txtDiaEntrega.Size = New System.Drawing.Size(42, 20)
        Me.txtDiaEntrega.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDiaEntrega.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDiaEntrega.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.IntegerText
        Me.txtDiaEntrega.SyS.FormatText = Nothing
        Me.txtDiaEntrega.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtDiaEntrega.SyS.MinValue = -9.223372036854776E+18R
        Me.txtDiaEntrega.TabIndex = 34
        Me.txtDiaEntrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.txtTotalIVA.Size = New System.Drawing.Size(250, 20)
        Me.txtTotalIVA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIVA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIVA.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NumericText
        Me.txtTotalIVA.SyS.FormatText = Nothing
        Me.txtTotalIVA.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalIVA.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalIVA.TabIndex = 9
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
        Me.Label12.TabIndex = 8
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
        Me.txtTotalDescuento.Size = New System.Drawing.Size(250, 20)
        Me.txtTotalDescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalDescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalDescuento.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NumericText
        Me.txtTotalDescuento.SyS.FormatText = Nothing
        Me.txtTotalDescuento.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalDescuento.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalDescuento.TabIndex = 7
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
        Me.Label11.TabIndex = 6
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
        Me.txtSubTotal.Size = New System.Drawing.Size(250, 20)
        Me.txtSubTotal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtSubTotal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtSubTotal.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NumericText
        Me.txtSubTotal.SyS.FormatText = Nothing
        Me.txtSubTotal.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtSubTotal.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtSubTotal.TabIndex = 5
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
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Subtotal"
        '
        'grpFormaPago
        '
        Me.grpFormaPago.Controls.Add(Me.Label2)
        Me.grpFormaPago.Controls.Add(Me.txtDiaPago)
        Me.grpFormaPago.Controls.Add(Me.rbtFormaPagoCredito)
        Me.grpFormaPago.Controls.Add(Me.rbtFormaPagoContado)
        Me.grpFormaPago.Enabled = False
        Me.grpFormaPago.Location = New System.Drawing.Point(87, 3)
        Me.grpFormaPago.Name = "grpFormaPago"
        Me.grpFormaPago.Size = New System.Drawing.Size(114, 94)
        Me.grpFormaPago.TabIndex = 2
        Me.grpFormaPago.TabStop = False
        Me.grpFormaPago.Text = "Forma de Pago"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Días:"
        '
        'txtDiaPago
        '
        Me.txtDiaPago.Enabled = False
        Me.txtDiaPago.Location = New System.Drawing.Point(63, 64)
        Me.txtDiaPago.MaxLength = 20
        Me.txtDiaPago.Name = "txtDiaPago"
        Me.txtDiaPago.Size = New System.Drawing.Size(42, 20)
        Me.txtDiaPago.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDiaPago.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDiaPago.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.IntegerText
        Me.txtDiaPago.SyS.FormatText = Nothing
        Me.txtDiaPago.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtDiaPago.SyS.MinValue = -9.223372036854776E+18R
        Me.txtDiaPago.TabIndex = 3
        Me.txtDiaPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbtFormaPagoCredito
        '
        Me.rbtFormaPagoCredito.AutoSize = True
        Me.rbtFormaPagoCredito.Location = New System.Drawing.Point(10, 47)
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
        Me.rbtFormaPagoContado.Location = New System.Drawing.Point(10, 23)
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
        Me.txtValorLetras.Location = New System.Drawing.Point(2, 427)
        Me.txtValorLetras.MaxLength = 300
        Me.txtValorLetras.Multiline = True
        Me.txtValorLetras.Name = "txtValorLetras"
        Me.txtValorLetras.ReadOnly = True
        Me.txtValorLetras.Size = New System.Drawing.Size(801, 25)
        Me.txtValorLetras.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtValorLetras.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtValorLetras.SyS.FormatText = Nothing
        Me.txtValorLetras.SyS.MaxValue = 0R
        Me.txtValorLetras.SyS.MinValue = 0R
        Me.txtValorLetras.TabIndex = 3
        Me.txtValorLetras.TabStop = False
        '
        'frmMovimientosRemision
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(805, 475)
        Me.Controls.Add(Me.txtValorLetras)
        Me.Controls.Add(Me.dgvDatos)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.pnlPie)
        Me.Controls.Add(Me.grpEncabezado)
        Me.Controls.Add(Me.sst)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(821, 492)
        Me.Name = "frmMovimientosRemision"
        Me.Text = "Remisión"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.grpEncabezado.ResumeLayout(False)
        Me.grpEncabezado.PerformLayout()
        Me.pnlPie.ResumeLayout(False)
        Me.pnlPie.PerformLayout()
        Me.grpTiempoEntrega.ResumeLayout(False)
        Me.grpTiempoEntrega.PerformLayout()
        Me.grpFormaPago.ResumeLayout(False)
        Me.grpFormaPago.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
