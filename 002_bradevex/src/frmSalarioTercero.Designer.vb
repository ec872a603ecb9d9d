<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSalarioTercero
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grp = New System.Windows.Forms.GroupBox
        Me.cboSeccion = New SySObjects.SySComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtIdentificacion = New SySObjects.SySTextBox
        Me.txtNombre = New SySObjects.SySTextBox
        Me.btnBuscar = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rbtIdentificacion = New SySObjects.SySRadioButton
        Me.rbtPersonal = New SySObjects.SySRadioButton
        Me.dgvSalarioPersonal = New System.Windows.Forms.DataGridView
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.ide_salario = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.val_salario = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dia_trabajados = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.val_hora_salario = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.val_maximo_descuento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_cuenta_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_cuenta_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_cuenta_debito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_cuenta_debito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_cuenta_credito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_cuenta_credito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_cuenta_banco_pago = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_cuenta_banco_pago = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_entidad_salud = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_entidad_pension = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_entidad_cesantias = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSalarioPersonal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.BackColor = System.Drawing.SystemColors.Control
        Me.grp.Controls.Add(Me.cboSeccion)
        Me.grp.Controls.Add(Me.Label8)
        Me.grp.Controls.Add(Me.txtIdentificacion)
        Me.grp.Controls.Add(Me.txtNombre)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.Panel1)
        Me.grp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp.Location = New System.Drawing.Point(24, 20)
        Me.grp.Name = "grp"
        Me.grp.Padding = New System.Windows.Forms.Padding(0)
        Me.grp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp.Size = New System.Drawing.Size(536, 108)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'cboSeccion
        '
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(120, 16)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(300, 21)
        Me.cboSeccion.SyS.AllowNullValue = False
        Me.cboSeccion.SyS.AutoTab = True
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(103, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Sección de Nómina:"
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtIdentificacion.Enabled = False
        Me.txtIdentificacion.Location = New System.Drawing.Point(120, 76)
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(300, 20)
        Me.txtIdentificacion.SyS.AllowNullValue = True
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0
        Me.txtIdentificacion.SyS.MinValue = 0
        Me.txtIdentificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtIdentificacion.TabIndex = 3
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Window
        Me.txtNombre.Location = New System.Drawing.Point(120, 50)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(300, 20)
        Me.txtNombre.SyS.AllowNullValue = True
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0
        Me.txtNombre.SyS.MinValue = 0
        Me.txtNombre.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtNombre.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(432, 44)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnBuscar.TabIndex = 6
        Me.btnBuscar.Text = "&Buscar"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtIdentificacion)
        Me.Panel1.Controls.Add(Me.rbtPersonal)
        Me.Panel1.Location = New System.Drawing.Point(8, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(108, 60)
        Me.Panel1.TabIndex = 0
        '
        'rbtIdentificacion
        '
        Me.rbtIdentificacion.AutoSize = True
        Me.rbtIdentificacion.Location = New System.Drawing.Point(8, 34)
        Me.rbtIdentificacion.Name = "rbtIdentificacion"
        Me.rbtIdentificacion.Size = New System.Drawing.Size(88, 17)
        Me.rbtIdentificacion.SyS.AutoTab = True
        Me.rbtIdentificacion.TabIndex = 2
        Me.rbtIdentificacion.Text = "&Identificación"
        Me.rbtIdentificacion.UseVisualStyleBackColor = True
        '
        'rbtPersonal
        '
        Me.rbtPersonal.AutoSize = True
        Me.rbtPersonal.Checked = True
        Me.rbtPersonal.Location = New System.Drawing.Point(8, 8)
        Me.rbtPersonal.Name = "rbtPersonal"
        Me.rbtPersonal.Size = New System.Drawing.Size(62, 17)
        Me.rbtPersonal.SyS.AutoTab = True
        Me.rbtPersonal.TabIndex = 0
        Me.rbtPersonal.TabStop = True
        Me.rbtPersonal.Text = "&Nombre"
        Me.rbtPersonal.UseVisualStyleBackColor = True
        '
        'dgvSalarioPersonal
        '
        Me.dgvSalarioPersonal.AllowUserToAddRows = False
        Me.dgvSalarioPersonal.AllowUserToDeleteRows = False
        Me.dgvSalarioPersonal.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvSalarioPersonal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSalarioPersonal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_salario, Me.cod_ter, Me.nit_ter, Me.nom_ter, Me.val_salario, Me.dia_trabajados, Me.val_hora_salario, Me.val_maximo_descuento, Me.cod_cuenta_presupuesto, Me.nom_cuenta_presupuesto, Me.cod_cuenta_debito_causacion, Me.nom_cuenta_debito_causacion, Me.cod_cuenta_credito_causacion, Me.nom_cuenta_credito_causacion, Me.cod_cuenta_banco_pago, Me.nom_cuenta_banco_pago, Me.nom_entidad_salud, Me.nom_entidad_pension, Me.nom_entidad_cesantias})
        Me.dgvSalarioPersonal.Location = New System.Drawing.Point(8, 148)
        Me.dgvSalarioPersonal.Name = "dgvSalarioPersonal"
        Me.dgvSalarioPersonal.ReadOnly = True
        Me.dgvSalarioPersonal.RowTemplate.Height = 18
        Me.dgvSalarioPersonal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSalarioPersonal.Size = New System.Drawing.Size(627, 164)
        Me.dgvSalarioPersonal.TabIndex = 15
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(632, 24)
        Me.MainMenu1.TabIndex = 16
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep1, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep2, Me.tsmBuscar, Me.tsmSep3, Me.tsmImprimir, Me.tsmSep4, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmNuevo.Size = New System.Drawing.Size(170, 22)
        Me.tsmNuevo.Text = "&Nuevo"
        '
        'tsmSep1
        '
        Me.tsmSep1.Name = "tsmSep1"
        Me.tsmSep1.Size = New System.Drawing.Size(167, 6)
        '
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmModificar.Size = New System.Drawing.Size(170, 22)
        Me.tsmModificar.Text = "&Modificar"
        '
        'tsmEliminar
        '
        Me.tsmEliminar.Name = "tsmEliminar"
        Me.tsmEliminar.Size = New System.Drawing.Size(170, 22)
        Me.tsmEliminar.Text = "&Eliminar"
        '
        'tsmSep2
        '
        Me.tsmSep2.Name = "tsmSep2"
        Me.tsmSep2.Size = New System.Drawing.Size(167, 6)
        '
        'tsmBuscar
        '
        Me.tsmBuscar.Name = "tsmBuscar"
        Me.tsmBuscar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.tsmBuscar.Size = New System.Drawing.Size(170, 22)
        Me.tsmBuscar.Text = "&Buscar"
        '
        'tsmSep3
        '
        Me.tsmSep3.Name = "tsmSep3"
        Me.tsmSep3.Size = New System.Drawing.Size(167, 6)
        '
        'tsmImprimir
        '
        Me.tsmImprimir.Name = "tsmImprimir"
        Me.tsmImprimir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmImprimir.Size = New System.Drawing.Size(170, 22)
        Me.tsmImprimir.Text = "Im&primir"
        '
        'tsmSep4
        '
        Me.tsmSep4.Name = "tsmSep4"
        Me.tsmSep4.Size = New System.Drawing.Size(167, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'ide_salario
        '
        Me.ide_salario.DataPropertyName = "ide_salario"
        Me.ide_salario.HeaderText = "ide_salario"
        Me.ide_salario.Name = "ide_salario"
        Me.ide_salario.ReadOnly = True
        '
        'cod_ter
        '
        Me.cod_ter.DataPropertyName = "cod_ter"
        Me.cod_ter.HeaderText = "Codigo"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_ter.Width = 50
        '
        'nit_ter
        '
        Me.nit_ter.DataPropertyName = "nit_ter"
        Me.nit_ter.HeaderText = "Identificación"
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        Me.nit_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nit_ter.Width = 80
        '
        'nom_ter
        '
        Me.nom_ter.DataPropertyName = "nom_ter"
        Me.nom_ter.HeaderText = "Nombre"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_ter.Width = 250
        '
        'val_salario
        '
        Me.val_salario.DataPropertyName = "val_salario"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.val_salario.DefaultCellStyle = DataGridViewCellStyle2
        Me.val_salario.HeaderText = "Salario básico"
        Me.val_salario.Name = "val_salario"
        Me.val_salario.ReadOnly = True
        Me.val_salario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dia_trabajados
        '
        Me.dia_trabajados.DataPropertyName = "dia_trabajados"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dia_trabajados.DefaultCellStyle = DataGridViewCellStyle3
        Me.dia_trabajados.HeaderText = "Dias trabajados"
        Me.dia_trabajados.Name = "dia_trabajados"
        Me.dia_trabajados.ReadOnly = True
        Me.dia_trabajados.Width = 90
        '
        'val_hora_salario
        '
        Me.val_hora_salario.DataPropertyName = "val_hora_salario"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.val_hora_salario.DefaultCellStyle = DataGridViewCellStyle4
        Me.val_hora_salario.HeaderText = "Valor hora"
        Me.val_hora_salario.Name = "val_hora_salario"
        Me.val_hora_salario.ReadOnly = True
        '
        'val_maximo_descuento
        '
        Me.val_maximo_descuento.DataPropertyName = "val_maximo_descuento"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.val_maximo_descuento.DefaultCellStyle = DataGridViewCellStyle5
        Me.val_maximo_descuento.HeaderText = "Máx. descuento"
        Me.val_maximo_descuento.Name = "val_maximo_descuento"
        Me.val_maximo_descuento.ReadOnly = True
        '
        'cod_cuenta_presupuesto
        '
        Me.cod_cuenta_presupuesto.DataPropertyName = "cod_cuenta_presupuesto"
        Me.cod_cuenta_presupuesto.HeaderText = "Cód. Presupuesto"
        Me.cod_cuenta_presupuesto.Name = "cod_cuenta_presupuesto"
        Me.cod_cuenta_presupuesto.ReadOnly = True
        '
        'nom_cuenta_presupuesto
        '
        Me.nom_cuenta_presupuesto.DataPropertyName = "nom_cuenta_presupuesto"
        Me.nom_cuenta_presupuesto.HeaderText = "Cuenta presupuesto"
        Me.nom_cuenta_presupuesto.Name = "nom_cuenta_presupuesto"
        Me.nom_cuenta_presupuesto.ReadOnly = True
        Me.nom_cuenta_presupuesto.Width = 200
        '
        'cod_cuenta_debito_causacion
        '
        Me.cod_cuenta_debito_causacion.DataPropertyName = "cod_cuenta_debito_causacion"
        Me.cod_cuenta_debito_causacion.HeaderText = "Cod. débito causación"
        Me.cod_cuenta_debito_causacion.Name = "cod_cuenta_debito_causacion"
        Me.cod_cuenta_debito_causacion.ReadOnly = True
        '
        'nom_cuenta_debito_causacion
        '
        Me.nom_cuenta_debito_causacion.DataPropertyName = "nom_cuenta_debito_causacion"
        Me.nom_cuenta_debito_causacion.HeaderText = "Cuenta débito causación"
        Me.nom_cuenta_debito_causacion.Name = "nom_cuenta_debito_causacion"
        Me.nom_cuenta_debito_causacion.ReadOnly = True
        Me.nom_cuenta_debito_causacion.Width = 200
        '
        'cod_cuenta_credito_causacion
        '
        Me.cod_cuenta_credito_causacion.DataPropertyName = "cod_cuenta_credito_causacion"
        Me.cod_cuenta_credito_causacion.HeaderText = "Cód. crédito causación"
        Me.cod_cuenta_credito_causacion.Name = "cod_cuenta_credito_causacion"
        Me.cod_cuenta_credito_causacion.ReadOnly = True
        '
        'nom_cuenta_credito_causacion
        '
        Me.nom_cuenta_credito_causacion.DataPropertyName = "nom_cuenta_credito_causacion"
        Me.nom_cuenta_credito_causacion.HeaderText = "Cuenta crédito causación"
        Me.nom_cuenta_credito_causacion.Name = "nom_cuenta_credito_causacion"
        Me.nom_cuenta_credito_causacion.ReadOnly = True
        Me.nom_cuenta_credito_causacion.Width = 200
        '
        'cod_cuenta_banco_pago
        '
        Me.cod_cuenta_banco_pago.DataPropertyName = "cod_cuenta_banco_pago"
        Me.cod_cuenta_banco_pago.HeaderText = "Cód. banco"
        Me.cod_cuenta_banco_pago.Name = "cod_cuenta_banco_pago"
        Me.cod_cuenta_banco_pago.ReadOnly = True
        '
        'nom_cuenta_banco_pago
        '
        Me.nom_cuenta_banco_pago.DataPropertyName = "nom_cuenta_banco_pago"
        Me.nom_cuenta_banco_pago.HeaderText = "Cuenta banco"
        Me.nom_cuenta_banco_pago.Name = "nom_cuenta_banco_pago"
        Me.nom_cuenta_banco_pago.ReadOnly = True
        Me.nom_cuenta_banco_pago.Width = 200
        '
        'nom_entidad_salud
        '
        Me.nom_entidad_salud.DataPropertyName = "nom_entidad_salud"
        Me.nom_entidad_salud.HeaderText = "Entidad salud"
        Me.nom_entidad_salud.Name = "nom_entidad_salud"
        Me.nom_entidad_salud.ReadOnly = True
        Me.nom_entidad_salud.Width = 200
        '
        'nom_entidad_pension
        '
        Me.nom_entidad_pension.DataPropertyName = "nom_entidad_pension"
        Me.nom_entidad_pension.HeaderText = "Entidad pensión"
        Me.nom_entidad_pension.Name = "nom_entidad_pension"
        Me.nom_entidad_pension.ReadOnly = True
        Me.nom_entidad_pension.Width = 200
        '
        'nom_entidad_cesantias
        '
        Me.nom_entidad_cesantias.DataPropertyName = "nom_aporte_cesantias"
        Me.nom_entidad_cesantias.HeaderText = "Entidad cesantías"
        Me.nom_entidad_cesantias.Name = "nom_entidad_cesantias"
        Me.nom_entidad_cesantias.ReadOnly = True
        Me.nom_entidad_cesantias.Width = 200
        '
        'frmSalarioTercero
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 361)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.dgvSalarioPersonal)
        Me.Controls.Add(Me.grp)
        Me.Name = "frmSalarioTercero"
        Me.Text = "Salario Personal"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvSalarioPersonal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents grp As System.Windows.Forms.GroupBox
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents rbtPersonal As SySObjects.SySRadioButton
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents rbtIdentificacion As SySObjects.SySRadioButton
    Friend WithEvents dgvSalarioPersonal As System.Windows.Forms.DataGridView
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmBuscar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmImprimir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ide_salario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_salario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dia_trabajados As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_hora_salario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_maximo_descuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_presupuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_presupuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_debito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_debito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_credito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_credito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_banco_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_banco_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_entidad_salud As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_entidad_pension As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_entidad_cesantias As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
