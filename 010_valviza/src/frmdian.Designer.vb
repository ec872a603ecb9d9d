Partial Class frmdian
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmdian))
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtBuscar_1 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_0 = New SySObjects.SySRadioButton()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.num_factura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.archivodian = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.enviodian = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.firmar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.pdf = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Aprobado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Num_Carne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fec_Solicitud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ide_Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_Coordinador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fec_Expedicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvsoporte = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvpos = New System.Windows.Forms.DataGridView()
        Me.num_facturap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.archivodianp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_clientep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.enviodianp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.firmarp = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.pdf1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvdocs = New System.Windows.Forms.DataGridView()
        Me.num_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cargo_elabora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vlr_doc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.des_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_orden_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.firmars = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.PDFS = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cboPeriodo = New SySObjects.SySComboBox()
        Me.dgvNomina = New System.Windows.Forms.DataGridView()
        Me.enviodiann = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.eliminar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ide_nomina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.consecutivon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cune = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_tern = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_salario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dia_trabajados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bas_devengado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgvsoporte.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvpos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvdocs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvNomina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(468, 30)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 24)
        Me.btnBuscar.TabIndex = 5
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'grp
        '
        Me.grp.Controls.Add(Me.txtCodigo)
        Me.grp.Controls.Add(Me.txtNombre)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(33, 3)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(571, 85)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(140, 52)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(320, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0.0R
        Me.txtCodigo.SyS.MinValue = 0.0R
        Me.txtCodigo.TabIndex = 6
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(140, 24)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(320, 20)
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0.0R
        Me.txtNombre.SyS.MinValue = 0.0R
        Me.txtNombre.TabIndex = 1
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtBuscar_1)
        Me.panel2.Controls.Add(Me.rbtBuscar_0)
        Me.panel2.Location = New System.Drawing.Point(4, 19)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(132, 53)
        Me.panel2.TabIndex = 0
        '
        'rbtBuscar_1
        '
        Me.rbtBuscar_1.AutoSize = True
        Me.rbtBuscar_1.Location = New System.Drawing.Point(16, 32)
        Me.rbtBuscar_1.Name = "rbtBuscar_1"
        Me.rbtBuscar_1.Size = New System.Drawing.Size(78, 17)
        Me.rbtBuscar_1.SyS.AutoTab = True
        Me.rbtBuscar_1.TabIndex = 1
        Me.rbtBuscar_1.Text = "&No Factura"
        Me.rbtBuscar_1.UseVisualStyleBackColor = True
        '
        'rbtBuscar_0
        '
        Me.rbtBuscar_0.AutoSize = True
        Me.rbtBuscar_0.Checked = True
        Me.rbtBuscar_0.Location = New System.Drawing.Point(15, 6)
        Me.rbtBuscar_0.Name = "rbtBuscar_0"
        Me.rbtBuscar_0.Size = New System.Drawing.Size(95, 17)
        Me.rbtBuscar_0.SyS.AutoTab = True
        Me.rbtBuscar_0.TabIndex = 0
        Me.rbtBuscar_0.TabStop = True
        Me.rbtBuscar_0.Text = "&Nombre Ciente"
        Me.rbtBuscar_0.UseVisualStyleBackColor = True
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(623, 24)
        Me.MainMenu1.TabIndex = 11
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep1, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmBuscar, Me.tsmSep4, Me.tsmImprimir, Me.tsmSep5, Me.tsmSalir})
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
        Me.tsmNuevo.Text = "&Nuevo"
        '
        'tsmSep1
        '
        Me.tsmSep1.Name = "tsmSep1"
        Me.tsmSep1.Size = New System.Drawing.Size(176, 6)
        '
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmModificar.Size = New System.Drawing.Size(179, 22)
        Me.tsmModificar.Text = "&Modificar..."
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
        Me.tsmBuscar.Text = "&Buscar"
        '
        'tsmSep4
        '
        Me.tsmSep4.Name = "tsmSep4"
        Me.tsmSep4.Size = New System.Drawing.Size(176, 6)
        Me.tsmSep4.Visible = False
        '
        'tsmImprimir
        '
        Me.tsmImprimir.Name = "tsmImprimir"
        Me.tsmImprimir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmImprimir.Size = New System.Drawing.Size(179, 22)
        Me.tsmImprimir.Text = "Im&primir"
        Me.tsmImprimir.Visible = False
        '
        'tsmSep5
        '
        Me.tsmSep5.Name = "tsmSep5"
        Me.tsmSep5.Size = New System.Drawing.Size(176, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(179, 22)
        Me.tsmSalir.Text = "Salir"
        '
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToAddRows = False
        Me.dgvDatos.AllowUserToDeleteRows = False
        Me.dgvDatos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDatos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDatos.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvDatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.num_factura, Me.archivodian, Me.nom_cliente, Me.enviodian, Me.firmar, Me.pdf})
        Me.dgvDatos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDatos.Location = New System.Drawing.Point(3, 3)
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.RowHeadersWidth = 24
        Me.dgvDatos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvDatos.RowTemplate.Height = 18
        Me.dgvDatos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDatos.Size = New System.Drawing.Size(1346, 293)
        Me.dgvDatos.TabIndex = 1
        '
        'num_factura
        '
        Me.num_factura.HeaderText = "No Factura"
        Me.num_factura.Name = "num_factura"
        Me.num_factura.ReadOnly = True
        Me.num_factura.Width = 90
        '
        'archivodian
        '
        Me.archivodian.HeaderText = "Archivodian"
        Me.archivodian.Name = "archivodian"
        Me.archivodian.ReadOnly = True
        Me.archivodian.Width = 250
        '
        'nom_cliente
        '
        Me.nom_cliente.HeaderText = "Nombre Cliente"
        Me.nom_cliente.Name = "nom_cliente"
        Me.nom_cliente.ReadOnly = True
        Me.nom_cliente.Width = 300
        '
        'enviodian
        '
        Me.enviodian.HeaderText = "Envio Dian"
        Me.enviodian.Name = "enviodian"
        Me.enviodian.ReadOnly = True
        Me.enviodian.Width = 70
        '
        'firmar
        '
        Me.firmar.HeaderText = "Firmar"
        Me.firmar.Name = "firmar"
        Me.firmar.Text = "..."
        Me.firmar.Width = 40
        '
        'pdf
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pdf.DefaultCellStyle = DataGridViewCellStyle2
        Me.pdf.HeaderText = "PDF"
        Me.pdf.Name = "pdf"
        Me.pdf.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pdf.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.pdf.Text = "..."
        Me.pdf.Width = 40
        '
        'Aprobado
        '
        Me.Aprobado.HeaderText = "Elaborar"
        Me.Aprobado.Name = "Aprobado"
        Me.Aprobado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Aprobado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Aprobado.Width = 60
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "num_registro"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Número"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "fec_registro"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn2.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "num_historia"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nº Historia"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 70
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "nom_animal"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn4.HeaderText = "Nombre Animal"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 150
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "nom_especie"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn5.HeaderText = "Especie"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 150
        '
        'Num_Carne
        '
        Me.Num_Carne.HeaderText = "Nº Carné"
        Me.Num_Carne.Name = "Num_Carne"
        Me.Num_Carne.ReadOnly = True
        Me.Num_Carne.Width = 70
        '
        'Fec_Solicitud
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Fec_Solicitud.DefaultCellStyle = DataGridViewCellStyle7
        Me.Fec_Solicitud.HeaderText = "Fec.Solicitud"
        Me.Fec_Solicitud.Name = "Fec_Solicitud"
        Me.Fec_Solicitud.ReadOnly = True
        Me.Fec_Solicitud.Width = 80
        '
        'Ide_Usuario
        '
        Me.Ide_Usuario.HeaderText = "Identificación"
        Me.Ide_Usuario.Name = "Ide_Usuario"
        Me.Ide_Usuario.ReadOnly = True
        '
        'Usuario
        '
        Me.Usuario.HeaderText = "Usuario"
        Me.Usuario.Name = "Usuario"
        Me.Usuario.ReadOnly = True
        Me.Usuario.Width = 250
        '
        'nom_Coordinador
        '
        Me.nom_Coordinador.HeaderText = "Coordinador"
        Me.nom_Coordinador.Name = "nom_Coordinador"
        Me.nom_Coordinador.ReadOnly = True
        Me.nom_Coordinador.Width = 250
        '
        'Fec_Expedicion
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Fec_Expedicion.DefaultCellStyle = DataGridViewCellStyle8
        Me.Fec_Expedicion.HeaderText = "Expedido"
        Me.Fec_Expedicion.Name = "Fec_Expedicion"
        Me.Fec_Expedicion.ReadOnly = True
        Me.Fec_Expedicion.Width = 70
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "nom_raza"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn6.HeaderText = "Raza"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 150
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "sex_animal"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn7.HeaderText = "Sexo"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 40
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "pes_animal"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Peso"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "nom_color"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Color"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "ide_propietario"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Ide Propietario"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "nom_propietario"
        Me.DataGridViewTextBoxColumn11.HeaderText = "Propietario"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 150
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "dir_propietario"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Dirección"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 150
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "nom_barrio_vereda"
        Me.DataGridViewTextBoxColumn13.HeaderText = "Barrio - Vereda"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 150
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "tel_propietario"
        Me.DataGridViewTextBoxColumn14.HeaderText = "Teléfono"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 70
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "est_sanitario"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Observaciones"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 250
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "mot_visita"
        Me.DataGridViewTextBoxColumn16.HeaderText = "Motivo Visita"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 250
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "obs_visita"
        Me.DataGridViewTextBoxColumn17.HeaderText = "Observaciones"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 250
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "nom_recibe_visita"
        Me.DataGridViewTextBoxColumn18.HeaderText = "Nombre Recibe"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Width = 200
        '
        'dgvsoporte
        '
        Me.dgvsoporte.Controls.Add(Me.TabPage1)
        Me.dgvsoporte.Controls.Add(Me.TabPage2)
        Me.dgvsoporte.Controls.Add(Me.TabPage3)
        Me.dgvsoporte.Controls.Add(Me.TabPage4)
        Me.dgvsoporte.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvsoporte.Location = New System.Drawing.Point(0, 101)
        Me.dgvsoporte.Name = "dgvsoporte"
        Me.dgvsoporte.SelectedIndex = 0
        Me.dgvsoporte.Size = New System.Drawing.Size(1360, 325)
        Me.dgvsoporte.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvDatos)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1352, 299)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Factura Electonica"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvpos)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1352, 299)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Factura POS"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvpos
        '
        Me.dgvpos.AllowUserToAddRows = False
        Me.dgvpos.AllowUserToDeleteRows = False
        Me.dgvpos.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        Me.dgvpos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvpos.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvpos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvpos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.num_facturap, Me.archivodianp, Me.nom_clientep, Me.enviodianp, Me.firmarp, Me.pdf1})
        Me.dgvpos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvpos.Location = New System.Drawing.Point(3, 3)
        Me.dgvpos.Name = "dgvpos"
        Me.dgvpos.RowHeadersWidth = 24
        Me.dgvpos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvpos.RowTemplate.Height = 18
        Me.dgvpos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvpos.Size = New System.Drawing.Size(1346, 293)
        Me.dgvpos.TabIndex = 2
        '
        'num_facturap
        '
        Me.num_facturap.HeaderText = "No Factura"
        Me.num_facturap.Name = "num_facturap"
        Me.num_facturap.ReadOnly = True
        Me.num_facturap.Width = 90
        '
        'archivodianp
        '
        Me.archivodianp.HeaderText = "Archivodian"
        Me.archivodianp.Name = "archivodianp"
        Me.archivodianp.ReadOnly = True
        Me.archivodianp.Width = 250
        '
        'nom_clientep
        '
        Me.nom_clientep.HeaderText = "Nombre Cliente"
        Me.nom_clientep.Name = "nom_clientep"
        Me.nom_clientep.ReadOnly = True
        Me.nom_clientep.Width = 300
        '
        'enviodianp
        '
        Me.enviodianp.HeaderText = "Envio Dian"
        Me.enviodianp.Name = "enviodianp"
        Me.enviodianp.ReadOnly = True
        Me.enviodianp.Width = 70
        '
        'firmarp
        '
        Me.firmarp.HeaderText = "Firmar"
        Me.firmarp.Name = "firmarp"
        Me.firmarp.Text = "..."
        Me.firmarp.Width = 40
        '
        'pdf1
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pdf1.DefaultCellStyle = DataGridViewCellStyle12
        Me.pdf1.HeaderText = "PDF"
        Me.pdf1.Name = "pdf1"
        Me.pdf1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pdf1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.pdf1.Text = "..."
        Me.pdf1.Width = 40
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvdocs)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1352, 299)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Documento Soporte"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvdocs
        '
        Me.dgvdocs.AllowUserToAddRows = False
        Me.dgvdocs.AllowUserToDeleteRows = False
        Me.dgvdocs.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        Me.dgvdocs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvdocs.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvdocs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvdocs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.num_enc, Me.cargo_elabora, Me.cod_ter, Me.vlr_doc, Me.des_enc, Me.num_orden_ingreso, Me.firmars, Me.PDFS})
        Me.dgvdocs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvdocs.Location = New System.Drawing.Point(3, 3)
        Me.dgvdocs.Name = "dgvdocs"
        Me.dgvdocs.RowHeadersWidth = 24
        Me.dgvdocs.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvdocs.RowTemplate.Height = 18
        Me.dgvdocs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvdocs.Size = New System.Drawing.Size(1346, 293)
        Me.dgvdocs.TabIndex = 3
        '
        'num_enc
        '
        Me.num_enc.HeaderText = "No Comprobante E"
        Me.num_enc.Name = "num_enc"
        Me.num_enc.ReadOnly = True
        Me.num_enc.Width = 120
        '
        'cargo_elabora
        '
        Me.cargo_elabora.HeaderText = "No DIAN"
        Me.cargo_elabora.Name = "cargo_elabora"
        '
        'cod_ter
        '
        Me.cod_ter.HeaderText = "Codigo Tercero"
        Me.cod_ter.Name = "cod_ter"
        '
        'vlr_doc
        '
        Me.vlr_doc.HeaderText = "Valor"
        Me.vlr_doc.Name = "vlr_doc"
        Me.vlr_doc.ReadOnly = True
        '
        'des_enc
        '
        Me.des_enc.HeaderText = "Detalle"
        Me.des_enc.Name = "des_enc"
        Me.des_enc.ReadOnly = True
        Me.des_enc.Width = 600
        '
        'num_orden_ingreso
        '
        Me.num_orden_ingreso.HeaderText = "Envio Dian"
        Me.num_orden_ingreso.Name = "num_orden_ingreso"
        Me.num_orden_ingreso.ReadOnly = True
        Me.num_orden_ingreso.Width = 70
        '
        'firmars
        '
        Me.firmars.HeaderText = "Firmar"
        Me.firmars.Name = "firmars"
        Me.firmars.Text = "..."
        Me.firmars.Width = 40
        '
        'PDFS
        '
        Me.PDFS.HeaderText = "PDF"
        Me.PDFS.Name = "PDFS"
        Me.PDFS.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PDFS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.PDFS.Width = 40
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.TabPage4.Controls.Add(Me.Button1)
        Me.TabPage4.Controls.Add(Me.cboPeriodo)
        Me.TabPage4.Controls.Add(Me.dgvNomina)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1352, 299)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Nomina Electronica"
        '
        'Button1
        '
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(284, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 28)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "&Buscar"
        '
        'cboPeriodo
        '
        Me.cboPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriodo.FormattingEnabled = True
        Me.cboPeriodo.Location = New System.Drawing.Point(3, 5)
        Me.cboPeriodo.Name = "cboPeriodo"
        Me.cboPeriodo.Size = New System.Drawing.Size(220, 21)
        Me.cboPeriodo.SyS.AllowNullValue = False
        Me.cboPeriodo.SyS.AutoTab = True
        Me.cboPeriodo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPeriodo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPeriodo.TabIndex = 10
        '
        'dgvNomina
        '
        Me.dgvNomina.AllowUserToAddRows = False
        Me.dgvNomina.AllowUserToDeleteRows = False
        Me.dgvNomina.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        Me.dgvNomina.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvNomina.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvNomina.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.enviodiann, Me.eliminar, Me.ide_nomina, Me.consecutivon, Me.cune, Me.cod_tern, Me.nit_ter, Me.nom_ter, Me.val_salario, Me.dia_trabajados, Me.bas_devengado})
        Me.dgvNomina.Location = New System.Drawing.Point(3, 32)
        Me.dgvNomina.Name = "dgvNomina"
        Me.dgvNomina.ReadOnly = True
        Me.dgvNomina.RowTemplate.Height = 18
        Me.dgvNomina.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvNomina.Size = New System.Drawing.Size(1341, 408)
        Me.dgvNomina.TabIndex = 9
        '
        'enviodiann
        '
        Me.enviodiann.HeaderText = "Envio Dian"
        Me.enviodiann.Name = "enviodiann"
        Me.enviodiann.ReadOnly = True
        Me.enviodiann.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.enviodiann.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.enviodiann.Width = 50
        '
        'eliminar
        '
        Me.eliminar.HeaderText = "Nota E"
        Me.eliminar.Name = "eliminar"
        Me.eliminar.ReadOnly = True
        Me.eliminar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.eliminar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.eliminar.Width = 50
        '
        'ide_nomina
        '
        Me.ide_nomina.HeaderText = "ide_nomina"
        Me.ide_nomina.Name = "ide_nomina"
        Me.ide_nomina.ReadOnly = True
        Me.ide_nomina.Visible = False
        '
        'consecutivon
        '
        Me.consecutivon.HeaderText = "No envio"
        Me.consecutivon.Name = "consecutivon"
        Me.consecutivon.ReadOnly = True
        Me.consecutivon.Width = 60
        '
        'cune
        '
        Me.cune.HeaderText = "Cune"
        Me.cune.Name = "cune"
        Me.cune.ReadOnly = True
        Me.cune.Visible = False
        '
        'cod_tern
        '
        Me.cod_tern.HeaderText = "Codigo"
        Me.cod_tern.Name = "cod_tern"
        Me.cod_tern.ReadOnly = True
        Me.cod_tern.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_tern.Visible = False
        Me.cod_tern.Width = 50
        '
        'nit_ter
        '
        Me.nit_ter.HeaderText = "Identificación"
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        Me.nit_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nit_ter.Width = 80
        '
        'nom_ter
        '
        Me.nom_ter.HeaderText = "Nombre"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_ter.Width = 250
        '
        'val_salario
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N0"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.val_salario.DefaultCellStyle = DataGridViewCellStyle15
        Me.val_salario.HeaderText = "Salario básico"
        Me.val_salario.Name = "val_salario"
        Me.val_salario.ReadOnly = True
        Me.val_salario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dia_trabajados
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dia_trabajados.DefaultCellStyle = DataGridViewCellStyle16
        Me.dia_trabajados.HeaderText = "Dias trabajados"
        Me.dia_trabajados.Name = "dia_trabajados"
        Me.dia_trabajados.ReadOnly = True
        Me.dia_trabajados.Width = 90
        '
        'bas_devengado
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N0"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.bas_devengado.DefaultCellStyle = DataGridViewCellStyle17
        Me.bas_devengado.HeaderText = "Básico devengado"
        Me.bas_devengado.Name = "bas_devengado"
        Me.bas_devengado.ReadOnly = True
        Me.bas_devengado.Width = 120
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(37, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1239, 40)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'frmdian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(1360, 426)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.dgvsoporte)
        Me.Controls.Add(Me.Label2)
        Me.Name = "frmdian"
        Me.Text = "Registro de firma Electronica DIAN"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgvsoporte.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvpos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvdocs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvNomina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
