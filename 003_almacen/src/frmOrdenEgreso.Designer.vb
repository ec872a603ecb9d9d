Partial Class frmOrdenEgreso
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tabEgreso = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtNumeroEgreso = New SySObjects.SySTextBox()
        Me.mskFechaEgreso = New SySObjects.SySMaskedTextBox()
        Me.grpTercero = New System.Windows.Forms.GroupBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtTercero = New SySObjects.SySTextBox()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.txtIdentificacionTercero = New SySObjects.SySTextBox()
        Me.lblIdentificacion = New System.Windows.Forms.Label()
        Me.txtNumeroOrdenIngreso = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboTipoEgreso = New SySObjects.SySComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtObservacion = New SySObjects.SySTextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCuentaDebitoniif = New SySObjects.SySTextBox()
        Me.txtCodigoDebitoniif = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCuentaCreditoniif = New SySObjects.SySTextBox()
        Me.txtCodigoCreditoniif = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodigoArticulo = New SySObjects.SySTextBox()
        Me.btnAsignar = New System.Windows.Forms.Button()
        Me.txtCuentaCredito = New SySObjects.SySTextBox()
        Me.btnSeleccionarCuentaCredito = New System.Windows.Forms.Button()
        Me.txtCodigoCredito = New SySObjects.SySTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCuentaDebito = New SySObjects.SySTextBox()
        Me.btnSeleccionarCuentaDebito = New System.Windows.Forms.Button()
        Me.txtCodigoDebito = New SySObjects.SySTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtExistencias = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtValor = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtcan_articulo = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtArticulo = New SySObjects.SySTextBox()
        Me.btnSeleccionarArticulo = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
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
        Me.dgvDetalle = New System.Windows.Forms.DataGridView()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.exis_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.can_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_debito_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_debito_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_credito_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_credito_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTotal = New SySObjects.SySTextBox()
        Me.lblValorLetras = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepGuardar = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmImprimirOrdenEgreso = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmImprimirComprobanteContabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEliminarFila = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabEgreso.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpTercero.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvContabilidad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabEgreso
        '
        Me.tabEgreso.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tabEgreso.Controls.Add(Me.TabPage1)
        Me.tabEgreso.Controls.Add(Me.TabPage2)
        Me.tabEgreso.Controls.Add(Me.TabPage3)
        Me.tabEgreso.Controls.Add(Me.TabPage4)
        Me.tabEgreso.Location = New System.Drawing.Point(4, 5)
        Me.tabEgreso.Name = "tabEgreso"
        Me.tabEgreso.SelectedIndex = 0
        Me.tabEgreso.Size = New System.Drawing.Size(748, 244)
        Me.tabEgreso.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage1.Controls.Add(Me.txtNumeroEgreso)
        Me.TabPage1.Controls.Add(Me.mskFechaEgreso)
        Me.TabPage1.Controls.Add(Me.grpTercero)
        Me.TabPage1.Controls.Add(Me.txtNumeroOrdenIngreso)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.cboTipoEgreso)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(740, 218)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Egreso"
        '
        'txtNumeroEgreso
        '
        Me.txtNumeroEgreso.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumeroEgreso.Enabled = False
        Me.txtNumeroEgreso.Location = New System.Drawing.Point(164, 36)
        Me.txtNumeroEgreso.Name = "txtNumeroEgreso"
        Me.txtNumeroEgreso.Size = New System.Drawing.Size(260, 20)
        Me.txtNumeroEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroEgreso.SyS.FormatText = Nothing
        Me.txtNumeroEgreso.SyS.MaxValue = 0R
        Me.txtNumeroEgreso.SyS.MinValue = 0R
        Me.txtNumeroEgreso.TabIndex = 9
        '
        'mskFechaEgreso
        '
        Me.mskFechaEgreso.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechaEgreso.Enabled = False
        Me.mskFechaEgreso.Location = New System.Drawing.Point(542, 36)
        Me.mskFechaEgreso.Mask = "##/##/####"
        Me.mskFechaEgreso.Name = "mskFechaEgreso"
        Me.mskFechaEgreso.Size = New System.Drawing.Size(160, 20)
        Me.mskFechaEgreso.SyS.AllowNullValue = False
        Me.mskFechaEgreso.SyS.AutoSelect = True
        Me.mskFechaEgreso.SyS.AutoTab = True
        Me.mskFechaEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaEgreso.SyS.MaxValue = ""
        Me.mskFechaEgreso.SyS.MinValue = ""
        Me.mskFechaEgreso.SyS.NullValue = ""
        Me.mskFechaEgreso.TabIndex = 3
        Me.mskFechaEgreso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaEgreso.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'grpTercero
        '
        Me.grpTercero.Controls.Add(Me.lblNombre)
        Me.grpTercero.Controls.Add(Me.txtTercero)
        Me.grpTercero.Controls.Add(Me.btnSeleccionar)
        Me.grpTercero.Controls.Add(Me.txtIdentificacionTercero)
        Me.grpTercero.Controls.Add(Me.lblIdentificacion)
        Me.grpTercero.Location = New System.Drawing.Point(8, 92)
        Me.grpTercero.Name = "grpTercero"
        Me.grpTercero.Size = New System.Drawing.Size(724, 56)
        Me.grpTercero.TabIndex = 8
        Me.grpTercero.TabStop = False
        Me.grpTercero.Text = "Proveedor"
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Location = New System.Drawing.Point(232, 24)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(59, 13)
        Me.lblNombre.TabIndex = 3
        Me.lblNombre.Text = "Proveedor:"
        '
        'txtTercero
        '
        Me.txtTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtTercero.Enabled = False
        Me.txtTercero.Location = New System.Drawing.Point(328, 20)
        Me.txtTercero.Name = "txtTercero"
        Me.txtTercero.Size = New System.Drawing.Size(368, 20)
        Me.txtTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTercero.SyS.FormatText = Nothing
        Me.txtTercero.SyS.MaxValue = 0R
        Me.txtTercero.SyS.MinValue = 0R
        Me.txtTercero.TabIndex = 4
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.Enabled = False
        Me.btnSeleccionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionar.Location = New System.Drawing.Point(200, 16)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionar.TabIndex = 2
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
        Me.txtIdentificacionTercero.SyS.MaxValue = 0R
        Me.txtIdentificacionTercero.SyS.MinValue = 0R
        Me.txtIdentificacionTercero.TabIndex = 1
        '
        'lblIdentificacion
        '
        Me.lblIdentificacion.AutoSize = True
        Me.lblIdentificacion.Location = New System.Drawing.Point(8, 24)
        Me.lblIdentificacion.Name = "lblIdentificacion"
        Me.lblIdentificacion.Size = New System.Drawing.Size(73, 13)
        Me.lblIdentificacion.TabIndex = 0
        Me.lblIdentificacion.Text = "Identificación:"
        '
        'txtNumeroOrdenIngreso
        '
        Me.txtNumeroOrdenIngreso.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumeroOrdenIngreso.Enabled = False
        Me.txtNumeroOrdenIngreso.Location = New System.Drawing.Point(542, 64)
        Me.txtNumeroOrdenIngreso.Name = "txtNumeroOrdenIngreso"
        Me.txtNumeroOrdenIngreso.Size = New System.Drawing.Size(160, 20)
        Me.txtNumeroOrdenIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroOrdenIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroOrdenIngreso.SyS.FormatText = Nothing
        Me.txtNumeroOrdenIngreso.SyS.MaxValue = 0R
        Me.txtNumeroOrdenIngreso.SyS.MinValue = 0R
        Me.txtNumeroOrdenIngreso.TabIndex = 7
        Me.txtNumeroOrdenIngreso.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(430, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "No. Orden ingreso"
        Me.Label7.Visible = False
        '
        'cboTipoEgreso
        '
        Me.cboTipoEgreso.BackColor = System.Drawing.SystemColors.Control
        Me.cboTipoEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoEgreso.Enabled = False
        Me.cboTipoEgreso.FormattingEnabled = True
        Me.cboTipoEgreso.Location = New System.Drawing.Point(164, 64)
        Me.cboTipoEgreso.Name = "cboTipoEgreso"
        Me.cboTipoEgreso.Size = New System.Drawing.Size(536, 21)
        Me.cboTipoEgreso.SyS.AllowNullValue = False
        Me.cboTipoEgreso.SyS.AutoTab = True
        Me.cboTipoEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoEgreso.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(96, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Tipo Egreso"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(430, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fec. Egreso"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(96, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "No. Egreso"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtObservacion)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(740, 218)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Detalles"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtObservacion
        '
        Me.txtObservacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtObservacion.Enabled = False
        Me.txtObservacion.Location = New System.Drawing.Point(4, 4)
        Me.txtObservacion.MaxLength = 500
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.Size = New System.Drawing.Size(728, 152)
        Me.txtObservacion.SyS.AutoTab = False
        Me.txtObservacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtObservacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtObservacion.SyS.FormatText = Nothing
        Me.txtObservacion.SyS.MaxValue = 0R
        Me.txtObservacion.SyS.MinValue = 0R
        Me.txtObservacion.TabIndex = 0
        Me.txtObservacion.Text = "SALIDA ARTICULOS"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(740, 218)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Artículo"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.GroupBox1.Controls.Add(Me.txtCuentaDebitoniif)
        Me.GroupBox1.Controls.Add(Me.txtCodigoDebitoniif)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtCuentaCreditoniif)
        Me.GroupBox1.Controls.Add(Me.txtCodigoCreditoniif)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCodigoArticulo)
        Me.GroupBox1.Controls.Add(Me.btnAsignar)
        Me.GroupBox1.Controls.Add(Me.txtCuentaCredito)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCuentaCredito)
        Me.GroupBox1.Controls.Add(Me.txtCodigoCredito)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtCuentaDebito)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCuentaDebito)
        Me.GroupBox1.Controls.Add(Me.txtCodigoDebito)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtExistencias)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtValor)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtcan_articulo)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtArticulo)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarArticulo)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(728, 222)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtCuentaDebitoniif
        '
        Me.txtCuentaDebitoniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaDebitoniif.Enabled = False
        Me.txtCuentaDebitoniif.Location = New System.Drawing.Point(241, 93)
        Me.txtCuentaDebitoniif.Name = "txtCuentaDebitoniif"
        Me.txtCuentaDebitoniif.Size = New System.Drawing.Size(472, 20)
        Me.txtCuentaDebitoniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaDebitoniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaDebitoniif.SyS.FormatText = Nothing
        Me.txtCuentaDebitoniif.SyS.MaxValue = 0R
        Me.txtCuentaDebitoniif.SyS.MinValue = 0R
        Me.txtCuentaDebitoniif.TabIndex = 27
        '
        'txtCodigoDebitoniif
        '
        Me.txtCodigoDebitoniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoDebitoniif.Enabled = False
        Me.txtCodigoDebitoniif.Location = New System.Drawing.Point(73, 93)
        Me.txtCodigoDebitoniif.MaxLength = 15
        Me.txtCodigoDebitoniif.Name = "txtCodigoDebitoniif"
        Me.txtCodigoDebitoniif.Size = New System.Drawing.Size(120, 20)
        Me.txtCodigoDebitoniif.SyS.AutoTab = False
        Me.txtCodigoDebitoniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebitoniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebitoniif.SyS.FormatText = Nothing
        Me.txtCodigoDebitoniif.SyS.MaxValue = 0R
        Me.txtCodigoDebitoniif.SyS.MinValue = 0R
        Me.txtCodigoDebitoniif.TabIndex = 25
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Debito NIIF:"
        '
        'txtCuentaCreditoniif
        '
        Me.txtCuentaCreditoniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaCreditoniif.Enabled = False
        Me.txtCuentaCreditoniif.Location = New System.Drawing.Point(241, 154)
        Me.txtCuentaCreditoniif.Name = "txtCuentaCreditoniif"
        Me.txtCuentaCreditoniif.Size = New System.Drawing.Size(472, 20)
        Me.txtCuentaCreditoniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaCreditoniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaCreditoniif.SyS.FormatText = Nothing
        Me.txtCuentaCreditoniif.SyS.MaxValue = 0R
        Me.txtCuentaCreditoniif.SyS.MinValue = 0R
        Me.txtCuentaCreditoniif.TabIndex = 23
        '
        'txtCodigoCreditoniif
        '
        Me.txtCodigoCreditoniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoCreditoniif.Enabled = False
        Me.txtCodigoCreditoniif.Location = New System.Drawing.Point(73, 154)
        Me.txtCodigoCreditoniif.MaxLength = 15
        Me.txtCodigoCreditoniif.Name = "txtCodigoCreditoniif"
        Me.txtCodigoCreditoniif.Size = New System.Drawing.Size(120, 20)
        Me.txtCodigoCreditoniif.SyS.AutoTab = False
        Me.txtCodigoCreditoniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCreditoniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCreditoniif.SyS.FormatText = Nothing
        Me.txtCodigoCreditoniif.SyS.MaxValue = 0R
        Me.txtCodigoCreditoniif.SyS.MinValue = 0R
        Me.txtCodigoCreditoniif.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Crédito NIIF:"
        '
        'txtCodigoArticulo
        '
        Me.txtCodigoArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoArticulo.Enabled = False
        Me.txtCodigoArticulo.Location = New System.Drawing.Point(73, 15)
        Me.txtCodigoArticulo.MaxLength = 20
        Me.txtCodigoArticulo.Name = "txtCodigoArticulo"
        Me.txtCodigoArticulo.Size = New System.Drawing.Size(120, 20)
        Me.txtCodigoArticulo.SyS.AutoTab = False
        Me.txtCodigoArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoArticulo.SyS.FormatText = Nothing
        Me.txtCodigoArticulo.SyS.MaxValue = 0R
        Me.txtCodigoArticulo.SyS.MinValue = 0R
        Me.txtCodigoArticulo.TabIndex = 19
        '
        'btnAsignar
        '
        Me.btnAsignar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAsignar.Location = New System.Drawing.Point(309, 189)
        Me.btnAsignar.Name = "btnAsignar"
        Me.btnAsignar.Size = New System.Drawing.Size(86, 26)
        Me.btnAsignar.TabIndex = 18
        Me.btnAsignar.Text = "Asignar"
        Me.btnAsignar.UseVisualStyleBackColor = True
        '
        'txtCuentaCredito
        '
        Me.txtCuentaCredito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaCredito.Enabled = False
        Me.txtCuentaCredito.Location = New System.Drawing.Point(241, 122)
        Me.txtCuentaCredito.Name = "txtCuentaCredito"
        Me.txtCuentaCredito.Size = New System.Drawing.Size(472, 20)
        Me.txtCuentaCredito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaCredito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaCredito.SyS.FormatText = Nothing
        Me.txtCuentaCredito.SyS.MaxValue = 0R
        Me.txtCuentaCredito.SyS.MinValue = 0R
        Me.txtCuentaCredito.TabIndex = 17
        '
        'btnSeleccionarCuentaCredito
        '
        Me.btnSeleccionarCuentaCredito.Enabled = False
        Me.btnSeleccionarCuentaCredito.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCuentaCredito.Location = New System.Drawing.Point(201, 118)
        Me.btnSeleccionarCuentaCredito.Name = "btnSeleccionarCuentaCredito"
        Me.btnSeleccionarCuentaCredito.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCuentaCredito.TabIndex = 16
        Me.btnSeleccionarCuentaCredito.Text = "..."
        Me.btnSeleccionarCuentaCredito.UseVisualStyleBackColor = True
        '
        'txtCodigoCredito
        '
        Me.txtCodigoCredito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoCredito.Enabled = False
        Me.txtCodigoCredito.Location = New System.Drawing.Point(73, 122)
        Me.txtCodigoCredito.MaxLength = 15
        Me.txtCodigoCredito.Name = "txtCodigoCredito"
        Me.txtCodigoCredito.Size = New System.Drawing.Size(120, 20)
        Me.txtCodigoCredito.SyS.AutoTab = False
        Me.txtCodigoCredito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCredito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCredito.SyS.FormatText = Nothing
        Me.txtCodigoCredito.SyS.MaxValue = 0R
        Me.txtCodigoCredito.SyS.MinValue = 0R
        Me.txtCodigoCredito.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 122)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Crédito:"
        '
        'txtCuentaDebito
        '
        Me.txtCuentaDebito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaDebito.Enabled = False
        Me.txtCuentaDebito.Location = New System.Drawing.Point(241, 64)
        Me.txtCuentaDebito.Name = "txtCuentaDebito"
        Me.txtCuentaDebito.Size = New System.Drawing.Size(472, 20)
        Me.txtCuentaDebito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaDebito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaDebito.SyS.FormatText = Nothing
        Me.txtCuentaDebito.SyS.MaxValue = 0R
        Me.txtCuentaDebito.SyS.MinValue = 0R
        Me.txtCuentaDebito.TabIndex = 13
        '
        'btnSeleccionarCuentaDebito
        '
        Me.btnSeleccionarCuentaDebito.Enabled = False
        Me.btnSeleccionarCuentaDebito.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCuentaDebito.Location = New System.Drawing.Point(201, 60)
        Me.btnSeleccionarCuentaDebito.Name = "btnSeleccionarCuentaDebito"
        Me.btnSeleccionarCuentaDebito.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCuentaDebito.TabIndex = 12
        Me.btnSeleccionarCuentaDebito.Text = "..."
        Me.btnSeleccionarCuentaDebito.UseVisualStyleBackColor = True
        '
        'txtCodigoDebito
        '
        Me.txtCodigoDebito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoDebito.Enabled = False
        Me.txtCodigoDebito.Location = New System.Drawing.Point(73, 64)
        Me.txtCodigoDebito.MaxLength = 15
        Me.txtCodigoDebito.Name = "txtCodigoDebito"
        Me.txtCodigoDebito.Size = New System.Drawing.Size(120, 20)
        Me.txtCodigoDebito.SyS.AutoTab = False
        Me.txtCodigoDebito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebito.SyS.FormatText = Nothing
        Me.txtCodigoDebito.SyS.MaxValue = 0R
        Me.txtCodigoDebito.SyS.MinValue = 0R
        Me.txtCodigoDebito.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 68)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Debito:"
        '
        'txtExistencias
        '
        Me.txtExistencias.BackColor = System.Drawing.SystemColors.Control
        Me.txtExistencias.Enabled = False
        Me.txtExistencias.Location = New System.Drawing.Point(73, 39)
        Me.txtExistencias.MaxLength = 15
        Me.txtExistencias.Name = "txtExistencias"
        Me.txtExistencias.Size = New System.Drawing.Size(120, 20)
        Me.txtExistencias.SyS.AllowNullValue = True
        Me.txtExistencias.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtExistencias.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtExistencias.SyS.FormatText = Nothing
        Me.txtExistencias.SyS.MaxValue = 0R
        Me.txtExistencias.SyS.MinValue = 0R
        Me.txtExistencias.SyS.NullValue = "0"
        Me.txtExistencias.TabIndex = 5
        Me.txtExistencias.Text = "0"
        Me.txtExistencias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Existencias"
        '
        'txtValor
        '
        Me.txtValor.BackColor = System.Drawing.SystemColors.Control
        Me.txtValor.Enabled = False
        Me.txtValor.Location = New System.Drawing.Point(240, 39)
        Me.txtValor.MaxLength = 15
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(108, 20)
        Me.txtValor.SyS.AllowNullValue = True
        Me.txtValor.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValor.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValor.SyS.FormatText = Nothing
        Me.txtValor.SyS.MaxValue = 0R
        Me.txtValor.SyS.MinValue = 0R
        Me.txtValor.SyS.NullValue = "0"
        Me.txtValor.TabIndex = 7
        Me.txtValor.Text = "0"
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(200, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Valor:"
        '
        'txtcan_articulo
        '
        Me.txtcan_articulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtcan_articulo.Enabled = False
        Me.txtcan_articulo.Location = New System.Drawing.Point(408, 39)
        Me.txtcan_articulo.MaxLength = 15
        Me.txtcan_articulo.Name = "txtcan_articulo"
        Me.txtcan_articulo.Size = New System.Drawing.Size(108, 20)
        Me.txtcan_articulo.SyS.AllowNullValue = True
        Me.txtcan_articulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcan_articulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcan_articulo.SyS.FormatText = Nothing
        Me.txtcan_articulo.SyS.MaxValue = 0R
        Me.txtcan_articulo.SyS.MinValue = 0R
        Me.txtcan_articulo.SyS.NullValue = "0"
        Me.txtcan_articulo.TabIndex = 9
        Me.txtcan_articulo.Text = "0"
        Me.txtcan_articulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(360, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Cant.:"
        '
        'txtArticulo
        '
        Me.txtArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticulo.Enabled = False
        Me.txtArticulo.Location = New System.Drawing.Point(241, 13)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(472, 20)
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.MaxValue = 0R
        Me.txtArticulo.SyS.MinValue = 0R
        Me.txtArticulo.TabIndex = 3
        '
        'btnSeleccionarArticulo
        '
        Me.btnSeleccionarArticulo.Enabled = False
        Me.btnSeleccionarArticulo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarArticulo.Location = New System.Drawing.Point(201, 9)
        Me.btnSeleccionarArticulo.Name = "btnSeleccionarArticulo"
        Me.btnSeleccionarArticulo.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarArticulo.TabIndex = 2
        Me.btnSeleccionarArticulo.Text = "..."
        Me.btnSeleccionarArticulo.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Código:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvContabilidad)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(740, 218)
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
        Me.dgvContabilidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.con_codigo, Me.con_codigo_niif, Me.con_debito, Me.con_credito, Me.con_ejecucion_debito, Me.con_ejecucion_credito, Me.con_codigo_presupuesto, Me.con_cuenta_presupuesto, Me.con_saldo_cuenta, Me.con_base_gravable, Me.con_item, Me.con_ide_detalle, Me.con_codigo_afecta, Me.con_numero_afecta, Me.con_nombre_cuenta, Me.con_nombre_cuenta_niif})
        Me.dgvContabilidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvContabilidad.Location = New System.Drawing.Point(3, 3)
        Me.dgvContabilidad.Name = "dgvContabilidad"
        Me.dgvContabilidad.ReadOnly = True
        Me.dgvContabilidad.RowHeadersWidth = 24
        Me.dgvContabilidad.RowTemplate.Height = 18
        Me.dgvContabilidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvContabilidad.Size = New System.Drawing.Size(734, 212)
        Me.dgvContabilidad.TabIndex = 2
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
        Me.con_codigo_niif.HeaderText = "Codigo Cuenta NIIF"
        Me.con_codigo_niif.Name = "con_codigo_niif"
        Me.con_codigo_niif.ReadOnly = True
        '
        'con_debito
        '
        Me.con_debito.DataPropertyName = "debito"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = "0"
        Me.con_debito.DefaultCellStyle = DataGridViewCellStyle2
        Me.con_debito.HeaderText = "Débito"
        Me.con_debito.Name = "con_debito"
        Me.con_debito.ReadOnly = True
        '
        'con_credito
        '
        Me.con_credito.DataPropertyName = "credito"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.con_credito.DefaultCellStyle = DataGridViewCellStyle3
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
        'dgvDetalle
        '
        Me.dgvDetalle.AllowUserToAddRows = False
        Me.dgvDetalle.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDetalle.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDetalle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetalle.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvDetalle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_articulo, Me.nom_articulo, Me.exis_articulo, Me.can_articulo, Me.val_articulo, Me.total, Me.codigo_debito, Me.cuenta_debito, Me.codigo_debito_niif, Me.cuenta_debito_niif, Me.codigo_credito, Me.cuenta_credito, Me.codigo_credito_niif, Me.cuenta_credito_niif})
        Me.dgvDetalle.Location = New System.Drawing.Point(8, 255)
        Me.dgvDetalle.Name = "dgvDetalle"
        Me.dgvDetalle.ReadOnly = True
        Me.dgvDetalle.RowHeadersWidth = 24
        Me.dgvDetalle.RowTemplate.Height = 18
        Me.dgvDetalle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDetalle.Size = New System.Drawing.Size(744, 125)
        Me.dgvDetalle.TabIndex = 0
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
        '
        'exis_articulo
        '
        Me.exis_articulo.HeaderText = "Existencias"
        Me.exis_articulo.Name = "exis_articulo"
        Me.exis_articulo.ReadOnly = True
        Me.exis_articulo.Visible = False
        '
        'can_articulo
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = "0"
        Me.can_articulo.DefaultCellStyle = DataGridViewCellStyle5
        Me.can_articulo.HeaderText = "can_articulo"
        Me.can_articulo.Name = "can_articulo"
        Me.can_articulo.ReadOnly = True
        '
        'val_articulo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.val_articulo.DefaultCellStyle = DataGridViewCellStyle6
        Me.val_articulo.HeaderText = "Val. Unitario"
        Me.val_articulo.Name = "val_articulo"
        Me.val_articulo.ReadOnly = True
        '
        'total
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.total.DefaultCellStyle = DataGridViewCellStyle7
        Me.total.HeaderText = "Total"
        Me.total.Name = "total"
        Me.total.ReadOnly = True
        '
        'codigo_debito
        '
        Me.codigo_debito.HeaderText = "Cod. debito"
        Me.codigo_debito.Name = "codigo_debito"
        Me.codigo_debito.ReadOnly = True
        '
        'cuenta_debito
        '
        Me.cuenta_debito.HeaderText = "Cuenta debito"
        Me.cuenta_debito.Name = "cuenta_debito"
        Me.cuenta_debito.ReadOnly = True
        '
        'codigo_debito_niif
        '
        Me.codigo_debito_niif.HeaderText = "Cod. debito NIIF"
        Me.codigo_debito_niif.Name = "codigo_debito_niif"
        Me.codigo_debito_niif.ReadOnly = True
        Me.codigo_debito_niif.Visible = False
        '
        'cuenta_debito_niif
        '
        Me.cuenta_debito_niif.HeaderText = "Cuenta Debito NIIF"
        Me.cuenta_debito_niif.Name = "cuenta_debito_niif"
        Me.cuenta_debito_niif.ReadOnly = True
        Me.cuenta_debito_niif.Visible = False
        '
        'codigo_credito
        '
        Me.codigo_credito.HeaderText = "Cod. crédito"
        Me.codigo_credito.Name = "codigo_credito"
        Me.codigo_credito.ReadOnly = True
        '
        'cuenta_credito
        '
        Me.cuenta_credito.HeaderText = "Cuenta crédito"
        Me.cuenta_credito.Name = "cuenta_credito"
        Me.cuenta_credito.ReadOnly = True
        '
        'codigo_credito_niif
        '
        Me.codigo_credito_niif.HeaderText = "Cod. Credito NIIF"
        Me.codigo_credito_niif.Name = "codigo_credito_niif"
        Me.codigo_credito_niif.ReadOnly = True
        Me.codigo_credito_niif.Visible = False
        '
        'cuenta_credito_niif
        '
        Me.cuenta_credito_niif.HeaderText = "Cuenta Credito NIIF"
        Me.cuenta_credito_niif.Name = "cuenta_credito_niif"
        Me.cuenta_credito_niif.ReadOnly = True
        Me.cuenta_credito_niif.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtTotal)
        Me.GroupBox2.Controls.Add(Me.lblValorLetras)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 380)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(744, 64)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.Color.Red
        Me.txtTotal.Location = New System.Drawing.Point(628, 20)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(108, 20)
        Me.txtTotal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotal.SyS.FormatText = Nothing
        Me.txtTotal.SyS.MaxValue = 0R
        Me.txtTotal.SyS.MinValue = 0R
        Me.txtTotal.TabIndex = 20
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblValorLetras
        '
        Me.lblValorLetras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValorLetras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValorLetras.ForeColor = System.Drawing.Color.Red
        Me.lblValorLetras.Location = New System.Drawing.Point(8, 17)
        Me.lblValorLetras.Name = "lblValorLetras"
        Me.lblValorLetras.Size = New System.Drawing.Size(532, 40)
        Me.lblValorLetras.TabIndex = 16
        Me.lblValorLetras.Text = "Label20"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(552, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "TOTAL: $"
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(757, 24)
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
        'tsmImprimir
        '
        Me.tsmImprimir.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmImprimirOrdenEgreso, Me.tsmImprimirComprobanteContabilidad})
        Me.tsmImprimir.Name = "tsmImprimir"
        Me.tsmImprimir.Size = New System.Drawing.Size(158, 22)
        Me.tsmImprimir.Text = "Im&primir"
        '
        'tsmImprimirOrdenEgreso
        '
        Me.tsmImprimirOrdenEgreso.Name = "tsmImprimirOrdenEgreso"
        Me.tsmImprimirOrdenEgreso.Size = New System.Drawing.Size(242, 22)
        Me.tsmImprimirOrdenEgreso.Text = "Orden de egreso..."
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
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.Size = New System.Drawing.Size(158, 22)
        Me.tsmModificar.Text = "&Modificar"
        '
        'frmOrdenEgreso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(757, 454)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.dgvDetalle)
        Me.Controls.Add(Me.tabEgreso)
        Me.Name = "frmOrdenEgreso"
        Me.Text = "Orden de egreso"
        Me.tabEgreso.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grpTercero.ResumeLayout(False)
        Me.grpTercero.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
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
