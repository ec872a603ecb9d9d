Partial Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Me.tabIngreso = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtIca = New SySObjects.SySTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.mskfechavence = New SySObjects.SySMaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtUtilidad = New SySObjects.SySTextBox()
        Me.txtSerial = New SySObjects.SySTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtArticulo = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNumeroIngreso = New SySObjects.SySTextBox()
        Me.txtCodigoArticulo = New SySObjects.SySTextBox()
        Me.grpTercero = New System.Windows.Forms.GroupBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtTercero = New SySObjects.SySTextBox()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.txtIdentificacionTercero = New SySObjects.SySTextBox()
        Me.lblIdentificacion = New System.Windows.Forms.Label()
        Me.btnSeleccionarArticulo = New System.Windows.Forms.Button()
        Me.txtDisponibilidad = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcan_articulo = New SySObjects.SySTextBox()
        Me.txtNumeroOrdenCompra = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtValor = New SySObjects.SySTextBox()
        Me.cboTipoIngreso = New SySObjects.SySComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtIva = New SySObjects.SySTextBox()
        Me.mskFechaFactura = New SySObjects.SySMaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumeroFactura = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskFechaIngreso = New SySObjects.SySMaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtObservacion = New SySObjects.SySTextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dgvContabilidad = New System.Windows.Forms.DataGridView()
        Me.con_codigo_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_codigo_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_debito_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.con_credito_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.dgvDetalle = New System.Windows.Forms.DataGridView()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.serial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.can_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva_valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ica_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ica_valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grantotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_inventario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_inventario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_inventario_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_inventario_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_causacion_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_causacion_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_ica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_ica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_iva_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_iva_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_vencimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTotalICA = New SySObjects.SySTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTotal = New SySObjects.SySTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTotalIVA = New SySObjects.SySTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTotalDescuento = New SySObjects.SySTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSubTotal = New SySObjects.SySTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblValorLetras = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepGuardar = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmImprimirOrdenIngreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmImprimirComprobanteContabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEliminarFila = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkdian = New System.Windows.Forms.CheckBox()
        Me.tabIngreso.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpTercero.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvContabilidad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabIngreso
        '
        Me.tabIngreso.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tabIngreso.Controls.Add(Me.TabPage1)
        Me.tabIngreso.Controls.Add(Me.TabPage2)
        Me.tabIngreso.Controls.Add(Me.TabPage4)
        Me.tabIngreso.Location = New System.Drawing.Point(28, 6)
        Me.tabIngreso.Name = "tabIngreso"
        Me.tabIngreso.SelectedIndex = 0
        Me.tabIngreso.Size = New System.Drawing.Size(720, 204)
        Me.tabIngreso.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.txtIca)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.mskfechavence)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtUtilidad)
        Me.TabPage1.Controls.Add(Me.txtSerial)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txtArticulo)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtNumeroIngreso)
        Me.TabPage1.Controls.Add(Me.txtCodigoArticulo)
        Me.TabPage1.Controls.Add(Me.grpTercero)
        Me.TabPage1.Controls.Add(Me.btnSeleccionarArticulo)
        Me.TabPage1.Controls.Add(Me.txtDisponibilidad)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtcan_articulo)
        Me.TabPage1.Controls.Add(Me.txtNumeroOrdenCompra)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtValor)
        Me.TabPage1.Controls.Add(Me.cboTipoIngreso)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtIva)
        Me.TabPage1.Controls.Add(Me.mskFechaFactura)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtNumeroFactura)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.mskFechaIngreso)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(712, 178)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Ingreso"
        '
        'Button1
        '
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(208, 117)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 26)
        Me.Button1.TabIndex = 34
        Me.Button1.Text = "+.."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtIca
        '
        Me.txtIca.BackColor = System.Drawing.SystemColors.Control
        Me.txtIca.Enabled = False
        Me.txtIca.Location = New System.Drawing.Point(397, 147)
        Me.txtIca.MaxLength = 15
        Me.txtIca.Name = "txtIca"
        Me.txtIca.Size = New System.Drawing.Size(54, 20)
        Me.txtIca.SyS.AllowNullValue = True
        Me.txtIca.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIca.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIca.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal
        Me.txtIca.SyS.FormatText = Nothing
        Me.txtIca.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtIca.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtIca.SyS.NullValue = "0"
        Me.txtIca.TabIndex = 33
        Me.txtIca.Text = "0"
        Me.txtIca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(364, 150)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "ICA:"
        '
        'mskfechavence
        '
        Me.mskfechavence.BackColor = System.Drawing.SystemColors.Control
        Me.mskfechavence.Location = New System.Drawing.Point(608, 118)
        Me.mskfechavence.Mask = "##/##/####"
        Me.mskfechavence.Name = "mskfechavence"
        Me.mskfechavence.Size = New System.Drawing.Size(96, 20)
        Me.mskfechavence.SyS.AllowNullValue = True
        Me.mskfechavence.SyS.AutoSelect = True
        Me.mskfechavence.SyS.AutoTab = True
        Me.mskfechavence.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskfechavence.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskfechavence.SyS.MaxValue = ""
        Me.mskfechavence.SyS.MinValue = ""
        Me.mskfechavence.SyS.NullValue = ""
        Me.mskfechavence.TabIndex = 31
        Me.mskfechavence.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskfechavence.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(539, 123)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 13)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Fec. vence:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(457, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "% Utilidad:"
        '
        'txtUtilidad
        '
        Me.txtUtilidad.BackColor = System.Drawing.SystemColors.Control
        Me.txtUtilidad.Enabled = False
        Me.txtUtilidad.Location = New System.Drawing.Point(516, 147)
        Me.txtUtilidad.MaxLength = 15
        Me.txtUtilidad.Name = "txtUtilidad"
        Me.txtUtilidad.Size = New System.Drawing.Size(36, 20)
        Me.txtUtilidad.SyS.AllowNullValue = True
        Me.txtUtilidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtUtilidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtUtilidad.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal
        Me.txtUtilidad.SyS.FormatText = Nothing
        Me.txtUtilidad.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtUtilidad.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtUtilidad.SyS.NullValue = "0"
        Me.txtUtilidad.TabIndex = 28
        Me.txtUtilidad.Text = "0"
        Me.txtUtilidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSerial
        '
        Me.txtSerial.BackColor = System.Drawing.SystemColors.Control
        Me.txtSerial.Enabled = False
        Me.txtSerial.Location = New System.Drawing.Point(600, 147)
        Me.txtSerial.MaxLength = 15
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Size = New System.Drawing.Size(96, 20)
        Me.txtSerial.SyS.AllowNullValue = True
        Me.txtSerial.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSerial.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSerial.SyS.FormatText = Nothing
        Me.txtSerial.SyS.MaxValue = 0.0R
        Me.txtSerial.SyS.MinValue = 0.0R
        Me.txtSerial.SyS.NullValue = "0"
        Me.txtSerial.TabIndex = 27
        Me.txtSerial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(558, 150)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Serial:"
        '
        'txtArticulo
        '
        Me.txtArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticulo.Enabled = False
        Me.txtArticulo.Location = New System.Drawing.Point(240, 120)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(296, 20)
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.MaxValue = 0.0R
        Me.txtArticulo.SyS.MinValue = 0.0R
        Me.txtArticulo.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Código:"
        '
        'txtNumeroIngreso
        '
        Me.txtNumeroIngreso.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumeroIngreso.Enabled = False
        Me.txtNumeroIngreso.Location = New System.Drawing.Point(80, 8)
        Me.txtNumeroIngreso.Name = "txtNumeroIngreso"
        Me.txtNumeroIngreso.Size = New System.Drawing.Size(100, 20)
        Me.txtNumeroIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroIngreso.SyS.FormatText = Nothing
        Me.txtNumeroIngreso.SyS.MaxValue = 0.0R
        Me.txtNumeroIngreso.SyS.MinValue = 0.0R
        Me.txtNumeroIngreso.TabIndex = 16
        '
        'txtCodigoArticulo
        '
        Me.txtCodigoArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoArticulo.Enabled = False
        Me.txtCodigoArticulo.Location = New System.Drawing.Point(60, 120)
        Me.txtCodigoArticulo.MaxLength = 15
        Me.txtCodigoArticulo.Name = "txtCodigoArticulo"
        Me.txtCodigoArticulo.Size = New System.Drawing.Size(120, 20)
        Me.txtCodigoArticulo.SyS.AutoTab = False
        Me.txtCodigoArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoArticulo.SyS.FormatText = Nothing
        Me.txtCodigoArticulo.SyS.MaxValue = 0.0R
        Me.txtCodigoArticulo.SyS.MinValue = 0.0R
        Me.txtCodigoArticulo.TabIndex = 17
        '
        'grpTercero
        '
        Me.grpTercero.Controls.Add(Me.chkdian)
        Me.grpTercero.Controls.Add(Me.lblNombre)
        Me.grpTercero.Controls.Add(Me.txtTercero)
        Me.grpTercero.Controls.Add(Me.btnSeleccionar)
        Me.grpTercero.Controls.Add(Me.txtIdentificacionTercero)
        Me.grpTercero.Controls.Add(Me.lblIdentificacion)
        Me.grpTercero.Location = New System.Drawing.Point(8, 65)
        Me.grpTercero.Name = "grpTercero"
        Me.grpTercero.Size = New System.Drawing.Size(696, 47)
        Me.grpTercero.TabIndex = 15
        Me.grpTercero.TabStop = False
        Me.grpTercero.Text = "Proveedor"
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Location = New System.Drawing.Point(232, 24)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(59, 13)
        Me.lblNombre.TabIndex = 16
        Me.lblNombre.Text = "Proveedor:"
        '
        'txtTercero
        '
        Me.txtTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtTercero.Enabled = False
        Me.txtTercero.Location = New System.Drawing.Point(296, 20)
        Me.txtTercero.Name = "txtTercero"
        Me.txtTercero.Size = New System.Drawing.Size(299, 20)
        Me.txtTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTercero.SyS.FormatText = Nothing
        Me.txtTercero.SyS.MaxValue = 0.0R
        Me.txtTercero.SyS.MinValue = 0.0R
        Me.txtTercero.TabIndex = 15
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.Enabled = False
        Me.btnSeleccionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionar.Location = New System.Drawing.Point(200, 16)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionar.TabIndex = 14
        Me.btnSeleccionar.Text = "..."
        Me.btnSeleccionar.UseVisualStyleBackColor = True
        '
        'txtIdentificacionTercero
        '
        Me.txtIdentificacionTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtIdentificacionTercero.Enabled = False
        Me.txtIdentificacionTercero.Location = New System.Drawing.Point(92, 20)
        Me.txtIdentificacionTercero.MaxLength = 30
        Me.txtIdentificacionTercero.Name = "txtIdentificacionTercero"
        Me.txtIdentificacionTercero.Size = New System.Drawing.Size(100, 20)
        Me.txtIdentificacionTercero.SyS.AutoTab = False
        Me.txtIdentificacionTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacionTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacionTercero.SyS.FormatText = Nothing
        Me.txtIdentificacionTercero.SyS.MaxValue = 0.0R
        Me.txtIdentificacionTercero.SyS.MinValue = 0.0R
        Me.txtIdentificacionTercero.TabIndex = 13
        '
        'lblIdentificacion
        '
        Me.lblIdentificacion.AutoSize = True
        Me.lblIdentificacion.Location = New System.Drawing.Point(8, 24)
        Me.lblIdentificacion.Name = "lblIdentificacion"
        Me.lblIdentificacion.Size = New System.Drawing.Size(73, 13)
        Me.lblIdentificacion.TabIndex = 12
        Me.lblIdentificacion.Text = "Identificación:"
        '
        'btnSeleccionarArticulo
        '
        Me.btnSeleccionarArticulo.Enabled = False
        Me.btnSeleccionarArticulo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarArticulo.Location = New System.Drawing.Point(179, 117)
        Me.btnSeleccionarArticulo.Name = "btnSeleccionarArticulo"
        Me.btnSeleccionarArticulo.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarArticulo.TabIndex = 18
        Me.btnSeleccionarArticulo.Text = "..."
        Me.btnSeleccionarArticulo.UseVisualStyleBackColor = True
        '
        'txtDisponibilidad
        '
        Me.txtDisponibilidad.BackColor = System.Drawing.SystemColors.Control
        Me.txtDisponibilidad.Enabled = False
        Me.txtDisponibilidad.Location = New System.Drawing.Point(608, 37)
        Me.txtDisponibilidad.Name = "txtDisponibilidad"
        Me.txtDisponibilidad.Size = New System.Drawing.Size(96, 20)
        Me.txtDisponibilidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDisponibilidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDisponibilidad.SyS.FormatText = Nothing
        Me.txtDisponibilidad.SyS.MaxValue = 0.0R
        Me.txtDisponibilidad.SyS.MinValue = 0.0R
        Me.txtDisponibilidad.TabIndex = 14
        Me.txtDisponibilidad.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 148)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Cant.:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(534, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Disponibilidad:"
        Me.Label7.Visible = False
        '
        'txtcan_articulo
        '
        Me.txtcan_articulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtcan_articulo.Enabled = False
        Me.txtcan_articulo.Location = New System.Drawing.Point(60, 148)
        Me.txtcan_articulo.MaxLength = 15
        Me.txtcan_articulo.Name = "txtcan_articulo"
        Me.txtcan_articulo.Size = New System.Drawing.Size(51, 20)
        Me.txtcan_articulo.SyS.AllowNullValue = True
        Me.txtcan_articulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcan_articulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcan_articulo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtcan_articulo.SyS.FormatText = Nothing
        Me.txtcan_articulo.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtcan_articulo.SyS.MinValue = -9.223372036854776E+18R
        Me.txtcan_articulo.SyS.NullValue = "0"
        Me.txtcan_articulo.TabIndex = 21
        Me.txtcan_articulo.Text = "0"
        Me.txtcan_articulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNumeroOrdenCompra
        '
        Me.txtNumeroOrdenCompra.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumeroOrdenCompra.Enabled = False
        Me.txtNumeroOrdenCompra.Location = New System.Drawing.Point(428, 37)
        Me.txtNumeroOrdenCompra.Name = "txtNumeroOrdenCompra"
        Me.txtNumeroOrdenCompra.Size = New System.Drawing.Size(100, 20)
        Me.txtNumeroOrdenCompra.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroOrdenCompra.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroOrdenCompra.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtNumeroOrdenCompra.SyS.FormatText = Nothing
        Me.txtNumeroOrdenCompra.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtNumeroOrdenCompra.SyS.MinValue = -9.223372036854776E+18R
        Me.txtNumeroOrdenCompra.TabIndex = 12
        Me.txtNumeroOrdenCompra.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(117, 150)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Valor:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(364, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "O. Compra:"
        Me.Label6.Visible = False
        '
        'txtValor
        '
        Me.txtValor.BackColor = System.Drawing.SystemColors.Control
        Me.txtValor.Enabled = False
        Me.txtValor.Location = New System.Drawing.Point(157, 147)
        Me.txtValor.MaxLength = 15
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(108, 20)
        Me.txtValor.SyS.AllowNullValue = True
        Me.txtValor.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValor.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValor.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal
        Me.txtValor.SyS.FormatText = Nothing
        Me.txtValor.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValor.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValor.SyS.NullValue = "0"
        Me.txtValor.TabIndex = 23
        Me.txtValor.Text = "0"
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboTipoIngreso
        '
        Me.cboTipoIngreso.BackColor = System.Drawing.SystemColors.Control
        Me.cboTipoIngreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoIngreso.Enabled = False
        Me.cboTipoIngreso.FormattingEnabled = True
        Me.cboTipoIngreso.Location = New System.Drawing.Point(80, 37)
        Me.cboTipoIngreso.Name = "cboTipoIngreso"
        Me.cboTipoIngreso.Size = New System.Drawing.Size(276, 21)
        Me.cboTipoIngreso.SyS.AllowNullValue = False
        Me.cboTipoIngreso.SyS.AutoTab = True
        Me.cboTipoIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoIngreso.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(271, 150)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "IVA:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Tipo ingreso:"
        '
        'txtIva
        '
        Me.txtIva.BackColor = System.Drawing.SystemColors.Control
        Me.txtIva.Enabled = False
        Me.txtIva.Location = New System.Drawing.Point(304, 147)
        Me.txtIva.MaxLength = 15
        Me.txtIva.Name = "txtIva"
        Me.txtIva.Size = New System.Drawing.Size(54, 20)
        Me.txtIva.SyS.AllowNullValue = True
        Me.txtIva.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIva.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIva.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal
        Me.txtIva.SyS.FormatText = Nothing
        Me.txtIva.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtIva.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtIva.SyS.NullValue = "0"
        Me.txtIva.TabIndex = 25
        Me.txtIva.Text = "0"
        Me.txtIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mskFechaFactura
        '
        Me.mskFechaFactura.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaFactura.Enabled = False
        Me.mskFechaFactura.Location = New System.Drawing.Point(608, 9)
        Me.mskFechaFactura.Mask = "##/##/####"
        Me.mskFechaFactura.Name = "mskFechaFactura"
        Me.mskFechaFactura.Size = New System.Drawing.Size(96, 20)
        Me.mskFechaFactura.SyS.AllowNullValue = True
        Me.mskFechaFactura.SyS.AutoSelect = True
        Me.mskFechaFactura.SyS.AutoTab = True
        Me.mskFechaFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaFactura.SyS.MaxValue = ""
        Me.mskFechaFactura.SyS.MinValue = ""
        Me.mskFechaFactura.SyS.NullValue = ""
        Me.mskFechaFactura.TabIndex = 8
        Me.mskFechaFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaFactura.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(534, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Fec. Factura:"
        '
        'txtNumeroFactura
        '
        Me.txtNumeroFactura.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumeroFactura.Enabled = False
        Me.txtNumeroFactura.Location = New System.Drawing.Point(428, 9)
        Me.txtNumeroFactura.Name = "txtNumeroFactura"
        Me.txtNumeroFactura.Size = New System.Drawing.Size(100, 20)
        Me.txtNumeroFactura.SyS.AllowNullValue = True
        Me.txtNumeroFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroFactura.SyS.FormatText = Nothing
        Me.txtNumeroFactura.SyS.MaxValue = 0.0R
        Me.txtNumeroFactura.SyS.MinValue = 0.0R
        Me.txtNumeroFactura.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(360, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "No. Factura:"
        '
        'mskFechaIngreso
        '
        Me.mskFechaIngreso.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechaIngreso.Enabled = False
        Me.mskFechaIngreso.Location = New System.Drawing.Point(256, 9)
        Me.mskFechaIngreso.Mask = "##/##/####"
        Me.mskFechaIngreso.Name = "mskFechaIngreso"
        Me.mskFechaIngreso.Size = New System.Drawing.Size(100, 20)
        Me.mskFechaIngreso.SyS.AllowNullValue = False
        Me.mskFechaIngreso.SyS.AutoSelect = True
        Me.mskFechaIngreso.SyS.AutoTab = True
        Me.mskFechaIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaIngreso.SyS.MaxValue = ""
        Me.mskFechaIngreso.SyS.MinValue = ""
        Me.mskFechaIngreso.SyS.NullValue = ""
        Me.mskFechaIngreso.TabIndex = 4
        Me.mskFechaIngreso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaIngreso.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(184, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fec. Ingreso:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "No. Ingreso:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtObservacion)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(712, 178)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Detalles"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtObservacion
        '
        Me.txtObservacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtObservacion.Enabled = False
        Me.txtObservacion.Location = New System.Drawing.Point(8, 9)
        Me.txtObservacion.MaxLength = 500
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.Size = New System.Drawing.Size(696, 160)
        Me.txtObservacion.SyS.AutoTab = False
        Me.txtObservacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtObservacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtObservacion.SyS.FormatText = Nothing
        Me.txtObservacion.SyS.MaxValue = 0.0R
        Me.txtObservacion.SyS.MinValue = 0.0R
        Me.txtObservacion.TabIndex = 14
        Me.txtObservacion.Text = "INGRESO ARTICULOS"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvContabilidad)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(712, 178)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Movimiento contable"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgvContabilidad
        '
        Me.dgvContabilidad.AllowUserToAddRows = False
        Me.dgvContabilidad.AllowUserToDeleteRows = False
        Me.dgvContabilidad.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvContabilidad.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvContabilidad.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvContabilidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.con_codigo_articulo, Me.con_codigo, Me.con_codigo_niif, Me.con_debito, Me.con_debito_niif, Me.con_credito, Me.con_credito_niif, Me.con_ejecucion_debito, Me.con_ejecucion_credito, Me.con_codigo_presupuesto, Me.con_cuenta_presupuesto, Me.con_saldo_cuenta, Me.con_base_gravable, Me.con_item, Me.con_ide_detalle, Me.con_codigo_afecta, Me.con_numero_afecta, Me.con_nombre_cuenta, Me.con_nombre_cuenta_niif})
        Me.dgvContabilidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvContabilidad.Location = New System.Drawing.Point(3, 3)
        Me.dgvContabilidad.Name = "dgvContabilidad"
        Me.dgvContabilidad.ReadOnly = True
        Me.dgvContabilidad.RowHeadersWidth = 24
        Me.dgvContabilidad.RowTemplate.Height = 18
        Me.dgvContabilidad.Size = New System.Drawing.Size(706, 172)
        Me.dgvContabilidad.TabIndex = 2
        '
        'con_codigo_articulo
        '
        Me.con_codigo_articulo.DataPropertyName = "codigo_articulo"
        Me.con_codigo_articulo.HeaderText = "codigo_articulo"
        Me.con_codigo_articulo.Name = "con_codigo_articulo"
        Me.con_codigo_articulo.ReadOnly = True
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
        Me.con_debito.HeaderText = "Débito"
        Me.con_debito.Name = "con_debito"
        Me.con_debito.ReadOnly = True
        '
        'con_debito_niif
        '
        Me.con_debito_niif.DataPropertyName = "debito_niif"
        Me.con_debito_niif.HeaderText = "Debito NIIF"
        Me.con_debito_niif.Name = "con_debito_niif"
        Me.con_debito_niif.ReadOnly = True
        '
        'con_credito
        '
        Me.con_credito.DataPropertyName = "credito"
        Me.con_credito.HeaderText = "Credito"
        Me.con_credito.Name = "con_credito"
        Me.con_credito.ReadOnly = True
        '
        'con_credito_niif
        '
        Me.con_credito_niif.DataPropertyName = "credito_niif"
        Me.con_credito_niif.HeaderText = "Credito NIIF"
        Me.con_credito_niif.Name = "con_credito_niif"
        Me.con_credito_niif.ReadOnly = True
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
        Me.con_nombre_cuenta_niif.HeaderText = "Nombre cuenta NIIF"
        Me.con_nombre_cuenta_niif.Name = "con_nombre_cuenta_niif"
        Me.con_nombre_cuenta_niif.ReadOnly = True
        '
        'dgvDetalle
        '
        Me.dgvDetalle.AllowUserToAddRows = False
        Me.dgvDetalle.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDetalle.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDetalle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetalle.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDetalle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_articulo, Me.nom_articulo, Me.serial, Me.can_articulo, Me.val_articulo, Me.iva_articulo, Me.iva_valor, Me.ica_articulo, Me.ica_valor, Me.descuento, Me.total, Me.grantotal, Me.descripcion, Me.codigo_inventario, Me.cuenta_inventario, Me.codigo_inventario_niif, Me.cuenta_inventario_niif, Me.codigo_causacion, Me.cuenta_causacion, Me.codigo_causacion_niif, Me.cuenta_causacion_niif, Me.codigo_cuenta_iva, Me.nombre_cuenta_iva, Me.codigo_cuenta_ica, Me.nombre_cuenta_ica, Me.codigo_iva_niif, Me.cuenta_iva_niif, Me.codigo_descuento, Me.cuenta_descuento, Me.fec_vencimiento})
        Me.dgvDetalle.Location = New System.Drawing.Point(8, 212)
        Me.dgvDetalle.Name = "dgvDetalle"
        Me.dgvDetalle.ReadOnly = True
        Me.dgvDetalle.RowHeadersWidth = 24
        Me.dgvDetalle.RowTemplate.Height = 18
        Me.dgvDetalle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDetalle.Size = New System.Drawing.Size(751, 292)
        Me.dgvDetalle.TabIndex = 14
        '
        'cod_articulo
        '
        Me.cod_articulo.HeaderText = "Código"
        Me.cod_articulo.Name = "cod_articulo"
        Me.cod_articulo.ReadOnly = True
        '
        'nom_articulo
        '
        Me.nom_articulo.HeaderText = "Artículo"
        Me.nom_articulo.Name = "nom_articulo"
        Me.nom_articulo.ReadOnly = True
        Me.nom_articulo.Width = 200
        '
        'serial
        '
        Me.serial.HeaderText = "Serial"
        Me.serial.Name = "serial"
        Me.serial.ReadOnly = True
        '
        'can_articulo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.can_articulo.DefaultCellStyle = DataGridViewCellStyle3
        Me.can_articulo.HeaderText = "can_articulo"
        Me.can_articulo.Name = "can_articulo"
        Me.can_articulo.ReadOnly = True
        '
        'val_articulo
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.val_articulo.DefaultCellStyle = DataGridViewCellStyle4
        Me.val_articulo.HeaderText = "Val. Unitario"
        Me.val_articulo.Name = "val_articulo"
        Me.val_articulo.ReadOnly = True
        '
        'iva_articulo
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.iva_articulo.DefaultCellStyle = DataGridViewCellStyle5
        Me.iva_articulo.HeaderText = "% I.V.A"
        Me.iva_articulo.Name = "iva_articulo"
        Me.iva_articulo.ReadOnly = True
        Me.iva_articulo.Width = 50
        '
        'iva_valor
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.iva_valor.DefaultCellStyle = DataGridViewCellStyle6
        Me.iva_valor.HeaderText = "IVA"
        Me.iva_valor.Name = "iva_valor"
        Me.iva_valor.ReadOnly = True
        '
        'ica_articulo
        '
        Me.ica_articulo.HeaderText = "I.C.A"
        Me.ica_articulo.Name = "ica_articulo"
        Me.ica_articulo.ReadOnly = True
        Me.ica_articulo.Width = 50
        '
        'ica_valor
        '
        Me.ica_valor.HeaderText = "ica_valor"
        Me.ica_valor.Name = "ica_valor"
        Me.ica_valor.ReadOnly = True
        '
        'descuento
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.descuento.DefaultCellStyle = DataGridViewCellStyle7
        Me.descuento.HeaderText = "Descuento"
        Me.descuento.Name = "descuento"
        Me.descuento.ReadOnly = True
        '
        'total
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.total.DefaultCellStyle = DataGridViewCellStyle8
        Me.total.HeaderText = "SubTotal"
        Me.total.Name = "total"
        Me.total.ReadOnly = True
        '
        'grantotal
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.grantotal.DefaultCellStyle = DataGridViewCellStyle9
        Me.grantotal.HeaderText = "Total"
        Me.grantotal.Name = "grantotal"
        Me.grantotal.ReadOnly = True
        '
        'descripcion
        '
        Me.descripcion.HeaderText = "Descripción"
        Me.descripcion.Name = "descripcion"
        Me.descripcion.ReadOnly = True
        '
        'codigo_inventario
        '
        Me.codigo_inventario.HeaderText = "Cod. Inventario"
        Me.codigo_inventario.Name = "codigo_inventario"
        Me.codigo_inventario.ReadOnly = True
        '
        'cuenta_inventario
        '
        Me.cuenta_inventario.HeaderText = "Cuenta Inventario"
        Me.cuenta_inventario.Name = "cuenta_inventario"
        Me.cuenta_inventario.ReadOnly = True
        '
        'codigo_inventario_niif
        '
        Me.codigo_inventario_niif.HeaderText = "Codigo inventario NIIF"
        Me.codigo_inventario_niif.Name = "codigo_inventario_niif"
        Me.codigo_inventario_niif.ReadOnly = True
        Me.codigo_inventario_niif.Visible = False
        '
        'cuenta_inventario_niif
        '
        Me.cuenta_inventario_niif.HeaderText = "Cuenta Inventario NIIF"
        Me.cuenta_inventario_niif.Name = "cuenta_inventario_niif"
        Me.cuenta_inventario_niif.ReadOnly = True
        Me.cuenta_inventario_niif.Visible = False
        '
        'codigo_causacion
        '
        Me.codigo_causacion.HeaderText = "Cod. Causación"
        Me.codigo_causacion.Name = "codigo_causacion"
        Me.codigo_causacion.ReadOnly = True
        '
        'cuenta_causacion
        '
        Me.cuenta_causacion.HeaderText = "Cuenta Causacion"
        Me.cuenta_causacion.Name = "cuenta_causacion"
        Me.cuenta_causacion.ReadOnly = True
        '
        'codigo_causacion_niif
        '
        Me.codigo_causacion_niif.HeaderText = "Codigo Causacion NIIF"
        Me.codigo_causacion_niif.Name = "codigo_causacion_niif"
        Me.codigo_causacion_niif.ReadOnly = True
        Me.codigo_causacion_niif.Visible = False
        '
        'cuenta_causacion_niif
        '
        Me.cuenta_causacion_niif.HeaderText = "Cuenta Causacion NIIF"
        Me.cuenta_causacion_niif.Name = "cuenta_causacion_niif"
        Me.cuenta_causacion_niif.ReadOnly = True
        Me.cuenta_causacion_niif.Visible = False
        '
        'codigo_cuenta_iva
        '
        Me.codigo_cuenta_iva.HeaderText = "Código IVA"
        Me.codigo_cuenta_iva.Name = "codigo_cuenta_iva"
        Me.codigo_cuenta_iva.ReadOnly = True
        '
        'nombre_cuenta_iva
        '
        Me.nombre_cuenta_iva.HeaderText = "Cuenta IVA"
        Me.nombre_cuenta_iva.Name = "nombre_cuenta_iva"
        Me.nombre_cuenta_iva.ReadOnly = True
        '
        'codigo_cuenta_ica
        '
        Me.codigo_cuenta_ica.HeaderText = "codigo_cuenta_ica"
        Me.codigo_cuenta_ica.Name = "codigo_cuenta_ica"
        Me.codigo_cuenta_ica.ReadOnly = True
        '
        'nombre_cuenta_ica
        '
        Me.nombre_cuenta_ica.HeaderText = "nombre_cuenta_ica"
        Me.nombre_cuenta_ica.Name = "nombre_cuenta_ica"
        Me.nombre_cuenta_ica.ReadOnly = True
        '
        'codigo_iva_niif
        '
        Me.codigo_iva_niif.HeaderText = "Codigo IVA NIIF"
        Me.codigo_iva_niif.Name = "codigo_iva_niif"
        Me.codigo_iva_niif.ReadOnly = True
        Me.codigo_iva_niif.Visible = False
        '
        'cuenta_iva_niif
        '
        Me.cuenta_iva_niif.HeaderText = "Cuenta IVA NIIF"
        Me.cuenta_iva_niif.Name = "cuenta_iva_niif"
        Me.cuenta_iva_niif.ReadOnly = True
        Me.cuenta_iva_niif.Visible = False
        '
        'codigo_descuento
        '
        Me.codigo_descuento.HeaderText = "Cod. Descuento"
        Me.codigo_descuento.Name = "codigo_descuento"
        Me.codigo_descuento.ReadOnly = True
        '
        'cuenta_descuento
        '
        Me.cuenta_descuento.HeaderText = "Cuenta Descuento"
        Me.cuenta_descuento.Name = "cuenta_descuento"
        Me.cuenta_descuento.ReadOnly = True
        '
        'fec_vencimiento
        '
        DataGridViewCellStyle10.Format = "d"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.fec_vencimiento.DefaultCellStyle = DataGridViewCellStyle10
        Me.fec_vencimiento.HeaderText = "fecha de vencimiento"
        Me.fec_vencimiento.Name = "fec_vencimiento"
        Me.fec_vencimiento.ReadOnly = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtTotalICA)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txtTotal)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtTotalIVA)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtTotalDescuento)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtSubTotal)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 508)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(748, 49)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        '
        'txtTotalICA
        '
        Me.txtTotalICA.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalICA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalICA.ForeColor = System.Drawing.Color.Green
        Me.txtTotalICA.Location = New System.Drawing.Point(486, 21)
        Me.txtTotalICA.Name = "txtTotalICA"
        Me.txtTotalICA.ReadOnly = True
        Me.txtTotalICA.Size = New System.Drawing.Size(81, 20)
        Me.txtTotalICA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalICA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalICA.SyS.FormatText = Nothing
        Me.txtTotalICA.SyS.MaxValue = 0.0R
        Me.txtTotalICA.SyS.MinValue = 0.0R
        Me.txtTotalICA.TabIndex = 22
        Me.txtTotalICA.TabStop = False
        Me.txtTotalICA.Text = "0"
        Me.txtTotalICA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(457, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "I.C.A."
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.Color.Red
        Me.txtTotal.Location = New System.Drawing.Point(632, 20)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(116, 20)
        Me.txtTotal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotal.SyS.FormatText = Nothing
        Me.txtTotal.SyS.MaxValue = 0.0R
        Me.txtTotal.SyS.MinValue = 0.0R
        Me.txtTotal.TabIndex = 20
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(568, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "TOTAL: $"
        '
        'txtTotalIVA
        '
        Me.txtTotalIVA.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalIVA.ForeColor = System.Drawing.Color.Green
        Me.txtTotalIVA.Location = New System.Drawing.Point(360, 21)
        Me.txtTotalIVA.Name = "txtTotalIVA"
        Me.txtTotalIVA.ReadOnly = True
        Me.txtTotalIVA.Size = New System.Drawing.Size(91, 20)
        Me.txtTotalIVA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIVA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIVA.SyS.FormatText = Nothing
        Me.txtTotalIVA.SyS.MaxValue = 0.0R
        Me.txtTotalIVA.SyS.MinValue = 0.0R
        Me.txtTotalIVA.TabIndex = 18
        Me.txtTotalIVA.TabStop = False
        Me.txtTotalIVA.Text = "0"
        Me.txtTotalIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(327, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 13)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "I.V.A."
        '
        'txtTotalDescuento
        '
        Me.txtTotalDescuento.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDescuento.ForeColor = System.Drawing.Color.Red
        Me.txtTotalDescuento.Location = New System.Drawing.Point(248, 20)
        Me.txtTotalDescuento.Name = "txtTotalDescuento"
        Me.txtTotalDescuento.ReadOnly = True
        Me.txtTotalDescuento.Size = New System.Drawing.Size(75, 20)
        Me.txtTotalDescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalDescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalDescuento.SyS.FormatText = Nothing
        Me.txtTotalDescuento.SyS.MaxValue = 0.0R
        Me.txtTotalDescuento.SyS.MinValue = 0.0R
        Me.txtTotalDescuento.TabIndex = 16
        Me.txtTotalDescuento.TabStop = False
        Me.txtTotalDescuento.Text = "0"
        Me.txtTotalDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(181, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 13)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "Descuentos:"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSubTotal.Location = New System.Drawing.Point(68, 19)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.ReadOnly = True
        Me.txtSubTotal.Size = New System.Drawing.Size(108, 20)
        Me.txtSubTotal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtSubTotal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtSubTotal.SyS.FormatText = Nothing
        Me.txtSubTotal.SyS.MaxValue = 0.0R
        Me.txtSubTotal.SyS.MinValue = 0.0R
        Me.txtSubTotal.TabIndex = 14
        Me.txtSubTotal.TabStop = False
        Me.txtSubTotal.Text = "0"
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "Subtotal:"
        '
        'lblValorLetras
        '
        Me.lblValorLetras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValorLetras.AutoSize = True
        Me.lblValorLetras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValorLetras.ForeColor = System.Drawing.Color.Red
        Me.lblValorLetras.Location = New System.Drawing.Point(12, 561)
        Me.lblValorLetras.Name = "lblValorLetras"
        Me.lblValorLetras.Size = New System.Drawing.Size(71, 13)
        Me.lblValorLetras.TabIndex = 16
        Me.lblValorLetras.Text = "Valor letras"
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(764, 24)
        Me.MainMenu1.TabIndex = 17
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmCerrar, Me.tsmSep1, Me.tsmGuardar, Me.sepGuardar, Me.tsmBuscar, Me.tsmSep4, Me.tsmModificar, Me.tsmImprimir, Me.tsmSep5, Me.tsmEliminarFila, Me.ToolStripMenuItem1, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmNuevo.Size = New System.Drawing.Size(158, 22)
        Me.tsmNuevo.Text = "&Nuevo"
        '
        'tsmCerrar
        '
        Me.tsmCerrar.Name = "tsmCerrar"
        Me.tsmCerrar.Size = New System.Drawing.Size(158, 22)
        Me.tsmCerrar.Text = "&Cerrar"
        '
        'tsmSep1
        '
        Me.tsmSep1.Name = "tsmSep1"
        Me.tsmSep1.Size = New System.Drawing.Size(155, 6)
        '
        'tsmGuardar
        '
        Me.tsmGuardar.Name = "tsmGuardar"
        Me.tsmGuardar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmGuardar.Size = New System.Drawing.Size(158, 22)
        Me.tsmGuardar.Text = "Guardar"
        '
        'sepGuardar
        '
        Me.sepGuardar.Name = "sepGuardar"
        Me.sepGuardar.Size = New System.Drawing.Size(155, 6)
        '
        'tsmBuscar
        '
        Me.tsmBuscar.Name = "tsmBuscar"
        Me.tsmBuscar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.tsmBuscar.Size = New System.Drawing.Size(158, 22)
        Me.tsmBuscar.Text = "&Buscar"
        '
        'tsmSep4
        '
        Me.tsmSep4.Name = "tsmSep4"
        Me.tsmSep4.Size = New System.Drawing.Size(155, 6)
        '
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.Size = New System.Drawing.Size(158, 22)
        Me.tsmModificar.Text = "&Modificar"
        '
        'tsmImprimir
        '
        Me.tsmImprimir.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmImprimirOrdenIngreso, Me.tsmImprimirComprobanteContabilidad})
        Me.tsmImprimir.Name = "tsmImprimir"
        Me.tsmImprimir.Size = New System.Drawing.Size(158, 22)
        Me.tsmImprimir.Text = "Im&primir"
        '
        'tsmImprimirOrdenIngreso
        '
        Me.tsmImprimirOrdenIngreso.Name = "tsmImprimirOrdenIngreso"
        Me.tsmImprimirOrdenIngreso.Size = New System.Drawing.Size(242, 22)
        Me.tsmImprimirOrdenIngreso.Text = "Orden de ingreso..."
        '
        'tsmImprimirComprobanteContabilidad
        '
        Me.tsmImprimirComprobanteContabilidad.Name = "tsmImprimirComprobanteContabilidad"
        Me.tsmImprimirComprobanteContabilidad.Size = New System.Drawing.Size(242, 22)
        Me.tsmImprimirComprobanteContabilidad.Text = "Comprobante de contabilidad..."
        '
        'tsmSep5
        '
        Me.tsmSep5.Name = "tsmSep5"
        Me.tsmSep5.Size = New System.Drawing.Size(155, 6)
        '
        'tsmEliminarFila
        '
        Me.tsmEliminarFila.Enabled = False
        Me.tsmEliminarFila.Name = "tsmEliminarFila"
        Me.tsmEliminarFila.Size = New System.Drawing.Size(158, 22)
        Me.tsmEliminarFila.Text = "Eliminar fila"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(155, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(158, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'chkdian
        '
        Me.chkdian.AutoSize = True
        Me.chkdian.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdian.ForeColor = System.Drawing.Color.Red
        Me.chkdian.Location = New System.Drawing.Point(443, 0)
        Me.chkdian.Name = "chkdian"
        Me.chkdian.Size = New System.Drawing.Size(255, 20)
        Me.chkdian.TabIndex = 115
        Me.chkdian.Text = "Generar documento soporte Dian"
        Me.chkdian.UseVisualStyleBackColor = True
        '
        'frmOrdenIngreso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(764, 578)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.lblValorLetras)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.dgvDetalle)
        Me.Controls.Add(Me.tabIngreso)
        Me.Name = "frmOrdenIngreso"
        Me.Text = "Orden de ingreso"
        Me.tabIngreso.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grpTercero.ResumeLayout(False)
        Me.grpTercero.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvContabilidad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
