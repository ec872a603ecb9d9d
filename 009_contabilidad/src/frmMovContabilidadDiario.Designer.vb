<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMovContabilidadDiario
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.mskFecha1 = New SySObjects.SySMaskedTextBox()
        Me.mskFecha0 = New SySObjects.SySMaskedTextBox()
        Me.txtNoComprobante = New SySObjects.SySTextBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtBuscar_0 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_1 = New SySObjects.SySRadioButton()
        Me.dgvMovimiento = New System.Windows.Forms.DataGridView()
        Me.id_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ret_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vlr_doc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_tmc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.des_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.obs_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.debitos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.creditos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.diferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigoniif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuentaniif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcion_detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_encabezado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_tmc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_enc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_costo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblT = New System.Windows.Forms.Label()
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
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvMovimiento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.tlp.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(440, 28)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 24)
        Me.btnBuscar.TabIndex = 4
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'grp
        '
        Me.grp.Controls.Add(Me.mskFecha1)
        Me.grp.Controls.Add(Me.mskFecha0)
        Me.grp.Controls.Add(Me.txtNoComprobante)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(33, 3)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(535, 81)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'mskFecha1
        '
        Me.mskFecha1.BackColor = System.Drawing.SystemColors.Control
        Me.mskFecha1.Enabled = False
        Me.mskFecha1.Location = New System.Drawing.Point(304, 48)
        Me.mskFecha1.Mask = "##/##/####"
        Me.mskFecha1.Name = "mskFecha1"
        Me.mskFecha1.Size = New System.Drawing.Size(124, 20)
        Me.mskFecha1.SyS.AllowNullValue = False
        Me.mskFecha1.SyS.AutoSelect = True
        Me.mskFecha1.SyS.AutoTab = True
        Me.mskFecha1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecha1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecha1.SyS.MaxValue = ""
        Me.mskFecha1.SyS.MinValue = ""
        Me.mskFecha1.SyS.NullValue = ""
        Me.mskFecha1.TabIndex = 3
        '
        'mskFecha0
        '
        Me.mskFecha0.BackColor = System.Drawing.SystemColors.Control
        Me.mskFecha0.Enabled = False
        Me.mskFecha0.Location = New System.Drawing.Point(172, 48)
        Me.mskFecha0.Mask = "##/##/####"
        Me.mskFecha0.Name = "mskFecha0"
        Me.mskFecha0.Size = New System.Drawing.Size(124, 20)
        Me.mskFecha0.SyS.AllowNullValue = False
        Me.mskFecha0.SyS.AutoSelect = True
        Me.mskFecha0.SyS.AutoTab = True
        Me.mskFecha0.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecha0.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecha0.SyS.MaxValue = ""
        Me.mskFecha0.SyS.MinValue = ""
        Me.mskFecha0.SyS.NullValue = ""
        Me.mskFecha0.TabIndex = 2
        '
        'txtNoComprobante
        '
        Me.txtNoComprobante.BackColor = System.Drawing.SystemColors.Window
        Me.txtNoComprobante.Location = New System.Drawing.Point(172, 22)
        Me.txtNoComprobante.Name = "txtNoComprobante"
        Me.txtNoComprobante.Size = New System.Drawing.Size(256, 20)
        Me.txtNoComprobante.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNoComprobante.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNoComprobante.SyS.FormatText = Nothing
        Me.txtNoComprobante.SyS.MaxValue = 0.0R
        Me.txtNoComprobante.SyS.MinValue = 0.0R
        Me.txtNoComprobante.TabIndex = 1
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtBuscar_0)
        Me.panel2.Controls.Add(Me.rbtBuscar_1)
        Me.panel2.Location = New System.Drawing.Point(8, 19)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(152, 53)
        Me.panel2.TabIndex = 0
        '
        'rbtBuscar_0
        '
        Me.rbtBuscar_0.AutoSize = True
        Me.rbtBuscar_0.Checked = True
        Me.rbtBuscar_0.Location = New System.Drawing.Point(15, 4)
        Me.rbtBuscar_0.Name = "rbtBuscar_0"
        Me.rbtBuscar_0.Size = New System.Drawing.Size(108, 17)
        Me.rbtBuscar_0.SyS.AutoTab = True
        Me.rbtBuscar_0.TabIndex = 0
        Me.rbtBuscar_0.TabStop = True
        Me.rbtBuscar_0.Text = "No. Comprobante"
        Me.rbtBuscar_0.UseVisualStyleBackColor = True
        '
        'rbtBuscar_1
        '
        Me.rbtBuscar_1.AutoSize = True
        Me.rbtBuscar_1.Location = New System.Drawing.Point(15, 32)
        Me.rbtBuscar_1.Name = "rbtBuscar_1"
        Me.rbtBuscar_1.Size = New System.Drawing.Size(121, 17)
        Me.rbtBuscar_1.SyS.AutoTab = True
        Me.rbtBuscar_1.TabIndex = 1
        Me.rbtBuscar_1.Text = "Fecha Comprobante"
        Me.rbtBuscar_1.UseVisualStyleBackColor = True
        '
        'dgvMovimiento
        '
        Me.dgvMovimiento.AllowUserToAddRows = False
        Me.dgvMovimiento.AllowUserToDeleteRows = False
        Me.dgvMovimiento.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        Me.dgvMovimiento.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvMovimiento.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvMovimiento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMovimiento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_enc, Me.ret_enc, Me.iva_enc, Me.vlr_doc, Me.num_enc, Me.cod_tmc, Me.fec_enc, Me.des_enc, Me.obs_enc})
        Me.dgvMovimiento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMovimiento.Location = New System.Drawing.Point(3, 3)
        Me.dgvMovimiento.Name = "dgvMovimiento"
        Me.dgvMovimiento.ReadOnly = True
        Me.dgvMovimiento.RowHeadersWidth = 24
        Me.dgvMovimiento.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvMovimiento.RowTemplate.Height = 18
        Me.dgvMovimiento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMovimiento.Size = New System.Drawing.Size(566, 76)
        Me.dgvMovimiento.TabIndex = 1
        '
        'id_enc
        '
        Me.id_enc.DataPropertyName = "id_enc"
        Me.id_enc.HeaderText = "ide_enc"
        Me.id_enc.Name = "id_enc"
        Me.id_enc.ReadOnly = True
        '
        'ret_enc
        '
        Me.ret_enc.DataPropertyName = "ret_enc"
        Me.ret_enc.HeaderText = "ret_enc"
        Me.ret_enc.Name = "ret_enc"
        Me.ret_enc.ReadOnly = True
        '
        'iva_enc
        '
        Me.iva_enc.DataPropertyName = "iva_enc"
        Me.iva_enc.HeaderText = "iva_enc"
        Me.iva_enc.Name = "iva_enc"
        Me.iva_enc.ReadOnly = True
        '
        'vlr_doc
        '
        Me.vlr_doc.DataPropertyName = "vlr_doc"
        Me.vlr_doc.HeaderText = "vlr_doc"
        Me.vlr_doc.Name = "vlr_doc"
        Me.vlr_doc.ReadOnly = True
        '
        'num_enc
        '
        Me.num_enc.DataPropertyName = "num_enc"
        Me.num_enc.HeaderText = "Número"
        Me.num_enc.Name = "num_enc"
        Me.num_enc.ReadOnly = True
        '
        'cod_tmc
        '
        Me.cod_tmc.DataPropertyName = "cod_tmc"
        Me.cod_tmc.HeaderText = "Mov"
        Me.cod_tmc.Name = "cod_tmc"
        Me.cod_tmc.ReadOnly = True
        '
        'fec_enc
        '
        Me.fec_enc.DataPropertyName = "fec_enc"
        Me.fec_enc.HeaderText = "Fecha"
        Me.fec_enc.Name = "fec_enc"
        Me.fec_enc.ReadOnly = True
        '
        'des_enc
        '
        Me.des_enc.DataPropertyName = "des_enc"
        Me.des_enc.HeaderText = "Detalle Movimiento"
        Me.des_enc.Name = "des_enc"
        Me.des_enc.ReadOnly = True
        Me.des_enc.Width = 300
        '
        'obs_enc
        '
        Me.obs_enc.DataPropertyName = "obs_enc"
        Me.obs_enc.HeaderText = "Observaciones"
        Me.obs_enc.Name = "obs_enc"
        Me.obs_enc.ReadOnly = True
        Me.obs_enc.Width = 200
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(581, 24)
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
        Me.tsmEliminar.Text = "Eliminar"
        '
        'tsmSep3
        '
        Me.tsmSep3.Name = "tsmSep3"
        Me.tsmSep3.Size = New System.Drawing.Size(176, 6)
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
        '
        'tsmImprimir
        '
        Me.tsmImprimir.Name = "tsmImprimir"
        Me.tsmImprimir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmImprimir.Size = New System.Drawing.Size(179, 22)
        Me.tsmImprimir.Text = "Im&primir"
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
        'tlp
        '
        Me.tlp.ColumnCount = 1
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.Controls.Add(Me.dgv1, 0, 2)
        Me.tlp.Controls.Add(Me.dgv, 0, 1)
        Me.tlp.Controls.Add(Me.dgvMovimiento, 0, 0)
        Me.tlp.Location = New System.Drawing.Point(4, 84)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 3
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 62.5!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 37.5!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlp.Size = New System.Drawing.Size(572, 192)
        Me.tlp.TabIndex = 12
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgv1.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.debitos, Me.creditos, Me.diferencia})
        Me.dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv1.Location = New System.Drawing.Point(3, 134)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.ReadOnly = True
        Me.dgv1.RowHeadersWidth = 24
        Me.dgv1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(566, 55)
        Me.dgv1.TabIndex = 3
        '
        'debitos
        '
        Me.debitos.HeaderText = "Débitos"
        Me.debitos.Name = "debitos"
        Me.debitos.ReadOnly = True
        Me.debitos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'creditos
        '
        Me.creditos.HeaderText = "Créditos"
        Me.creditos.Name = "creditos"
        Me.creditos.ReadOnly = True
        Me.creditos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'diferencia
        '
        Me.diferencia.HeaderText = "Diferencia"
        Me.diferencia.Name = "diferencia"
        Me.diferencia.ReadOnly = True
        Me.diferencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgv.BackgroundColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo, Me.cuenta, Me.codigoniif, Me.cuentaniif, Me.nit, Me.tercero, Me.debito, Me.credito, Me.item, Me.ide_detalle, Me.codigo_tercero, Me.descripcion_detalle, Me.id_encabezado, Me.cod_tmc1, Me.num_enc1, Me.cod_costo})
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(3, 85)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersWidth = 24
        Me.dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgv.RowTemplate.Height = 18
        Me.dgv.Size = New System.Drawing.Size(566, 43)
        Me.dgv.TabIndex = 2
        '
        'codigo
        '
        Me.codigo.HeaderText = "Cuenta"
        Me.codigo.Name = "codigo"
        Me.codigo.ReadOnly = True
        Me.codigo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cuenta
        '
        Me.cuenta.HeaderText = "Nombre Cuenta"
        Me.cuenta.Name = "cuenta"
        Me.cuenta.ReadOnly = True
        Me.cuenta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cuenta.Width = 200
        '
        'codigoniif
        '
        Me.codigoniif.HeaderText = "Cuenta NIIF"
        Me.codigoniif.Name = "codigoniif"
        Me.codigoniif.ReadOnly = True
        Me.codigoniif.Visible = False
        '
        'cuentaniif
        '
        Me.cuentaniif.HeaderText = "Nombre Cuenta NIIF"
        Me.cuentaniif.Name = "cuentaniif"
        Me.cuentaniif.ReadOnly = True
        Me.cuentaniif.Visible = False
        Me.cuentaniif.Width = 200
        '
        'nit
        '
        Me.nit.HeaderText = "Nit"
        Me.nit.Name = "nit"
        Me.nit.ReadOnly = True
        Me.nit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tercero
        '
        Me.tercero.HeaderText = "Nombre Tercero"
        Me.tercero.Name = "tercero"
        Me.tercero.ReadOnly = True
        Me.tercero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tercero.Width = 200
        '
        'debito
        '
        Me.debito.HeaderText = "Débito"
        Me.debito.Name = "debito"
        Me.debito.ReadOnly = True
        Me.debito.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'credito
        '
        Me.credito.HeaderText = "Crédito"
        Me.credito.Name = "credito"
        Me.credito.ReadOnly = True
        Me.credito.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'item
        '
        Me.item.HeaderText = "Item"
        Me.item.Name = "item"
        Me.item.ReadOnly = True
        Me.item.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ide_detalle
        '
        Me.ide_detalle.HeaderText = "Detalle"
        Me.ide_detalle.Name = "ide_detalle"
        Me.ide_detalle.ReadOnly = True
        Me.ide_detalle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'codigo_tercero
        '
        Me.codigo_tercero.HeaderText = "Codigo Tercero"
        Me.codigo_tercero.Name = "codigo_tercero"
        Me.codigo_tercero.ReadOnly = True
        Me.codigo_tercero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'descripcion_detalle
        '
        Me.descripcion_detalle.HeaderText = "Descripcion"
        Me.descripcion_detalle.Name = "descripcion_detalle"
        Me.descripcion_detalle.ReadOnly = True
        '
        'id_encabezado
        '
        Me.id_encabezado.HeaderText = "id_encabezado"
        Me.id_encabezado.Name = "id_encabezado"
        Me.id_encabezado.ReadOnly = True
        Me.id_encabezado.Visible = False
        '
        'cod_tmc1
        '
        Me.cod_tmc1.HeaderText = "cod_tmc1"
        Me.cod_tmc1.Name = "cod_tmc1"
        Me.cod_tmc1.ReadOnly = True
        Me.cod_tmc1.Visible = False
        '
        'num_enc1
        '
        Me.num_enc1.HeaderText = "num_enc1"
        Me.num_enc1.Name = "num_enc1"
        Me.num_enc1.ReadOnly = True
        Me.num_enc1.Visible = False
        '
        'cod_costo
        '
        Me.cod_costo.HeaderText = "Centro_costo"
        Me.cod_costo.Name = "cod_costo"
        Me.cod_costo.ReadOnly = True
        '
        'lblT
        '
        Me.lblT.AutoSize = True
        Me.lblT.Location = New System.Drawing.Point(9, 55)
        Me.lblT.Name = "lblT"
        Me.lblT.Size = New System.Drawing.Size(39, 13)
        Me.lblT.TabIndex = 8
        Me.lblT.Text = "Label1"
        Me.lblT.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cod_ter"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "nit_ter"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Identificación"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "nom_ter"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "cod_tipo"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "dir_ter"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Dirección"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 200
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "tel_ter"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Teléfono"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "email"
        Me.DataGridViewTextBoxColumn7.HeaderText = "E - Mail"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 200
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "nom_mun"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Municipio"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "nom_dep"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Departamento"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 200
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Débito"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Crédito"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Base Gravable"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Item"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "id_enc"
        Me.DataGridViewTextBoxColumn14.HeaderText = "Detalle"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "ret_enc"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Codigo Tercero"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "num_enc"
        Me.DataGridViewTextBoxColumn16.HeaderText = "Número"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "cod_tmc"
        Me.DataGridViewTextBoxColumn17.HeaderText = "Mov"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "fec_enc"
        Me.DataGridViewTextBoxColumn18.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "des_enc"
        Me.DataGridViewTextBoxColumn19.HeaderText = "Detalle Movimiento"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "obs_enc"
        Me.DataGridViewTextBoxColumn20.HeaderText = "Observaciones"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "cod_tmc"
        Me.DataGridViewTextBoxColumn21.HeaderText = "Mov"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Width = 300
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "fec_enc"
        Me.DataGridViewTextBoxColumn22.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Width = 200
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "des_enc"
        Me.DataGridViewTextBoxColumn23.HeaderText = "Detalle Movimiento"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Width = 300
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "obs_enc"
        Me.DataGridViewTextBoxColumn24.HeaderText = "Observaciones"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Width = 200
        '
        'frmMovContabilidadDiario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(581, 281)
        Me.Controls.Add(Me.lblT)
        Me.Controls.Add(Me.tlp)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmMovContabilidadDiario"
        Me.Text = "Comprobante diario de contabilidad"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        CType(Me.dgvMovimiento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.tlp.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvMovimiento As System.Windows.Forms.DataGridView
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmBuscar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSep5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rbtBuscar_1 As SySObjects.SySRadioButton
    Public WithEvents tsmImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rbtBuscar_0 As SySObjects.SySRadioButton
    Friend WithEvents txtNoComprobante As SySObjects.SySTextBox
    Public WithEvents btnBuscar As System.Windows.Forms.Button
    Public WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mskFecha1 As SySObjects.SySMaskedTextBox
    Friend WithEvents mskFecha0 As SySObjects.SySMaskedTextBox
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblT As System.Windows.Forms.Label
    Friend WithEvents debitos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents creditos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents diferencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents id_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ret_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vlr_doc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_tmc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fec_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents des_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents obs_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigoniif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuentaniif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tercero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_tercero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descripcion_detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_encabezado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_tmc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_enc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_costo As DataGridViewTextBoxColumn
End Class
