<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientes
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientes))
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.TxtPersonalCliente = New SySObjects.SySTextBox()
        Me.txtDepartamento = New SySObjects.SySTextBox()
        Me.txtCiudad = New SySObjects.SySTextBox()
        Me.txtRepresentante = New SySObjects.SySTextBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.txtNit = New SySObjects.SySTextBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtDepartamento = New SySObjects.SySRadioButton()
        Me.rbtCiudad = New SySObjects.SySRadioButton()
        Me.rbtRepresentante = New SySObjects.SySRadioButton()
        Me.rbtNombre = New SySObjects.SySRadioButton()
        Me.rbtNumDoc = New SySObjects.SySRadioButton()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rep_legal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tel_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fax_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dir_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_mun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_dep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.puntos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBuscar
        '
        Me.btnBuscar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(460, 64)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(98, 28)
        Me.btnBuscar.TabIndex = 6
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'grp
        '
        Me.grp.Controls.Add(Me.TxtPersonalCliente)
        Me.grp.Controls.Add(Me.txtDepartamento)
        Me.grp.Controls.Add(Me.txtCiudad)
        Me.grp.Controls.Add(Me.txtRepresentante)
        Me.grp.Controls.Add(Me.txtNombre)
        Me.grp.Controls.Add(Me.txtNit)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(33, 3)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(571, 149)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'TxtPersonalCliente
        '
        Me.TxtPersonalCliente.BackColor = System.Drawing.SystemColors.Control
        Me.TxtPersonalCliente.Enabled = False
        Me.TxtPersonalCliente.Location = New System.Drawing.Point(525, 21)
        Me.TxtPersonalCliente.Name = "TxtPersonalCliente"
        Me.TxtPersonalCliente.Size = New System.Drawing.Size(40, 20)
        Me.TxtPersonalCliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.TxtPersonalCliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.TxtPersonalCliente.SyS.FormatText = Nothing
        Me.TxtPersonalCliente.SyS.MaxValue = 0R
        Me.TxtPersonalCliente.SyS.MinValue = 0R
        Me.TxtPersonalCliente.TabIndex = 7
        Me.TxtPersonalCliente.Text = "C"
        Me.TxtPersonalCliente.Visible = False
        '
        'txtDepartamento
        '
        Me.txtDepartamento.BackColor = System.Drawing.SystemColors.Control
        Me.txtDepartamento.Enabled = False
        Me.txtDepartamento.Location = New System.Drawing.Point(172, 119)
        Me.txtDepartamento.Name = "txtDepartamento"
        Me.txtDepartamento.Size = New System.Drawing.Size(280, 20)
        Me.txtDepartamento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDepartamento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDepartamento.SyS.FormatText = Nothing
        Me.txtDepartamento.SyS.MaxValue = 0R
        Me.txtDepartamento.SyS.MinValue = 0R
        Me.txtDepartamento.TabIndex = 5
        '
        'txtCiudad
        '
        Me.txtCiudad.BackColor = System.Drawing.SystemColors.Control
        Me.txtCiudad.Enabled = False
        Me.txtCiudad.Location = New System.Drawing.Point(172, 93)
        Me.txtCiudad.Name = "txtCiudad"
        Me.txtCiudad.Size = New System.Drawing.Size(280, 20)
        Me.txtCiudad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCiudad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCiudad.SyS.FormatText = Nothing
        Me.txtCiudad.SyS.MaxValue = 0R
        Me.txtCiudad.SyS.MinValue = 0R
        Me.txtCiudad.TabIndex = 4
        '
        'txtRepresentante
        '
        Me.txtRepresentante.BackColor = System.Drawing.SystemColors.Control
        Me.txtRepresentante.Enabled = False
        Me.txtRepresentante.Location = New System.Drawing.Point(172, 68)
        Me.txtRepresentante.Name = "txtRepresentante"
        Me.txtRepresentante.Size = New System.Drawing.Size(280, 20)
        Me.txtRepresentante.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtRepresentante.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtRepresentante.SyS.FormatText = Nothing
        Me.txtRepresentante.SyS.MaxValue = 0R
        Me.txtRepresentante.SyS.MinValue = 0R
        Me.txtRepresentante.TabIndex = 3
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombre.Enabled = False
        Me.txtNombre.Location = New System.Drawing.Point(172, 43)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(280, 20)
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0R
        Me.txtNombre.SyS.MinValue = 0R
        Me.txtNombre.TabIndex = 2
        '
        'txtNit
        '
        Me.txtNit.BackColor = System.Drawing.SystemColors.Window
        Me.txtNit.Enabled = False
        Me.txtNit.Location = New System.Drawing.Point(172, 18)
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Size = New System.Drawing.Size(280, 20)
        Me.txtNit.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNit.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNit.SyS.FormatText = Nothing
        Me.txtNit.SyS.MaxValue = 0R
        Me.txtNit.SyS.MinValue = 0R
        Me.txtNit.TabIndex = 1
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtDepartamento)
        Me.panel2.Controls.Add(Me.rbtCiudad)
        Me.panel2.Controls.Add(Me.rbtRepresentante)
        Me.panel2.Controls.Add(Me.rbtNombre)
        Me.panel2.Controls.Add(Me.rbtNumDoc)
        Me.panel2.Location = New System.Drawing.Point(8, 16)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(152, 124)
        Me.panel2.TabIndex = 0
        '
        'rbtDepartamento
        '
        Me.rbtDepartamento.AutoSize = True
        Me.rbtDepartamento.Location = New System.Drawing.Point(15, 100)
        Me.rbtDepartamento.Name = "rbtDepartamento"
        Me.rbtDepartamento.Size = New System.Drawing.Size(92, 17)
        Me.rbtDepartamento.SyS.AutoTab = True
        Me.rbtDepartamento.TabIndex = 4
        Me.rbtDepartamento.Text = "&Departamento"
        Me.rbtDepartamento.UseVisualStyleBackColor = True
        '
        'rbtCiudad
        '
        Me.rbtCiudad.AutoSize = True
        Me.rbtCiudad.Location = New System.Drawing.Point(15, 76)
        Me.rbtCiudad.Name = "rbtCiudad"
        Me.rbtCiudad.Size = New System.Drawing.Size(58, 17)
        Me.rbtCiudad.SyS.AutoTab = True
        Me.rbtCiudad.TabIndex = 3
        Me.rbtCiudad.Text = "&Ciudad"
        Me.rbtCiudad.UseVisualStyleBackColor = True
        '
        'rbtRepresentante
        '
        Me.rbtRepresentante.AutoSize = True
        Me.rbtRepresentante.Location = New System.Drawing.Point(15, 52)
        Me.rbtRepresentante.Name = "rbtRepresentante"
        Me.rbtRepresentante.Size = New System.Drawing.Size(95, 17)
        Me.rbtRepresentante.SyS.AutoTab = True
        Me.rbtRepresentante.TabIndex = 2
        Me.rbtRepresentante.Text = "&Representante"
        Me.rbtRepresentante.UseVisualStyleBackColor = True
        '
        'rbtNombre
        '
        Me.rbtNombre.AutoSize = True
        Me.rbtNombre.Location = New System.Drawing.Point(15, 28)
        Me.rbtNombre.Name = "rbtNombre"
        Me.rbtNombre.Size = New System.Drawing.Size(67, 17)
        Me.rbtNombre.SyS.AutoTab = True
        Me.rbtNombre.TabIndex = 1
        Me.rbtNombre.Text = "&Nombres"
        Me.rbtNombre.UseVisualStyleBackColor = True
        '
        'rbtNumDoc
        '
        Me.rbtNumDoc.AutoSize = True
        Me.rbtNumDoc.Checked = True
        Me.rbtNumDoc.Location = New System.Drawing.Point(15, 5)
        Me.rbtNumDoc.Name = "rbtNumDoc"
        Me.rbtNumDoc.Size = New System.Drawing.Size(52, 17)
        Me.rbtNumDoc.SyS.AutoTab = True
        Me.rbtNumDoc.TabIndex = 0
        Me.rbtNumDoc.TabStop = True
        Me.rbtNumDoc.Text = "N.I.T."
        Me.rbtNumDoc.UseVisualStyleBackColor = True
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(638, 24)
        Me.MainMenu1.TabIndex = 11
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep1, Me.tsmCerrar, Me.ToolStripSeparator2, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmBuscar, Me.tsmSep4, Me.tsmImprimir, Me.ToolStripSeparator1, Me.tsmSalir})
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle5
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
        Me.dgvDatos.AllowUserToAddRows = False
        Me.dgvDatos.AllowUserToDeleteRows = False
        Me.dgvDatos.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDatos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_ter, Me.nit_ter, Me.nom_ter, Me.rep_legal, Me.tel_ter, Me.fax_tercero, Me.dir_ter, Me.email, Me.nom_mun, Me.nom_dep, Me.puntos})
        Me.dgvDatos.Location = New System.Drawing.Point(4, 160)
        Me.dgvDatos.MultiSelect = False
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.ReadOnly = True
        Me.dgvDatos.RowHeadersWidth = 24
        Me.dgvDatos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvDatos.RowTemplate.Height = 18
        Me.dgvDatos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDatos.Size = New System.Drawing.Size(620, 160)
        Me.dgvDatos.TabIndex = 1
        '
        'sst
        '
        Me.sst.AutoSize = False
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotalRegistros, Me.stbRegistroXdeY})
        Me.sst.Location = New System.Drawing.Point(0, 337)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(638, 20)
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
        'cod_ter
        '
        Me.cod_ter.HeaderText = "IDE"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.Visible = False
        '
        'nit_ter
        '
        Me.nit_ter.HeaderText = "Nº Documento"
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        Me.nit_ter.Width = 90
        '
        'nom_ter
        '
        Me.nom_ter.HeaderText = "Nombre(s) Apellido(s)"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.Width = 150
        '
        'rep_legal
        '
        Me.rep_legal.HeaderText = "Representante"
        Me.rep_legal.Name = "rep_legal"
        Me.rep_legal.ReadOnly = True
        Me.rep_legal.Width = 150
        '
        'tel_ter
        '
        Me.tel_ter.HeaderText = "Telefono(s)"
        Me.tel_ter.Name = "tel_ter"
        Me.tel_ter.ReadOnly = True
        '
        'fax_tercero
        '
        Me.fax_tercero.HeaderText = "FAX"
        Me.fax_tercero.Name = "fax_tercero"
        Me.fax_tercero.ReadOnly = True
        Me.fax_tercero.Width = 80
        '
        'dir_ter
        '
        Me.dir_ter.HeaderText = "Dirección"
        Me.dir_ter.Name = "dir_ter"
        Me.dir_ter.ReadOnly = True
        Me.dir_ter.Width = 150
        '
        'email
        '
        Me.email.HeaderText = "E-Mail"
        Me.email.Name = "email"
        Me.email.ReadOnly = True
        Me.email.Width = 70
        '
        'nom_mun
        '
        Me.nom_mun.HeaderText = "Ciudad/Municipio"
        Me.nom_mun.Name = "nom_mun"
        Me.nom_mun.ReadOnly = True
        '
        'nom_dep
        '
        Me.nom_dep.HeaderText = "Departamento"
        Me.nom_dep.Name = "nom_dep"
        Me.nom_dep.ReadOnly = True
        '
        'puntos
        '
        Me.puntos.DataPropertyName = "cod_dependencia"
        Me.puntos.HeaderText = "Puntos Acumulados"
        Me.puntos.Name = "puntos"
        Me.puntos.ReadOnly = True
        '
        'frmClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 357)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.dgvDatos)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmClientes"
        Me.Text = "Clientes"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmBuscar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rbtNumDoc As SySObjects.SySRadioButton
    Friend WithEvents txtNit As SySObjects.SySTextBox
    Public WithEvents tsmImprimir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnBuscar As System.Windows.Forms.Button
    Public WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents rbtNombre As SySObjects.SySRadioButton
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDatos As System.Windows.Forms.DataGridView
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents stbTotalRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbRegistroXdeY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsmCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents rbtDepartamento As SySObjects.SySRadioButton
    Friend WithEvents rbtCiudad As SySObjects.SySRadioButton
    Friend WithEvents rbtRepresentante As SySObjects.SySRadioButton
    Friend WithEvents txtDepartamento As SySObjects.SySTextBox
    Friend WithEvents txtCiudad As SySObjects.SySTextBox
    Friend WithEvents txtRepresentante As SySObjects.SySTextBox
    Friend WithEvents TxtPersonalCliente As SySObjects.SySTextBox
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rep_legal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tel_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fax_tercero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dir_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_mun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_dep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents puntos As DataGridViewTextBoxColumn
End Class
