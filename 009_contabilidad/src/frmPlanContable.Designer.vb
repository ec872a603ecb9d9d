<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanContable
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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.txtCodTercero = New SySObjects.SySTextBox()
        Me.txtCuenta = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtBuscar_2 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_1 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_0 = New SySObjects.SySRadioButton()
        Me.dgvPlanContable = New System.Windows.Forms.DataGridView()
        Me.cod_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rec_mov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aux_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pid_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nat_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deb_0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cre_0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sal_0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deb_0_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cre_0_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sal_0_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_pre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno_con = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_contabilidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.tsmVerMovimientos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaldos = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvPlanContable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(429, 46)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 24)
        Me.btnBuscar.TabIndex = 4
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'grp
        '
        Me.grp.Controls.Add(Me.Panel1)
        Me.grp.Controls.Add(Me.txtCodTercero)
        Me.grp.Controls.Add(Me.txtCuenta)
        Me.grp.Controls.Add(Me.txtCodigo)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(33, 3)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(523, 112)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.rbtno)
        Me.Panel1.Controls.Add(Me.rbtsi)
        Me.Panel1.Location = New System.Drawing.Point(204, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(96, 20)
        Me.Panel1.TabIndex = 3
        Me.Panel1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(76, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "NIIF"
        '
        'rbtno
        '
        Me.rbtno.AutoSize = True
        Me.rbtno.Checked = True
        Me.rbtno.Location = New System.Drawing.Point(15, 33)
        Me.rbtno.Name = "rbtno"
        Me.rbtno.Size = New System.Drawing.Size(41, 17)
        Me.rbtno.SyS.AutoTab = True
        Me.rbtno.TabIndex = 1
        Me.rbtno.TabStop = True
        Me.rbtno.Text = "NO"
        Me.rbtno.UseVisualStyleBackColor = True
        '
        'rbtsi
        '
        Me.rbtsi.AutoSize = True
        Me.rbtsi.Location = New System.Drawing.Point(15, 6)
        Me.rbtsi.Name = "rbtsi"
        Me.rbtsi.Size = New System.Drawing.Size(35, 17)
        Me.rbtsi.SyS.AutoTab = True
        Me.rbtsi.TabIndex = 0
        Me.rbtsi.Text = "SI"
        Me.rbtsi.UseVisualStyleBackColor = True
        '
        'txtCodTercero
        '
        Me.txtCodTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodTercero.Enabled = False
        Me.txtCodTercero.Location = New System.Drawing.Point(152, 77)
        Me.txtCodTercero.Name = "txtCodTercero"
        Me.txtCodTercero.Size = New System.Drawing.Size(256, 20)
        Me.txtCodTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodTercero.SyS.FormatText = Nothing
        Me.txtCodTercero.SyS.MaxValue = 0.0R
        Me.txtCodTercero.SyS.MinValue = 0.0R
        Me.txtCodTercero.TabIndex = 3
        '
        'txtCuenta
        '
        Me.txtCuenta.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuenta.Enabled = False
        Me.txtCuenta.Location = New System.Drawing.Point(152, 45)
        Me.txtCuenta.Name = "txtCuenta"
        Me.txtCuenta.Size = New System.Drawing.Size(256, 20)
        Me.txtCuenta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuenta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuenta.SyS.FormatText = Nothing
        Me.txtCuenta.SyS.MaxValue = 0.0R
        Me.txtCuenta.SyS.MinValue = 0.0R
        Me.txtCuenta.TabIndex = 2
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(152, 18)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(256, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0.0R
        Me.txtCodigo.SyS.MinValue = 0.0R
        Me.txtCodigo.TabIndex = 1
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtBuscar_2)
        Me.panel2.Controls.Add(Me.rbtBuscar_1)
        Me.panel2.Controls.Add(Me.rbtBuscar_0)
        Me.panel2.Location = New System.Drawing.Point(6, 17)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(140, 81)
        Me.panel2.TabIndex = 0
        '
        'rbtBuscar_2
        '
        Me.rbtBuscar_2.AutoSize = True
        Me.rbtBuscar_2.Location = New System.Drawing.Point(15, 62)
        Me.rbtBuscar_2.Name = "rbtBuscar_2"
        Me.rbtBuscar_2.Size = New System.Drawing.Size(97, 17)
        Me.rbtBuscar_2.SyS.AutoTab = True
        Me.rbtBuscar_2.TabIndex = 2
        Me.rbtBuscar_2.Text = "Código tercero:"
        Me.rbtBuscar_2.UseVisualStyleBackColor = True
        '
        'rbtBuscar_1
        '
        Me.rbtBuscar_1.AutoSize = True
        Me.rbtBuscar_1.Location = New System.Drawing.Point(15, 33)
        Me.rbtBuscar_1.Name = "rbtBuscar_1"
        Me.rbtBuscar_1.Size = New System.Drawing.Size(101, 17)
        Me.rbtBuscar_1.SyS.AutoTab = True
        Me.rbtBuscar_1.TabIndex = 1
        Me.rbtBuscar_1.Text = "Nombre cuenta:"
        Me.rbtBuscar_1.UseVisualStyleBackColor = True
        '
        'rbtBuscar_0
        '
        Me.rbtBuscar_0.AutoSize = True
        Me.rbtBuscar_0.Checked = True
        Me.rbtBuscar_0.Location = New System.Drawing.Point(15, 6)
        Me.rbtBuscar_0.Name = "rbtBuscar_0"
        Me.rbtBuscar_0.Size = New System.Drawing.Size(61, 17)
        Me.rbtBuscar_0.SyS.AutoTab = True
        Me.rbtBuscar_0.TabIndex = 0
        Me.rbtBuscar_0.TabStop = True
        Me.rbtBuscar_0.Text = "Código:"
        Me.rbtBuscar_0.UseVisualStyleBackColor = True
        '
        'dgvPlanContable
        '
        Me.dgvPlanContable.AllowUserToAddRows = False
        Me.dgvPlanContable.AllowUserToDeleteRows = False
        Me.dgvPlanContable.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPlanContable.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvPlanContable.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvPlanContable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPlanContable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_cue, Me.cod_ter, Me.nom_cue, Me.nom_cue_niif, Me.rec_mov, Me.aux_ter, Me.pid_ter, Me.nat_cue, Me.deb_0, Me.cre_0, Me.sal_0, Me.deb_0_niif, Me.cre_0_niif, Me.sal_0_niif, Me.cod_pre, Me.anno_con, Me.ide_contabilidad})
        Me.dgvPlanContable.Location = New System.Drawing.Point(12, 121)
        Me.dgvPlanContable.MultiSelect = False
        Me.dgvPlanContable.Name = "dgvPlanContable"
        Me.dgvPlanContable.ReadOnly = True
        Me.dgvPlanContable.RowHeadersWidth = 24
        Me.dgvPlanContable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvPlanContable.RowTemplate.Height = 18
        Me.dgvPlanContable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPlanContable.Size = New System.Drawing.Size(544, 150)
        Me.dgvPlanContable.TabIndex = 1
        '
        'cod_cue
        '
        Me.cod_cue.DataPropertyName = "cod_cue"
        Me.cod_cue.HeaderText = "Código"
        Me.cod_cue.Name = "cod_cue"
        Me.cod_cue.ReadOnly = True
        '
        'cod_ter
        '
        Me.cod_ter.DataPropertyName = "cod_ter"
        Me.cod_ter.HeaderText = "Cód. Tercero"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        '
        'nom_cue
        '
        Me.nom_cue.DataPropertyName = "nom_cue"
        Me.nom_cue.HeaderText = "Nombre Cuenta"
        Me.nom_cue.Name = "nom_cue"
        Me.nom_cue.ReadOnly = True
        Me.nom_cue.Width = 200
        '
        'nom_cue_niif
        '
        Me.nom_cue_niif.DataPropertyName = "nom_cue_niif"
        Me.nom_cue_niif.HeaderText = "Nombre Contabilida Internacional"
        Me.nom_cue_niif.Name = "nom_cue_niif"
        Me.nom_cue_niif.ReadOnly = True
        Me.nom_cue_niif.Visible = False
        Me.nom_cue_niif.Width = 200
        '
        'rec_mov
        '
        Me.rec_mov.DataPropertyName = "rec_mov"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.rec_mov.DefaultCellStyle = DataGridViewCellStyle17
        Me.rec_mov.HeaderText = "Movimiento"
        Me.rec_mov.Name = "rec_mov"
        Me.rec_mov.ReadOnly = True
        Me.rec_mov.Width = 70
        '
        'aux_ter
        '
        Me.aux_ter.DataPropertyName = "aux_ter"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.aux_ter.DefaultCellStyle = DataGridViewCellStyle18
        Me.aux_ter.HeaderText = "Aux. Tercero"
        Me.aux_ter.Name = "aux_ter"
        Me.aux_ter.ReadOnly = True
        Me.aux_ter.Width = 75
        '
        'pid_ter
        '
        Me.pid_ter.DataPropertyName = "pid_ter"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.pid_ter.DefaultCellStyle = DataGridViewCellStyle19
        Me.pid_ter.HeaderText = "Pide Tercero"
        Me.pid_ter.Name = "pid_ter"
        Me.pid_ter.ReadOnly = True
        Me.pid_ter.Width = 75
        '
        'nat_cue
        '
        Me.nat_cue.DataPropertyName = "nat_cue"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.nat_cue.DefaultCellStyle = DataGridViewCellStyle20
        Me.nat_cue.HeaderText = "Naturaleza"
        Me.nat_cue.Name = "nat_cue"
        Me.nat_cue.ReadOnly = True
        Me.nat_cue.Width = 70
        '
        'deb_0
        '
        Me.deb_0.DataPropertyName = "deb_0"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = "0"
        Me.deb_0.DefaultCellStyle = DataGridViewCellStyle21
        Me.deb_0.HeaderText = "Débito Inicial"
        Me.deb_0.Name = "deb_0"
        Me.deb_0.ReadOnly = True
        '
        'cre_0
        '
        Me.cre_0.DataPropertyName = "cre_0"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = "0"
        Me.cre_0.DefaultCellStyle = DataGridViewCellStyle22
        Me.cre_0.HeaderText = "Crédito Inicial"
        Me.cre_0.Name = "cre_0"
        Me.cre_0.ReadOnly = True
        '
        'sal_0
        '
        Me.sal_0.DataPropertyName = "sal_0"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = "0"
        Me.sal_0.DefaultCellStyle = DataGridViewCellStyle23
        Me.sal_0.HeaderText = "Saldo Inicial"
        Me.sal_0.Name = "sal_0"
        Me.sal_0.ReadOnly = True
        '
        'deb_0_niif
        '
        Me.deb_0_niif.DataPropertyName = "deb_0_niif"
        Me.deb_0_niif.HeaderText = "Débito inicial niif"
        Me.deb_0_niif.Name = "deb_0_niif"
        Me.deb_0_niif.ReadOnly = True
        Me.deb_0_niif.Visible = False
        '
        'cre_0_niif
        '
        Me.cre_0_niif.DataPropertyName = "cre_0_niif"
        Me.cre_0_niif.HeaderText = "Crédito inicial niif"
        Me.cre_0_niif.Name = "cre_0_niif"
        Me.cre_0_niif.ReadOnly = True
        Me.cre_0_niif.Visible = False
        '
        'sal_0_niif
        '
        Me.sal_0_niif.DataPropertyName = "sal_0_niif"
        Me.sal_0_niif.HeaderText = "Saldo inicial niif"
        Me.sal_0_niif.Name = "sal_0_niif"
        Me.sal_0_niif.ReadOnly = True
        Me.sal_0_niif.Visible = False
        '
        'cod_pre
        '
        Me.cod_pre.DataPropertyName = "cod_pre"
        Me.cod_pre.HeaderText = "Cód. Presupuesto"
        Me.cod_pre.Name = "cod_pre"
        Me.cod_pre.ReadOnly = True
        '
        'anno_con
        '
        Me.anno_con.DataPropertyName = "anno_con"
        DataGridViewCellStyle24.Format = "N0"
        DataGridViewCellStyle24.NullValue = "0"
        Me.anno_con.DefaultCellStyle = DataGridViewCellStyle24
        Me.anno_con.HeaderText = "Año"
        Me.anno_con.Name = "anno_con"
        Me.anno_con.ReadOnly = True
        Me.anno_con.Visible = False
        '
        'ide_contabilidad
        '
        Me.ide_contabilidad.DataPropertyName = "ide_contabilidad"
        Me.ide_contabilidad.HeaderText = "ide_contabilidad"
        Me.ide_contabilidad.Name = "ide_contabilidad"
        Me.ide_contabilidad.ReadOnly = True
        Me.ide_contabilidad.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(562, 24)
        Me.MainMenu1.TabIndex = 11
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep1, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmBuscar, Me.tsmSep4, Me.tsmImprimir, Me.tsmSep5, Me.tsmVerMovimientos, Me.tsmSaldos, Me.ToolStripSeparator1, Me.tsmSalir})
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
        'tsmVerMovimientos
        '
        Me.tsmVerMovimientos.Name = "tsmVerMovimientos"
        Me.tsmVerMovimientos.Size = New System.Drawing.Size(179, 22)
        Me.tsmVerMovimientos.Text = "Ver movimientos"
        '
        'tsmSaldos
        '
        Me.tsmSaldos.Name = "tsmSaldos"
        Me.tsmSaldos.Size = New System.Drawing.Size(179, 22)
        Me.tsmSaldos.Text = "Saldos"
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
        Me.tsmSalir.Text = "Salir"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cod_cue"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "cod_ter"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cód. Tercero"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 110
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "nom_cue"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nombre Cuenta"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 250
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "rec_mov"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn4.HeaderText = "Movimiento"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "aux_ter"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn5.HeaderText = "Aux. Tercero"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 75
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "pid_ter"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn6.HeaderText = "Pide Tercero"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 75
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "nat_cue"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn7.HeaderText = "Naturaleza"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 70
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "deb_0"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn8.HeaderText = "Débito Inicial"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 150
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "cre_0"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn9.HeaderText = "Crédito Inicial"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 150
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "sal_0"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn10.HeaderText = "Saldo Inicial"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 150
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "cod_pre"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "N2"
        DataGridViewCellStyle32.NullValue = "0"
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn11.HeaderText = "Cód. Presupuesto"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 150
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "anno_con"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Año"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "anno_con"
        DataGridViewCellStyle10.Format = "N0"
        DataGridViewCellStyle10.NullValue = "0"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn13.HeaderText = "Año"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "ide_contabilidad"
        Me.DataGridViewTextBoxColumn14.HeaderText = "ide_contabilidad"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "cod_pre"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Cód. Presupuesto"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "anno_con"
        DataGridViewCellStyle11.Format = "N0"
        DataGridViewCellStyle11.NullValue = "0"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn16.HeaderText = "Año"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "ide_contabilidad"
        Me.DataGridViewTextBoxColumn17.HeaderText = "ide_contabilidad"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'frmPlanContable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(580, 281)
        Me.Controls.Add(Me.dgvPlanContable)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Name = "frmPlanContable"
        Me.Text = "Plan Contable"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        CType(Me.dgvPlanContable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvPlanContable As System.Windows.Forms.DataGridView
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmBuscar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSep5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rbtBuscar_0 As SySObjects.SySRadioButton
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents rbtBuscar_1 As SySObjects.SySRadioButton
    Friend WithEvents txtCuenta As SySObjects.SySTextBox
    Public WithEvents tsmImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rbtBuscar_2 As SySObjects.SySRadioButton
    Friend WithEvents txtCodTercero As SySObjects.SySTextBox
    Friend WithEvents tsmVerMovimientos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSaldos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cue_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rec_mov As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aux_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pid_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nat_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deb_0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cre_0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sal_0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deb_0_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cre_0_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sal_0_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_pre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anno_con As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_contabilidad As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
