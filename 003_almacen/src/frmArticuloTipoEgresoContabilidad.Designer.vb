Partial Class frmArticuloTipoEgresoContabilidad
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbogrupo = New SySObjects.SySComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSubgrupo = New SySObjects.SySComboBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtArticulo = New System.Windows.Forms.RadioButton()
        Me.rbtCodigo = New System.Windows.Forms.RadioButton()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtArticulo = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboTipoEgreso = New SySObjects.SySComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCuentaICA = New System.Windows.Forms.TextBox()
        Me.btnSeleccionarCodigoICA = New System.Windows.Forms.Button()
        Me.txtCodigoICA = New SySObjects.SySTextBox()
        Me.txtcuentadescuentosniif = New System.Windows.Forms.TextBox()
        Me.txtcuentacostoniif = New System.Windows.Forms.TextBox()
        Me.btnSeleccionarCodigodescuentosniif = New System.Windows.Forms.Button()
        Me.btnSeleccionarCodigocostoniif = New System.Windows.Forms.Button()
        Me.txtcodigodescuentosniif = New SySObjects.SySTextBox()
        Me.txtcodigocostoniif = New SySObjects.SySTextBox()
        Me.txtCodigoIVAniif = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoIVAniif = New System.Windows.Forms.Button()
        Me.txtCuentaIVAniif = New System.Windows.Forms.TextBox()
        Me.txtCodigoCreditoniif = New SySObjects.SySTextBox()
        Me.txtCodigoDebitoniif = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoCreditoniif = New System.Windows.Forms.Button()
        Me.txtCuentaCreditoniif = New System.Windows.Forms.TextBox()
        Me.btnSeleccionarCodigoDebitoniif = New System.Windows.Forms.Button()
        Me.txtCuentaDebitoniif = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcuentadescuentos = New System.Windows.Forms.TextBox()
        Me.txtcuentacosto = New System.Windows.Forms.TextBox()
        Me.btnSeleccionarCodigodescuentos = New System.Windows.Forms.Button()
        Me.btnSeleccionarCodigocosto = New System.Windows.Forms.Button()
        Me.txtcodigodescuentos = New SySObjects.SySTextBox()
        Me.txtcodigocosto = New SySObjects.SySTextBox()
        Me.txtCodigoIVA = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoIVA = New System.Windows.Forms.Button()
        Me.txtCuentaIVA = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodigoCredito = New SySObjects.SySTextBox()
        Me.txtCodigoDebito = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoCredito = New System.Windows.Forms.Button()
        Me.txtCuentaCredito = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSeleccionarCodigoDebito = New System.Windows.Forms.Button()
        Me.txtCuentaDebito = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnAsignar = New System.Windows.Forms.Button()
        Me.dgvArticulo = New System.Windows.Forms.DataGridView()
        Me.ide_registro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito_codigo_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito_cuenta_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito_codigo_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito_cuenta_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_ica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_ica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_iva_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_iva_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_utilidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_utilidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_descuento_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_descuento_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_costo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_costo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_costo_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_costo_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grp.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvArticulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.grp.Controls.Add(Me.GroupBox2)
        Me.grp.Controls.Add(Me.Label1)
        Me.grp.Controls.Add(Me.cboTipoEgreso)
        Me.grp.Controls.Add(Me.GroupBox1)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.btnAsignar)
        Me.grp.Location = New System.Drawing.Point(29, 3)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(975, 414)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cbogrupo)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cboSubgrupo)
        Me.GroupBox2.Controls.Add(Me.panel2)
        Me.GroupBox2.Controls.Add(Me.txtCodigo)
        Me.GroupBox2.Controls.Add(Me.txtArticulo)
        Me.GroupBox2.Location = New System.Drawing.Point(190, 39)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(526, 118)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Artículo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Grupo:"
        '
        'cbogrupo
        '
        Me.cbogrupo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbogrupo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbogrupo.BackColor = System.Drawing.Color.White
        Me.cbogrupo.FormattingEnabled = True
        Me.cbogrupo.Location = New System.Drawing.Point(102, 13)
        Me.cbogrupo.Name = "cbogrupo"
        Me.cbogrupo.Size = New System.Drawing.Size(413, 21)
        Me.cbogrupo.SyS.AllowNullValue = False
        Me.cbogrupo.SyS.AutoTab = False
        Me.cbogrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cbogrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cbogrupo.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Subgrupo:"
        '
        'cboSubgrupo
        '
        Me.cboSubgrupo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSubgrupo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSubgrupo.BackColor = System.Drawing.Color.White
        Me.cboSubgrupo.FormattingEnabled = True
        Me.cboSubgrupo.Location = New System.Drawing.Point(103, 40)
        Me.cboSubgrupo.Name = "cboSubgrupo"
        Me.cboSubgrupo.Size = New System.Drawing.Size(413, 21)
        Me.cboSubgrupo.SyS.AllowNullValue = False
        Me.cboSubgrupo.SyS.AutoTab = False
        Me.cboSubgrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSubgrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSubgrupo.TabIndex = 1
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtArticulo)
        Me.panel2.Controls.Add(Me.rbtCodigo)
        Me.panel2.Location = New System.Drawing.Point(12, 60)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(84, 58)
        Me.panel2.TabIndex = 2
        '
        'rbtArticulo
        '
        Me.rbtArticulo.Location = New System.Drawing.Point(12, 32)
        Me.rbtArticulo.Name = "rbtArticulo"
        Me.rbtArticulo.Size = New System.Drawing.Size(64, 20)
        Me.rbtArticulo.TabIndex = 1
        Me.rbtArticulo.TabStop = True
        Me.rbtArticulo.Text = "Artículo:"
        Me.rbtArticulo.UseVisualStyleBackColor = True
        '
        'rbtCodigo
        '
        Me.rbtCodigo.Checked = True
        Me.rbtCodigo.Location = New System.Drawing.Point(12, 7)
        Me.rbtCodigo.Name = "rbtCodigo"
        Me.rbtCodigo.Size = New System.Drawing.Size(64, 20)
        Me.rbtCodigo.TabIndex = 0
        Me.rbtCodigo.TabStop = True
        Me.rbtCodigo.Text = "Código:"
        Me.rbtCodigo.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(104, 66)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(412, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0.0R
        Me.txtCodigo.SyS.MinValue = 0.0R
        Me.txtCodigo.TabIndex = 3
        '
        'txtArticulo
        '
        Me.txtArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticulo.Enabled = False
        Me.txtArticulo.Location = New System.Drawing.Point(104, 92)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(412, 20)
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.MaxValue = 0.0R
        Me.txtArticulo.SyS.MinValue = 0.0R
        Me.txtArticulo.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(190, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tipo egreso:"
        '
        'cboTipoEgreso
        '
        Me.cboTipoEgreso.BackColor = System.Drawing.Color.White
        Me.cboTipoEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoEgreso.FormattingEnabled = True
        Me.cboTipoEgreso.Location = New System.Drawing.Point(292, 16)
        Me.cboTipoEgreso.Name = "cboTipoEgreso"
        Me.cboTipoEgreso.Size = New System.Drawing.Size(420, 21)
        Me.cboTipoEgreso.SyS.AllowNullValue = False
        Me.cboTipoEgreso.SyS.AutoTab = True
        Me.cboTipoEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoEgreso.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtCuentaICA)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoICA)
        Me.GroupBox1.Controls.Add(Me.txtCodigoICA)
        Me.GroupBox1.Controls.Add(Me.txtcuentadescuentosniif)
        Me.GroupBox1.Controls.Add(Me.txtcuentacostoniif)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigodescuentosniif)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigocostoniif)
        Me.GroupBox1.Controls.Add(Me.txtcodigodescuentosniif)
        Me.GroupBox1.Controls.Add(Me.txtcodigocostoniif)
        Me.GroupBox1.Controls.Add(Me.txtCodigoIVAniif)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoIVAniif)
        Me.GroupBox1.Controls.Add(Me.txtCuentaIVAniif)
        Me.GroupBox1.Controls.Add(Me.txtCodigoCreditoniif)
        Me.GroupBox1.Controls.Add(Me.txtCodigoDebitoniif)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoCreditoniif)
        Me.GroupBox1.Controls.Add(Me.txtCuentaCreditoniif)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoDebitoniif)
        Me.GroupBox1.Controls.Add(Me.txtCuentaDebitoniif)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtcuentadescuentos)
        Me.GroupBox1.Controls.Add(Me.txtcuentacosto)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigodescuentos)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigocosto)
        Me.GroupBox1.Controls.Add(Me.txtcodigodescuentos)
        Me.GroupBox1.Controls.Add(Me.txtcodigocosto)
        Me.GroupBox1.Controls.Add(Me.txtCodigoIVA)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoIVA)
        Me.GroupBox1.Controls.Add(Me.txtCuentaIVA)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCodigoCredito)
        Me.GroupBox1.Controls.Add(Me.txtCodigoDebito)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoCredito)
        Me.GroupBox1.Controls.Add(Me.txtCuentaCredito)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoDebito)
        Me.GroupBox1.Controls.Add(Me.txtCuentaDebito)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 163)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(965, 213)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Enlace contabilidad"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "ICA:"
        '
        'txtCuentaICA
        '
        Me.txtCuentaICA.AcceptsReturn = True
        Me.txtCuentaICA.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaICA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCuentaICA.Enabled = False
        Me.txtCuentaICA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCuentaICA.Location = New System.Drawing.Point(211, 107)
        Me.txtCuentaICA.Name = "txtCuentaICA"
        Me.txtCuentaICA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCuentaICA.Size = New System.Drawing.Size(285, 20)
        Me.txtCuentaICA.TabIndex = 41
        '
        'btnSeleccionarCodigoICA
        '
        Me.btnSeleccionarCodigoICA.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoICA.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoICA.Enabled = False
        Me.btnSeleccionarCodigoICA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoICA.Location = New System.Drawing.Point(177, 103)
        Me.btnSeleccionarCodigoICA.Name = "btnSeleccionarCodigoICA"
        Me.btnSeleccionarCodigoICA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoICA.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoICA.TabIndex = 40
        Me.btnSeleccionarCodigoICA.Text = "..."
        Me.btnSeleccionarCodigoICA.UseVisualStyleBackColor = False
        '
        'txtCodigoICA
        '
        Me.txtCodigoICA.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoICA.Enabled = False
        Me.txtCodigoICA.Location = New System.Drawing.Point(76, 105)
        Me.txtCodigoICA.MaxLength = 20
        Me.txtCodigoICA.Name = "txtCodigoICA"
        Me.txtCodigoICA.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigoICA.SyS.AutoTab = False
        Me.txtCodigoICA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoICA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoICA.SyS.FormatText = Nothing
        Me.txtCodigoICA.SyS.MaxValue = 0.0R
        Me.txtCodigoICA.SyS.MinValue = 0.0R
        Me.txtCodigoICA.TabIndex = 39
        Me.txtCodigoICA.Text = "13551001"
        Me.ToolTip1.SetToolTip(Me.txtCodigoICA, "13551001")
        '
        'txtcuentadescuentosniif
        '
        Me.txtcuentadescuentosniif.AcceptsReturn = True
        Me.txtcuentadescuentosniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtcuentadescuentosniif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcuentadescuentosniif.Enabled = False
        Me.txtcuentadescuentosniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcuentadescuentosniif.Location = New System.Drawing.Point(698, 139)
        Me.txtcuentadescuentosniif.Name = "txtcuentadescuentosniif"
        Me.txtcuentadescuentosniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcuentadescuentosniif.Size = New System.Drawing.Size(261, 20)
        Me.txtcuentadescuentosniif.TabIndex = 38
        Me.txtcuentadescuentosniif.Visible = False
        '
        'txtcuentacostoniif
        '
        Me.txtcuentacostoniif.AcceptsReturn = True
        Me.txtcuentacostoniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtcuentacostoniif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcuentacostoniif.Enabled = False
        Me.txtcuentacostoniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcuentacostoniif.Location = New System.Drawing.Point(698, 109)
        Me.txtcuentacostoniif.Name = "txtcuentacostoniif"
        Me.txtcuentacostoniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcuentacostoniif.Size = New System.Drawing.Size(261, 20)
        Me.txtcuentacostoniif.TabIndex = 37
        Me.txtcuentacostoniif.Visible = False
        '
        'btnSeleccionarCodigodescuentosniif
        '
        Me.btnSeleccionarCodigodescuentosniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigodescuentosniif.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigodescuentosniif.Enabled = False
        Me.btnSeleccionarCodigodescuentosniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigodescuentosniif.Location = New System.Drawing.Point(667, 135)
        Me.btnSeleccionarCodigodescuentosniif.Name = "btnSeleccionarCodigodescuentosniif"
        Me.btnSeleccionarCodigodescuentosniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigodescuentosniif.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigodescuentosniif.TabIndex = 36
        Me.btnSeleccionarCodigodescuentosniif.Text = "..."
        Me.btnSeleccionarCodigodescuentosniif.UseVisualStyleBackColor = False
        Me.btnSeleccionarCodigodescuentosniif.Visible = False
        '
        'btnSeleccionarCodigocostoniif
        '
        Me.btnSeleccionarCodigocostoniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigocostoniif.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigocostoniif.Enabled = False
        Me.btnSeleccionarCodigocostoniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigocostoniif.Location = New System.Drawing.Point(667, 103)
        Me.btnSeleccionarCodigocostoniif.Name = "btnSeleccionarCodigocostoniif"
        Me.btnSeleccionarCodigocostoniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigocostoniif.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigocostoniif.TabIndex = 35
        Me.btnSeleccionarCodigocostoniif.Text = "..."
        Me.btnSeleccionarCodigocostoniif.UseVisualStyleBackColor = False
        Me.btnSeleccionarCodigocostoniif.Visible = False
        '
        'txtcodigodescuentosniif
        '
        Me.txtcodigodescuentosniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtcodigodescuentosniif.Enabled = False
        Me.txtcodigodescuentosniif.Location = New System.Drawing.Point(569, 139)
        Me.txtcodigodescuentosniif.MaxLength = 20
        Me.txtcodigodescuentosniif.Name = "txtcodigodescuentosniif"
        Me.txtcodigodescuentosniif.Size = New System.Drawing.Size(97, 20)
        Me.txtcodigodescuentosniif.SyS.AutoTab = False
        Me.txtcodigodescuentosniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcodigodescuentosniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcodigodescuentosniif.SyS.FormatText = Nothing
        Me.txtcodigodescuentosniif.SyS.MaxValue = 0.0R
        Me.txtcodigodescuentosniif.SyS.MinValue = 0.0R
        Me.txtcodigodescuentosniif.TabIndex = 34
        Me.txtcodigodescuentosniif.Visible = False
        '
        'txtcodigocostoniif
        '
        Me.txtcodigocostoniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtcodigocostoniif.Enabled = False
        Me.txtcodigocostoniif.Location = New System.Drawing.Point(566, 107)
        Me.txtcodigocostoniif.MaxLength = 20
        Me.txtcodigocostoniif.Name = "txtcodigocostoniif"
        Me.txtcodigocostoniif.Size = New System.Drawing.Size(97, 20)
        Me.txtcodigocostoniif.SyS.AutoTab = False
        Me.txtcodigocostoniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcodigocostoniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcodigocostoniif.SyS.FormatText = Nothing
        Me.txtcodigocostoniif.SyS.MaxValue = 0.0R
        Me.txtcodigocostoniif.SyS.MinValue = 0.0R
        Me.txtcodigocostoniif.TabIndex = 33
        Me.txtcodigocostoniif.Visible = False
        '
        'txtCodigoIVAniif
        '
        Me.txtCodigoIVAniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoIVAniif.Enabled = False
        Me.txtCodigoIVAniif.Location = New System.Drawing.Point(566, 76)
        Me.txtCodigoIVAniif.MaxLength = 20
        Me.txtCodigoIVAniif.Name = "txtCodigoIVAniif"
        Me.txtCodigoIVAniif.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigoIVAniif.SyS.AutoTab = False
        Me.txtCodigoIVAniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoIVAniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoIVAniif.SyS.FormatText = Nothing
        Me.txtCodigoIVAniif.SyS.MaxValue = 0.0R
        Me.txtCodigoIVAniif.SyS.MinValue = 0.0R
        Me.txtCodigoIVAniif.TabIndex = 30
        Me.txtCodigoIVAniif.Visible = False
        '
        'btnSeleccionarCodigoIVAniif
        '
        Me.btnSeleccionarCodigoIVAniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoIVAniif.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoIVAniif.Enabled = False
        Me.btnSeleccionarCodigoIVAniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoIVAniif.Location = New System.Drawing.Point(667, 75)
        Me.btnSeleccionarCodigoIVAniif.Name = "btnSeleccionarCodigoIVAniif"
        Me.btnSeleccionarCodigoIVAniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoIVAniif.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoIVAniif.TabIndex = 31
        Me.btnSeleccionarCodigoIVAniif.Text = "..."
        Me.btnSeleccionarCodigoIVAniif.UseVisualStyleBackColor = False
        Me.btnSeleccionarCodigoIVAniif.Visible = False
        '
        'txtCuentaIVAniif
        '
        Me.txtCuentaIVAniif.AcceptsReturn = True
        Me.txtCuentaIVAniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaIVAniif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCuentaIVAniif.Enabled = False
        Me.txtCuentaIVAniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCuentaIVAniif.Location = New System.Drawing.Point(698, 76)
        Me.txtCuentaIVAniif.Name = "txtCuentaIVAniif"
        Me.txtCuentaIVAniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCuentaIVAniif.Size = New System.Drawing.Size(261, 20)
        Me.txtCuentaIVAniif.TabIndex = 32
        Me.txtCuentaIVAniif.Visible = False
        '
        'txtCodigoCreditoniif
        '
        Me.txtCodigoCreditoniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoCreditoniif.Enabled = False
        Me.txtCodigoCreditoniif.Location = New System.Drawing.Point(566, 48)
        Me.txtCodigoCreditoniif.MaxLength = 20
        Me.txtCodigoCreditoniif.Name = "txtCodigoCreditoniif"
        Me.txtCodigoCreditoniif.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigoCreditoniif.SyS.AutoTab = False
        Me.txtCodigoCreditoniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCreditoniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCreditoniif.SyS.FormatText = Nothing
        Me.txtCodigoCreditoniif.SyS.MaxValue = 0.0R
        Me.txtCodigoCreditoniif.SyS.MinValue = 0.0R
        Me.txtCodigoCreditoniif.TabIndex = 26
        Me.txtCodigoCreditoniif.Visible = False
        '
        'txtCodigoDebitoniif
        '
        Me.txtCodigoDebitoniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoDebitoniif.Enabled = False
        Me.txtCodigoDebitoniif.Location = New System.Drawing.Point(566, 21)
        Me.txtCodigoDebitoniif.MaxLength = 20
        Me.txtCodigoDebitoniif.Name = "txtCodigoDebitoniif"
        Me.txtCodigoDebitoniif.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigoDebitoniif.SyS.AutoTab = False
        Me.txtCodigoDebitoniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebitoniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebitoniif.SyS.FormatText = Nothing
        Me.txtCodigoDebitoniif.SyS.MaxValue = 0.0R
        Me.txtCodigoDebitoniif.SyS.MinValue = 0.0R
        Me.txtCodigoDebitoniif.TabIndex = 22
        Me.txtCodigoDebitoniif.Visible = False
        '
        'btnSeleccionarCodigoCreditoniif
        '
        Me.btnSeleccionarCodigoCreditoniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoCreditoniif.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoCreditoniif.Enabled = False
        Me.btnSeleccionarCodigoCreditoniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoCreditoniif.Location = New System.Drawing.Point(667, 47)
        Me.btnSeleccionarCodigoCreditoniif.Name = "btnSeleccionarCodigoCreditoniif"
        Me.btnSeleccionarCodigoCreditoniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoCreditoniif.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoCreditoniif.TabIndex = 27
        Me.btnSeleccionarCodigoCreditoniif.Text = "..."
        Me.btnSeleccionarCodigoCreditoniif.UseVisualStyleBackColor = False
        Me.btnSeleccionarCodigoCreditoniif.Visible = False
        '
        'txtCuentaCreditoniif
        '
        Me.txtCuentaCreditoniif.AcceptsReturn = True
        Me.txtCuentaCreditoniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaCreditoniif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCuentaCreditoniif.Enabled = False
        Me.txtCuentaCreditoniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCuentaCreditoniif.Location = New System.Drawing.Point(698, 48)
        Me.txtCuentaCreditoniif.Name = "txtCuentaCreditoniif"
        Me.txtCuentaCreditoniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCuentaCreditoniif.Size = New System.Drawing.Size(261, 20)
        Me.txtCuentaCreditoniif.TabIndex = 28
        Me.txtCuentaCreditoniif.Visible = False
        '
        'btnSeleccionarCodigoDebitoniif
        '
        Me.btnSeleccionarCodigoDebitoniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoDebitoniif.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoDebitoniif.Enabled = False
        Me.btnSeleccionarCodigoDebitoniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoDebitoniif.Location = New System.Drawing.Point(667, 19)
        Me.btnSeleccionarCodigoDebitoniif.Name = "btnSeleccionarCodigoDebitoniif"
        Me.btnSeleccionarCodigoDebitoniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoDebitoniif.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoDebitoniif.TabIndex = 23
        Me.btnSeleccionarCodigoDebitoniif.Text = "..."
        Me.btnSeleccionarCodigoDebitoniif.UseVisualStyleBackColor = False
        Me.btnSeleccionarCodigoDebitoniif.Visible = False
        '
        'txtCuentaDebitoniif
        '
        Me.txtCuentaDebitoniif.AcceptsReturn = True
        Me.txtCuentaDebitoniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaDebitoniif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCuentaDebitoniif.Enabled = False
        Me.txtCuentaDebitoniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCuentaDebitoniif.Location = New System.Drawing.Point(698, 21)
        Me.txtCuentaDebitoniif.Name = "txtCuentaDebitoniif"
        Me.txtCuentaDebitoniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCuentaDebitoniif.Size = New System.Drawing.Size(261, 20)
        Me.txtCuentaDebitoniif.TabIndex = 24
        Me.txtCuentaDebitoniif.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(3, 170)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "C Descuento:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "C Costo:"
        '
        'txtcuentadescuentos
        '
        Me.txtcuentadescuentos.AcceptsReturn = True
        Me.txtcuentadescuentos.BackColor = System.Drawing.SystemColors.Control
        Me.txtcuentadescuentos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcuentadescuentos.Enabled = False
        Me.txtcuentadescuentos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcuentadescuentos.Location = New System.Drawing.Point(208, 167)
        Me.txtcuentadescuentos.Name = "txtcuentadescuentos"
        Me.txtcuentadescuentos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcuentadescuentos.Size = New System.Drawing.Size(285, 20)
        Me.txtcuentadescuentos.TabIndex = 18
        '
        'txtcuentacosto
        '
        Me.txtcuentacosto.AcceptsReturn = True
        Me.txtcuentacosto.BackColor = System.Drawing.SystemColors.Control
        Me.txtcuentacosto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcuentacosto.Enabled = False
        Me.txtcuentacosto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcuentacosto.Location = New System.Drawing.Point(208, 137)
        Me.txtcuentacosto.Name = "txtcuentacosto"
        Me.txtcuentacosto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcuentacosto.Size = New System.Drawing.Size(285, 20)
        Me.txtcuentacosto.TabIndex = 17
        '
        'btnSeleccionarCodigodescuentos
        '
        Me.btnSeleccionarCodigodescuentos.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigodescuentos.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigodescuentos.Enabled = False
        Me.btnSeleccionarCodigodescuentos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigodescuentos.Location = New System.Drawing.Point(177, 163)
        Me.btnSeleccionarCodigodescuentos.Name = "btnSeleccionarCodigodescuentos"
        Me.btnSeleccionarCodigodescuentos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigodescuentos.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigodescuentos.TabIndex = 16
        Me.btnSeleccionarCodigodescuentos.Text = "..."
        Me.btnSeleccionarCodigodescuentos.UseVisualStyleBackColor = False
        '
        'btnSeleccionarCodigocosto
        '
        Me.btnSeleccionarCodigocosto.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigocosto.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigocosto.Enabled = False
        Me.btnSeleccionarCodigocosto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigocosto.Location = New System.Drawing.Point(177, 131)
        Me.btnSeleccionarCodigocosto.Name = "btnSeleccionarCodigocosto"
        Me.btnSeleccionarCodigocosto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigocosto.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigocosto.TabIndex = 15
        Me.btnSeleccionarCodigocosto.Text = "..."
        Me.btnSeleccionarCodigocosto.UseVisualStyleBackColor = False
        '
        'txtcodigodescuentos
        '
        Me.txtcodigodescuentos.BackColor = System.Drawing.SystemColors.Control
        Me.txtcodigodescuentos.Enabled = False
        Me.txtcodigodescuentos.Location = New System.Drawing.Point(76, 167)
        Me.txtcodigodescuentos.MaxLength = 20
        Me.txtcodigodescuentos.Name = "txtcodigodescuentos"
        Me.txtcodigodescuentos.Size = New System.Drawing.Size(97, 20)
        Me.txtcodigodescuentos.SyS.AutoTab = False
        Me.txtcodigodescuentos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcodigodescuentos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcodigodescuentos.SyS.FormatText = Nothing
        Me.txtcodigodescuentos.SyS.MaxValue = 0.0R
        Me.txtcodigodescuentos.SyS.MinValue = 0.0R
        Me.txtcodigodescuentos.TabIndex = 14
        Me.txtcodigodescuentos.Text = "530535"
        Me.ToolTip1.SetToolTip(Me.txtcodigodescuentos, "530535")
        '
        'txtcodigocosto
        '
        Me.txtcodigocosto.BackColor = System.Drawing.SystemColors.Control
        Me.txtcodigocosto.Enabled = False
        Me.txtcodigocosto.Location = New System.Drawing.Point(76, 135)
        Me.txtcodigocosto.MaxLength = 20
        Me.txtcodigocosto.Name = "txtcodigocosto"
        Me.txtcodigocosto.Size = New System.Drawing.Size(97, 20)
        Me.txtcodigocosto.SyS.AutoTab = False
        Me.txtcodigocosto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcodigocosto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcodigocosto.SyS.FormatText = Nothing
        Me.txtcodigocosto.SyS.MaxValue = 0.0R
        Me.txtcodigocosto.SyS.MinValue = 0.0R
        Me.txtcodigocosto.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtcodigocosto, "6135")
        '
        'txtCodigoIVA
        '
        Me.txtCodigoIVA.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoIVA.Enabled = False
        Me.txtCodigoIVA.Location = New System.Drawing.Point(76, 76)
        Me.txtCodigoIVA.MaxLength = 20
        Me.txtCodigoIVA.Name = "txtCodigoIVA"
        Me.txtCodigoIVA.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigoIVA.SyS.AutoTab = False
        Me.txtCodigoIVA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoIVA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoIVA.SyS.FormatText = Nothing
        Me.txtCodigoIVA.SyS.MaxValue = 0.0R
        Me.txtCodigoIVA.SyS.MinValue = 0.0R
        Me.txtCodigoIVA.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtCodigoIVA, "240801")
        '
        'btnSeleccionarCodigoIVA
        '
        Me.btnSeleccionarCodigoIVA.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoIVA.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoIVA.Enabled = False
        Me.btnSeleccionarCodigoIVA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoIVA.Location = New System.Drawing.Point(177, 76)
        Me.btnSeleccionarCodigoIVA.Name = "btnSeleccionarCodigoIVA"
        Me.btnSeleccionarCodigoIVA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoIVA.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoIVA.TabIndex = 10
        Me.btnSeleccionarCodigoIVA.Text = "..."
        Me.btnSeleccionarCodigoIVA.UseVisualStyleBackColor = False
        '
        'txtCuentaIVA
        '
        Me.txtCuentaIVA.AcceptsReturn = True
        Me.txtCuentaIVA.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaIVA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCuentaIVA.Enabled = False
        Me.txtCuentaIVA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCuentaIVA.Location = New System.Drawing.Point(208, 76)
        Me.txtCuentaIVA.Name = "txtCuentaIVA"
        Me.txtCuentaIVA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCuentaIVA.Size = New System.Drawing.Size(285, 20)
        Me.txtCuentaIVA.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "IVA:"
        '
        'txtCodigoCredito
        '
        Me.txtCodigoCredito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoCredito.Enabled = False
        Me.txtCodigoCredito.Location = New System.Drawing.Point(76, 48)
        Me.txtCodigoCredito.MaxLength = 20
        Me.txtCodigoCredito.Name = "txtCodigoCredito"
        Me.txtCodigoCredito.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigoCredito.SyS.AutoTab = False
        Me.txtCodigoCredito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCredito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCredito.SyS.FormatText = Nothing
        Me.txtCodigoCredito.SyS.MaxValue = 0.0R
        Me.txtCodigoCredito.SyS.MinValue = 0.0R
        Me.txtCodigoCredito.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtCodigoCredito, "4135")
        '
        'txtCodigoDebito
        '
        Me.txtCodigoDebito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoDebito.Enabled = False
        Me.txtCodigoDebito.Location = New System.Drawing.Point(76, 21)
        Me.txtCodigoDebito.MaxLength = 20
        Me.txtCodigoDebito.Name = "txtCodigoDebito"
        Me.txtCodigoDebito.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigoDebito.SyS.AutoTab = False
        Me.txtCodigoDebito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebito.SyS.FormatText = Nothing
        Me.txtCodigoDebito.SyS.MaxValue = 0.0R
        Me.txtCodigoDebito.SyS.MinValue = 0.0R
        Me.txtCodigoDebito.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCodigoDebito, "110505 o 130505")
        '
        'btnSeleccionarCodigoCredito
        '
        Me.btnSeleccionarCodigoCredito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoCredito.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoCredito.Enabled = False
        Me.btnSeleccionarCodigoCredito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoCredito.Location = New System.Drawing.Point(177, 47)
        Me.btnSeleccionarCodigoCredito.Name = "btnSeleccionarCodigoCredito"
        Me.btnSeleccionarCodigoCredito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoCredito.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoCredito.TabIndex = 6
        Me.btnSeleccionarCodigoCredito.Text = "..."
        Me.btnSeleccionarCodigoCredito.UseVisualStyleBackColor = False
        '
        'txtCuentaCredito
        '
        Me.txtCuentaCredito.AcceptsReturn = True
        Me.txtCuentaCredito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaCredito.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCuentaCredito.Enabled = False
        Me.txtCuentaCredito.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCuentaCredito.Location = New System.Drawing.Point(208, 48)
        Me.txtCuentaCredito.Name = "txtCuentaCredito"
        Me.txtCuentaCredito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCuentaCredito.Size = New System.Drawing.Size(285, 20)
        Me.txtCuentaCredito.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "C. Crédito:"
        '
        'btnSeleccionarCodigoDebito
        '
        Me.btnSeleccionarCodigoDebito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoDebito.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoDebito.Enabled = False
        Me.btnSeleccionarCodigoDebito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoDebito.Location = New System.Drawing.Point(177, 19)
        Me.btnSeleccionarCodigoDebito.Name = "btnSeleccionarCodigoDebito"
        Me.btnSeleccionarCodigoDebito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoDebito.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoDebito.TabIndex = 2
        Me.btnSeleccionarCodigoDebito.Text = "..."
        Me.btnSeleccionarCodigoDebito.UseVisualStyleBackColor = False
        '
        'txtCuentaDebito
        '
        Me.txtCuentaDebito.AcceptsReturn = True
        Me.txtCuentaDebito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaDebito.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCuentaDebito.Enabled = False
        Me.txtCuentaDebito.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCuentaDebito.Location = New System.Drawing.Point(208, 21)
        Me.txtCuentaDebito.Name = "txtCuentaDebito"
        Me.txtCuentaDebito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCuentaDebito.Size = New System.Drawing.Size(285, 20)
        Me.txtCuentaDebito.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "C. Debito:"
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(795, 79)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 26)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseCompatibleTextRendering = True
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'btnAsignar
        '
        Me.btnAsignar.Enabled = False
        Me.btnAsignar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAsignar.Location = New System.Drawing.Point(490, 382)
        Me.btnAsignar.Name = "btnAsignar"
        Me.btnAsignar.Size = New System.Drawing.Size(88, 26)
        Me.btnAsignar.TabIndex = 12
        Me.btnAsignar.Text = "&Asignar"
        Me.btnAsignar.UseCompatibleTextRendering = True
        Me.btnAsignar.UseVisualStyleBackColor = True
        '
        'dgvArticulo
        '
        Me.dgvArticulo.AllowUserToAddRows = False
        Me.dgvArticulo.AllowUserToDeleteRows = False
        Me.dgvArticulo.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvArticulo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvArticulo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvArticulo.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvArticulo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_registro, Me.cod_articulo, Me.nom_articulo, Me.debito_codigo, Me.debito_cuenta, Me.debito_codigo_niif, Me.debito_cuenta_niif, Me.credito_codigo, Me.credito_cuenta, Me.credito_codigo_niif, Me.credito_cuenta_niif, Me.codigo_cuenta_iva, Me.nombre_cuenta_iva, Me.codigo_cuenta_ica, Me.nombre_cuenta_ica, Me.codigo_cuenta_iva_niif, Me.nombre_cuenta_iva_niif, Me.codigo_utilidad, Me.nombre_cuenta_utilidad, Me.codigo_descuento, Me.nombre_cuenta_descuento, Me.codigo_cuenta_descuento_niif, Me.nombre_cuenta_descuento_niif, Me.codigo_cuenta_costo, Me.nombre_cuenta_costo, Me.codigo_cuenta_costo_niif, Me.nombre_cuenta_costo_niif})
        Me.dgvArticulo.Location = New System.Drawing.Point(-1, 423)
        Me.dgvArticulo.Name = "dgvArticulo"
        Me.dgvArticulo.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArticulo.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvArticulo.RowHeadersWidth = 24
        Me.dgvArticulo.RowTemplate.Height = 18
        Me.dgvArticulo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArticulo.Size = New System.Drawing.Size(1044, 127)
        Me.dgvArticulo.TabIndex = 0
        '
        'ide_registro
        '
        Me.ide_registro.DataPropertyName = "ide_registro"
        Me.ide_registro.HeaderText = "Registro"
        Me.ide_registro.Name = "ide_registro"
        Me.ide_registro.ReadOnly = True
        '
        'cod_articulo
        '
        Me.cod_articulo.DataPropertyName = "cod_articulo"
        Me.cod_articulo.HeaderText = "Código"
        Me.cod_articulo.Name = "cod_articulo"
        Me.cod_articulo.ReadOnly = True
        '
        'nom_articulo
        '
        Me.nom_articulo.DataPropertyName = "nom_articulo"
        Me.nom_articulo.HeaderText = "Artículo"
        Me.nom_articulo.Name = "nom_articulo"
        Me.nom_articulo.ReadOnly = True
        Me.nom_articulo.Width = 250
        '
        'debito_codigo
        '
        Me.debito_codigo.DataPropertyName = "debito_codigo"
        Me.debito_codigo.HeaderText = "Código debito"
        Me.debito_codigo.Name = "debito_codigo"
        Me.debito_codigo.ReadOnly = True
        '
        'debito_cuenta
        '
        Me.debito_cuenta.DataPropertyName = "debito_cuenta"
        Me.debito_cuenta.HeaderText = "Cuenta debito"
        Me.debito_cuenta.Name = "debito_cuenta"
        Me.debito_cuenta.ReadOnly = True
        '
        'debito_codigo_niif
        '
        Me.debito_codigo_niif.DataPropertyName = "debito_codigo_niif"
        Me.debito_codigo_niif.HeaderText = "Codigo debito NIIF"
        Me.debito_codigo_niif.Name = "debito_codigo_niif"
        Me.debito_codigo_niif.ReadOnly = True
        Me.debito_codigo_niif.Visible = False
        '
        'debito_cuenta_niif
        '
        Me.debito_cuenta_niif.DataPropertyName = "debito_cuenta_niif"
        Me.debito_cuenta_niif.HeaderText = "Ceunta debito NIIF"
        Me.debito_cuenta_niif.Name = "debito_cuenta_niif"
        Me.debito_cuenta_niif.ReadOnly = True
        Me.debito_cuenta_niif.Visible = False
        '
        'credito_codigo
        '
        Me.credito_codigo.DataPropertyName = "credito_codigo"
        Me.credito_codigo.HeaderText = "Código crédito"
        Me.credito_codigo.Name = "credito_codigo"
        Me.credito_codigo.ReadOnly = True
        '
        'credito_cuenta
        '
        Me.credito_cuenta.DataPropertyName = "credito_cuenta"
        Me.credito_cuenta.HeaderText = "Cuenta crédito"
        Me.credito_cuenta.Name = "credito_cuenta"
        Me.credito_cuenta.ReadOnly = True
        '
        'credito_codigo_niif
        '
        Me.credito_codigo_niif.DataPropertyName = "credito_codigo_niif"
        Me.credito_codigo_niif.HeaderText = "Codigo credito NIIF"
        Me.credito_codigo_niif.Name = "credito_codigo_niif"
        Me.credito_codigo_niif.ReadOnly = True
        Me.credito_codigo_niif.Visible = False
        '
        'credito_cuenta_niif
        '
        Me.credito_cuenta_niif.DataPropertyName = "credito_cuenta_niif"
        Me.credito_cuenta_niif.HeaderText = "Cuenta credito NIIF"
        Me.credito_cuenta_niif.Name = "credito_cuenta_niif"
        Me.credito_cuenta_niif.ReadOnly = True
        Me.credito_cuenta_niif.Visible = False
        '
        'codigo_cuenta_iva
        '
        Me.codigo_cuenta_iva.DataPropertyName = "codigo_cuenta_iva"
        Me.codigo_cuenta_iva.HeaderText = "Código cuenta IVA"
        Me.codigo_cuenta_iva.Name = "codigo_cuenta_iva"
        Me.codigo_cuenta_iva.ReadOnly = True
        '
        'nombre_cuenta_iva
        '
        Me.nombre_cuenta_iva.DataPropertyName = "nombre_cuenta_iva"
        Me.nombre_cuenta_iva.HeaderText = "Nombre cuenta IVA"
        Me.nombre_cuenta_iva.Name = "nombre_cuenta_iva"
        Me.nombre_cuenta_iva.ReadOnly = True
        '
        'codigo_cuenta_ica
        '
        Me.codigo_cuenta_ica.DataPropertyName = "codigo_cuenta_ica"
        Me.codigo_cuenta_ica.HeaderText = "codigo_cuenta_ica"
        Me.codigo_cuenta_ica.Name = "codigo_cuenta_ica"
        Me.codigo_cuenta_ica.ReadOnly = True
        '
        'nombre_cuenta_ica
        '
        Me.nombre_cuenta_ica.DataPropertyName = "nombre_cuenta_ica"
        Me.nombre_cuenta_ica.HeaderText = "nombre_cuenta_ica"
        Me.nombre_cuenta_ica.Name = "nombre_cuenta_ica"
        Me.nombre_cuenta_ica.ReadOnly = True
        '
        'codigo_cuenta_iva_niif
        '
        Me.codigo_cuenta_iva_niif.DataPropertyName = "codigo_cuenta_iva_niif"
        Me.codigo_cuenta_iva_niif.HeaderText = "Codigo cuenta iva NIIF"
        Me.codigo_cuenta_iva_niif.Name = "codigo_cuenta_iva_niif"
        Me.codigo_cuenta_iva_niif.ReadOnly = True
        Me.codigo_cuenta_iva_niif.Visible = False
        '
        'nombre_cuenta_iva_niif
        '
        Me.nombre_cuenta_iva_niif.DataPropertyName = "nombre_cuenta_iva_niif"
        Me.nombre_cuenta_iva_niif.HeaderText = "Cuenta IVA NIIF"
        Me.nombre_cuenta_iva_niif.Name = "nombre_cuenta_iva_niif"
        Me.nombre_cuenta_iva_niif.ReadOnly = True
        Me.nombre_cuenta_iva_niif.Visible = False
        '
        'codigo_utilidad
        '
        Me.codigo_utilidad.HeaderText = "Codigo utilidad"
        Me.codigo_utilidad.Name = "codigo_utilidad"
        Me.codigo_utilidad.ReadOnly = True
        '
        'nombre_cuenta_utilidad
        '
        Me.nombre_cuenta_utilidad.HeaderText = "Nombre Cuenta Utilidad"
        Me.nombre_cuenta_utilidad.Name = "nombre_cuenta_utilidad"
        Me.nombre_cuenta_utilidad.ReadOnly = True
        '
        'codigo_descuento
        '
        Me.codigo_descuento.DataPropertyName = "codigo_cuenta_desc"
        Me.codigo_descuento.HeaderText = "Codigo Descuento"
        Me.codigo_descuento.Name = "codigo_descuento"
        Me.codigo_descuento.ReadOnly = True
        '
        'nombre_cuenta_descuento
        '
        Me.nombre_cuenta_descuento.DataPropertyName = "nombre_cuenta_desc"
        Me.nombre_cuenta_descuento.HeaderText = "Nombre Cuenta Descuento"
        Me.nombre_cuenta_descuento.Name = "nombre_cuenta_descuento"
        Me.nombre_cuenta_descuento.ReadOnly = True
        '
        'codigo_cuenta_descuento_niif
        '
        Me.codigo_cuenta_descuento_niif.DataPropertyName = "codigo_cuenta_desc_niif"
        Me.codigo_cuenta_descuento_niif.HeaderText = "Codigo Descuento NIIF"
        Me.codigo_cuenta_descuento_niif.Name = "codigo_cuenta_descuento_niif"
        Me.codigo_cuenta_descuento_niif.ReadOnly = True
        Me.codigo_cuenta_descuento_niif.Visible = False
        '
        'nombre_cuenta_descuento_niif
        '
        Me.nombre_cuenta_descuento_niif.DataPropertyName = "nombre_cuenta_desc_niif"
        Me.nombre_cuenta_descuento_niif.HeaderText = "Nombre Cuenta Descuento NIIF"
        Me.nombre_cuenta_descuento_niif.Name = "nombre_cuenta_descuento_niif"
        Me.nombre_cuenta_descuento_niif.ReadOnly = True
        Me.nombre_cuenta_descuento_niif.Visible = False
        '
        'codigo_cuenta_costo
        '
        Me.codigo_cuenta_costo.DataPropertyName = "codigo_cuenta_costo"
        Me.codigo_cuenta_costo.HeaderText = "codigo_costo"
        Me.codigo_cuenta_costo.Name = "codigo_cuenta_costo"
        Me.codigo_cuenta_costo.ReadOnly = True
        '
        'nombre_cuenta_costo
        '
        Me.nombre_cuenta_costo.DataPropertyName = "nombre_cuenta_costo"
        Me.nombre_cuenta_costo.HeaderText = "cuenta_costo"
        Me.nombre_cuenta_costo.Name = "nombre_cuenta_costo"
        Me.nombre_cuenta_costo.ReadOnly = True
        '
        'codigo_cuenta_costo_niif
        '
        Me.codigo_cuenta_costo_niif.DataPropertyName = "codigo__cuenta_costo_niif"
        Me.codigo_cuenta_costo_niif.HeaderText = "Codigo Cuenta Costo NIIF"
        Me.codigo_cuenta_costo_niif.Name = "codigo_cuenta_costo_niif"
        Me.codigo_cuenta_costo_niif.ReadOnly = True
        Me.codigo_cuenta_costo_niif.Visible = False
        '
        'nombre_cuenta_costo_niif
        '
        Me.nombre_cuenta_costo_niif.DataPropertyName = "nombre_cuenta_costo_niif"
        Me.nombre_cuenta_costo_niif.HeaderText = "Nombre cuenta costo NIIF"
        Me.nombre_cuenta_costo_niif.Name = "nombre_cuenta_costo_niif"
        Me.nombre_cuenta_costo_niif.ReadOnly = True
        Me.nombre_cuenta_costo_niif.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(574, 24)
        Me.MainMenu1.TabIndex = 5
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCerrar, Me.ToolStripMenuItem2, Me.tsmGuardar, Me.ToolStripMenuItem1, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmCerrar
        '
        Me.tsmCerrar.Name = "tsmCerrar"
        Me.tsmCerrar.Size = New System.Drawing.Size(158, 22)
        Me.tsmCerrar.Text = "&Cerrar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(155, 6)
        '
        'tsmGuardar
        '
        Me.tsmGuardar.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsmGuardar.Name = "tsmGuardar"
        Me.tsmGuardar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmGuardar.Size = New System.Drawing.Size(158, 22)
        Me.tsmGuardar.Text = "&Guardar"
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
        'frmArticuloTipoEgresoContabilidad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1043, 596)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.dgvArticulo)
        Me.Name = "frmArticuloTipoEgresoContabilidad"
        Me.Text = "Enlace de artículos con tipo de egreso - contabilidad"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvArticulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
