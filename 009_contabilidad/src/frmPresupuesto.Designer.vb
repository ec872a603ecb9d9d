<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPresupuesto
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
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtCodTercero = New SySObjects.SySTextBox()
        Me.txtCuenta = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtBuscar_2 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_1 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_0 = New SySObjects.SySRadioButton()
        Me.dgvPlanContable = New System.Windows.Forms.DataGridView()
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
        Me.cod_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rec_mov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aux_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pid_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nat_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deb_pre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cre_pre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.apr_ini = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_pre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno_pre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvPlanContable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(425, 42)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 24)
        Me.btnBuscar.TabIndex = 4
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'grp
        '
        Me.grp.Controls.Add(Me.txtCodTercero)
        Me.grp.Controls.Add(Me.txtCuenta)
        Me.grp.Controls.Add(Me.txtCodigo)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(33, 3)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(523, 109)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtCodTercero
        '
        Me.txtCodTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodTercero.Enabled = False
        Me.txtCodTercero.Location = New System.Drawing.Point(152, 80)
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
        Me.txtCuenta.Location = New System.Drawing.Point(152, 52)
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
        Me.txtCodigo.Location = New System.Drawing.Point(152, 24)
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
        Me.panel2.Location = New System.Drawing.Point(8, 19)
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
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPlanContable.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPlanContable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPlanContable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_cue, Me.cod_ter, Me.nom_cue, Me.rec_mov, Me.aux_ter, Me.pid_ter, Me.nat_cue, Me.deb_pre, Me.cre_pre, Me.apr_ini, Me.cod_pre, Me.anno_pre})
        Me.dgvPlanContable.Location = New System.Drawing.Point(12, 116)
        Me.dgvPlanContable.MultiSelect = False
        Me.dgvPlanContable.Name = "dgvPlanContable"
        Me.dgvPlanContable.ReadOnly = True
        Me.dgvPlanContable.RowHeadersWidth = 24
        Me.dgvPlanContable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvPlanContable.RowTemplate.Height = 18
        Me.dgvPlanContable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPlanContable.Size = New System.Drawing.Size(544, 155)
        Me.dgvPlanContable.TabIndex = 1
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
        Me.DataGridViewTextBoxColumn2.Visible = False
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn4.HeaderText = "Movimiento"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "aux_ter"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn5.HeaderText = "Aux. Tercero"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        Me.DataGridViewTextBoxColumn5.Width = 75
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "pid_ter"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn6.HeaderText = "Pide Tercero"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 75
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "nat_cue"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn7.HeaderText = "Naturaleza"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 70
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "deb_0"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn8.HeaderText = "Débito Inicial"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 150
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "cre_0"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn9.HeaderText = "Crédito Inicial"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 150
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "sal_0"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn10.HeaderText = "Saldo Inicial"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 150
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "cod_pre"
        Me.DataGridViewTextBoxColumn11.HeaderText = "Cód. Presupuesto"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "anno_con"
        DataGridViewCellStyle9.Format = "N0"
        DataGridViewCellStyle9.NullValue = "0"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn12.HeaderText = "Año"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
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
        Me.cod_ter.Visible = False
        Me.cod_ter.Width = 110
        '
        'nom_cue
        '
        Me.nom_cue.DataPropertyName = "nom_cue"
        Me.nom_cue.HeaderText = "Nombre Cuenta"
        Me.nom_cue.Name = "nom_cue"
        Me.nom_cue.ReadOnly = True
        Me.nom_cue.Width = 250
        '
        'rec_mov
        '
        Me.rec_mov.DataPropertyName = "rec_mov"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.rec_mov.DefaultCellStyle = DataGridViewCellStyle10
        Me.rec_mov.HeaderText = "Movimiento"
        Me.rec_mov.Name = "rec_mov"
        Me.rec_mov.ReadOnly = True
        Me.rec_mov.Width = 70
        '
        'aux_ter
        '
        Me.aux_ter.DataPropertyName = "aux_ter"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.aux_ter.DefaultCellStyle = DataGridViewCellStyle11
        Me.aux_ter.HeaderText = "Aux. Tercero"
        Me.aux_ter.Name = "aux_ter"
        Me.aux_ter.ReadOnly = True
        Me.aux_ter.Visible = False
        Me.aux_ter.Width = 75
        '
        'pid_ter
        '
        Me.pid_ter.DataPropertyName = "pid_ter"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.pid_ter.DefaultCellStyle = DataGridViewCellStyle12
        Me.pid_ter.HeaderText = "Pide Tercero"
        Me.pid_ter.Name = "pid_ter"
        Me.pid_ter.ReadOnly = True
        Me.pid_ter.Visible = False
        Me.pid_ter.Width = 75
        '
        'nat_cue
        '
        Me.nat_cue.DataPropertyName = "nat_cue"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.nat_cue.DefaultCellStyle = DataGridViewCellStyle13
        Me.nat_cue.HeaderText = "Naturaleza"
        Me.nat_cue.Name = "nat_cue"
        Me.nat_cue.ReadOnly = True
        Me.nat_cue.Visible = False
        Me.nat_cue.Width = 70
        '
        'deb_pre
        '
        Me.deb_pre.DataPropertyName = "deb_pre"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.deb_pre.DefaultCellStyle = DataGridViewCellStyle14
        Me.deb_pre.HeaderText = "Débito Inicial"
        Me.deb_pre.Name = "deb_pre"
        Me.deb_pre.ReadOnly = True
        Me.deb_pre.Visible = False
        Me.deb_pre.Width = 150
        '
        'cre_pre
        '
        Me.cre_pre.DataPropertyName = "cre_pre"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.cre_pre.DefaultCellStyle = DataGridViewCellStyle15
        Me.cre_pre.HeaderText = "Crédito Inicial"
        Me.cre_pre.Name = "cre_pre"
        Me.cre_pre.ReadOnly = True
        Me.cre_pre.Visible = False
        Me.cre_pre.Width = 150
        '
        'apr_ini
        '
        Me.apr_ini.DataPropertyName = "apr_ini"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0"
        Me.apr_ini.DefaultCellStyle = DataGridViewCellStyle16
        Me.apr_ini.HeaderText = "Asignacion Inicial"
        Me.apr_ini.Name = "apr_ini"
        Me.apr_ini.ReadOnly = True
        Me.apr_ini.Width = 150
        '
        'cod_pre
        '
        Me.cod_pre.DataPropertyName = "cod_pre"
        Me.cod_pre.HeaderText = "Cód. Presupuesto"
        Me.cod_pre.Name = "cod_pre"
        Me.cod_pre.ReadOnly = True
        Me.cod_pre.Visible = False
        '
        'anno_pre
        '
        Me.anno_pre.DataPropertyName = "anno_pre"
        DataGridViewCellStyle17.Format = "N0"
        DataGridViewCellStyle17.NullValue = "0"
        Me.anno_pre.DefaultCellStyle = DataGridViewCellStyle17
        Me.anno_pre.HeaderText = "Año"
        Me.anno_pre.Name = "anno_pre"
        Me.anno_pre.ReadOnly = True
        Me.anno_pre.Visible = False
        '
        'frmPresupuesto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 281)
        Me.Controls.Add(Me.dgvPlanContable)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Name = "frmPresupuesto"
        Me.Text = "Presupuesto"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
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
    Public WithEvents btnBuscar As Button
    Friend WithEvents cod_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rec_mov As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aux_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pid_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nat_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deb_pre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cre_pre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents apr_ini As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_pre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anno_pre As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
