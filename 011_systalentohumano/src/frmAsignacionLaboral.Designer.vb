<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAsignacionLaboral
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
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.cboCentroCosto = New SySObjects.SySComboBox()
        Me.chkCargoActual = New SySObjects.SySCheckBox()
        Me.txtNit = New SySObjects.SySTextBox()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtCentroCosto = New SySObjects.SySRadioButton()
        Me.rbtNit = New SySObjects.SySRadioButton()
        Me.rbtIdentificacion = New SySObjects.SySRadioButton()
        Me.rbtPersonal = New SySObjects.SySRadioButton()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvPersonal = New System.Windows.Forms.DataGridView()
        Me.ide_tercero_cargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_identificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pri_apellido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.seg_apellido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pri_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.otr_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dir_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sex_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.car_actual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_seccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_clase_nomina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.administrativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asistencial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sal_basico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tiempo_cargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tercero_jefe_actual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_centro_costo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.grp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvPersonal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.BackColor = System.Drawing.SystemColors.Control
        Me.grp.Controls.Add(Me.cboCentroCosto)
        Me.grp.Controls.Add(Me.chkCargoActual)
        Me.grp.Controls.Add(Me.txtNit)
        Me.grp.Controls.Add(Me.txtIdentificacion)
        Me.grp.Controls.Add(Me.txtNombre)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.Panel1)
        Me.grp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp.Location = New System.Drawing.Point(24, 20)
        Me.grp.Name = "grp"
        Me.grp.Padding = New System.Windows.Forms.Padding(0)
        Me.grp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp.Size = New System.Drawing.Size(536, 148)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        Me.grp.Visible = False
        '
        'cboCentroCosto
        '
        Me.cboCentroCosto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCentroCosto.Enabled = False
        Me.cboCentroCosto.FormattingEnabled = True
        Me.cboCentroCosto.Location = New System.Drawing.Point(120, 100)
        Me.cboCentroCosto.Name = "cboCentroCosto"
        Me.cboCentroCosto.Size = New System.Drawing.Size(300, 21)
        Me.cboCentroCosto.SyS.AllowNullValue = False
        Me.cboCentroCosto.SyS.AutoTab = True
        Me.cboCentroCosto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboCentroCosto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboCentroCosto.TabIndex = 7
        '
        'chkCargoActual
        '
        Me.chkCargoActual.AutoSize = True
        Me.chkCargoActual.Location = New System.Drawing.Point(16, 128)
        Me.chkCargoActual.Name = "chkCargoActual"
        Me.chkCargoActual.Size = New System.Drawing.Size(125, 17)
        Me.chkCargoActual.TabIndex = 8
        Me.chkCargoActual.Text = "Sólo cargo actual (S)"
        Me.chkCargoActual.UseVisualStyleBackColor = True
        '
        'txtNit
        '
        Me.txtNit.BackColor = System.Drawing.SystemColors.Control
        Me.txtNit.Enabled = False
        Me.txtNit.Location = New System.Drawing.Point(120, 72)
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Size = New System.Drawing.Size(300, 20)
        Me.txtNit.SyS.AllowNullValue = True
        Me.txtNit.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNit.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNit.SyS.FormatText = Nothing
        Me.txtNit.SyS.MaxValue = 0.0R
        Me.txtNit.SyS.MinValue = 0.0R
        Me.txtNit.TabIndex = 5
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtIdentificacion.Enabled = False
        Me.txtIdentificacion.Location = New System.Drawing.Point(120, 42)
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(300, 20)
        Me.txtIdentificacion.SyS.AllowNullValue = True
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0.0R
        Me.txtIdentificacion.SyS.MinValue = 0.0R
        Me.txtIdentificacion.TabIndex = 3
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Window
        Me.txtNombre.Location = New System.Drawing.Point(120, 16)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(300, 20)
        Me.txtNombre.SyS.AllowNullValue = True
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0.0R
        Me.txtNombre.SyS.MinValue = 0.0R
        Me.txtNombre.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(432, 60)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnBuscar.TabIndex = 9
        Me.btnBuscar.Text = "&Buscar"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtCentroCosto)
        Me.Panel1.Controls.Add(Me.rbtNit)
        Me.Panel1.Controls.Add(Me.rbtIdentificacion)
        Me.Panel1.Controls.Add(Me.rbtPersonal)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(108, 116)
        Me.Panel1.TabIndex = 0
        '
        'rbtCentroCosto
        '
        Me.rbtCentroCosto.AutoSize = True
        Me.rbtCentroCosto.Location = New System.Drawing.Point(8, 88)
        Me.rbtCentroCosto.Name = "rbtCentroCosto"
        Me.rbtCentroCosto.Size = New System.Drawing.Size(86, 17)
        Me.rbtCentroCosto.SyS.AutoTab = True
        Me.rbtCentroCosto.TabIndex = 6
        Me.rbtCentroCosto.Text = "Ce&ntro Costo"
        Me.rbtCentroCosto.UseVisualStyleBackColor = True
        '
        'rbtNit
        '
        Me.rbtNit.AutoSize = True
        Me.rbtNit.Location = New System.Drawing.Point(8, 60)
        Me.rbtNit.Name = "rbtNit"
        Me.rbtNit.Size = New System.Drawing.Size(52, 17)
        Me.rbtNit.SyS.AutoTab = True
        Me.rbtNit.TabIndex = 4
        Me.rbtNit.Text = "N.I.&T."
        Me.rbtNit.UseVisualStyleBackColor = True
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
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(573, 24)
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
        'dgvPersonal
        '
        Me.dgvPersonal.AllowUserToAddRows = False
        Me.dgvPersonal.AllowUserToDeleteRows = False
        Me.dgvPersonal.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPersonal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPersonal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_tercero_cargo, Me.cod_ter, Me.nit_ter, Me.num_identificacion, Me.pri_apellido, Me.seg_apellido, Me.pri_nombre, Me.otr_nombre, Me.dir_ter, Me.sex_tercero, Me.car_actual, Me.nom_seccion, Me.nom_clase_nomina, Me.nom_cargo, Me.administrativo, Me.asistencial, Me.sal_basico, Me.fec_ingreso, Me.fec_egreso, Me.tiempo_cargo, Me.nom_tercero_jefe_actual, Me.nom_centro_costo, Me.nom_pais})
        Me.dgvPersonal.Location = New System.Drawing.Point(12, 208)
        Me.dgvPersonal.MultiSelect = False
        Me.dgvPersonal.Name = "dgvPersonal"
        Me.dgvPersonal.ReadOnly = True
        Me.dgvPersonal.RowHeadersWidth = 24
        Me.dgvPersonal.RowTemplate.Height = 18
        Me.dgvPersonal.Size = New System.Drawing.Size(548, 80)
        Me.dgvPersonal.TabIndex = 19
        '
        'ide_tercero_cargo
        '
        Me.ide_tercero_cargo.HeaderText = "ide tercero cargo"
        Me.ide_tercero_cargo.Name = "ide_tercero_cargo"
        Me.ide_tercero_cargo.ReadOnly = True
        Me.ide_tercero_cargo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_tercero_cargo.Visible = False
        '
        'cod_ter
        '
        Me.cod_ter.HeaderText = "Código Tercero"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_ter.Visible = False
        Me.cod_ter.Width = 46
        '
        'nit_ter
        '
        Me.nit_ter.HeaderText = "NIT"
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        Me.nit_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'num_identificacion
        '
        Me.num_identificacion.HeaderText = "Nº Identificación"
        Me.num_identificacion.Name = "num_identificacion"
        Me.num_identificacion.ReadOnly = True
        Me.num_identificacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'pri_apellido
        '
        Me.pri_apellido.HeaderText = "Primer apellido"
        Me.pri_apellido.Name = "pri_apellido"
        Me.pri_apellido.ReadOnly = True
        Me.pri_apellido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pri_apellido.Width = 120
        '
        'seg_apellido
        '
        Me.seg_apellido.HeaderText = "Segundo apellido"
        Me.seg_apellido.Name = "seg_apellido"
        Me.seg_apellido.ReadOnly = True
        Me.seg_apellido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.seg_apellido.Width = 120
        '
        'pri_nombre
        '
        Me.pri_nombre.HeaderText = "Primer nombre"
        Me.pri_nombre.Name = "pri_nombre"
        Me.pri_nombre.ReadOnly = True
        Me.pri_nombre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pri_nombre.Width = 120
        '
        'otr_nombre
        '
        Me.otr_nombre.HeaderText = "Otros nombres"
        Me.otr_nombre.Name = "otr_nombre"
        Me.otr_nombre.ReadOnly = True
        Me.otr_nombre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.otr_nombre.Width = 120
        '
        'dir_ter
        '
        Me.dir_ter.HeaderText = "Dirección"
        Me.dir_ter.Name = "dir_ter"
        Me.dir_ter.ReadOnly = True
        Me.dir_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dir_ter.Visible = False
        Me.dir_ter.Width = 250
        '
        'sex_tercero
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = Nothing
        Me.sex_tercero.DefaultCellStyle = DataGridViewCellStyle2
        Me.sex_tercero.HeaderText = "Sexo"
        Me.sex_tercero.Name = "sex_tercero"
        Me.sex_tercero.ReadOnly = True
        Me.sex_tercero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.sex_tercero.Visible = False
        Me.sex_tercero.Width = 37
        '
        'car_actual
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.car_actual.DefaultCellStyle = DataGridViewCellStyle3
        Me.car_actual.HeaderText = "Car. Actual"
        Me.car_actual.Name = "car_actual"
        Me.car_actual.ReadOnly = True
        Me.car_actual.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.car_actual.Width = 65
        '
        'nom_seccion
        '
        DataGridViewCellStyle4.Format = "dd - MMM - yyyy"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.nom_seccion.DefaultCellStyle = DataGridViewCellStyle4
        Me.nom_seccion.HeaderText = "Sección"
        Me.nom_seccion.Name = "nom_seccion"
        Me.nom_seccion.ReadOnly = True
        Me.nom_seccion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_seccion.Width = 150
        '
        'nom_clase_nomina
        '
        Me.nom_clase_nomina.HeaderText = "Clase Nómina"
        Me.nom_clase_nomina.Name = "nom_clase_nomina"
        Me.nom_clase_nomina.ReadOnly = True
        Me.nom_clase_nomina.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_clase_nomina.Width = 150
        '
        'nom_cargo
        '
        Me.nom_cargo.HeaderText = "Cargo"
        Me.nom_cargo.Name = "nom_cargo"
        Me.nom_cargo.ReadOnly = True
        Me.nom_cargo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_cargo.Width = 150
        '
        'administrativo
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.administrativo.DefaultCellStyle = DataGridViewCellStyle5
        Me.administrativo.HeaderText = "Administrativo"
        Me.administrativo.Name = "administrativo"
        Me.administrativo.ReadOnly = True
        Me.administrativo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'asistencial
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.asistencial.DefaultCellStyle = DataGridViewCellStyle6
        Me.asistencial.HeaderText = "Asistencial"
        Me.asistencial.Name = "asistencial"
        Me.asistencial.ReadOnly = True
        Me.asistencial.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'sal_basico
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.sal_basico.DefaultCellStyle = DataGridViewCellStyle7
        Me.sal_basico.HeaderText = "Básico"
        Me.sal_basico.Name = "sal_basico"
        Me.sal_basico.ReadOnly = True
        Me.sal_basico.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fec_ingreso
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "dd - MMM - yyyy"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.fec_ingreso.DefaultCellStyle = DataGridViewCellStyle8
        Me.fec_ingreso.HeaderText = "Fec. Ingreso"
        Me.fec_ingreso.Name = "fec_ingreso"
        Me.fec_ingreso.ReadOnly = True
        Me.fec_ingreso.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.fec_ingreso.Width = 75
        '
        'fec_egreso
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "dd - MMM - yyyy"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.fec_egreso.DefaultCellStyle = DataGridViewCellStyle9
        Me.fec_egreso.HeaderText = "Fec. Egreso"
        Me.fec_egreso.Name = "fec_egreso"
        Me.fec_egreso.ReadOnly = True
        Me.fec_egreso.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.fec_egreso.Width = 75
        '
        'tiempo_cargo
        '
        Me.tiempo_cargo.HeaderText = "Tiempo Laboró"
        Me.tiempo_cargo.Name = "tiempo_cargo"
        Me.tiempo_cargo.ReadOnly = True
        Me.tiempo_cargo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tiempo_cargo.Width = 150
        '
        'nom_tercero_jefe_actual
        '
        Me.nom_tercero_jefe_actual.HeaderText = "Jefe Inmediato"
        Me.nom_tercero_jefe_actual.Name = "nom_tercero_jefe_actual"
        Me.nom_tercero_jefe_actual.ReadOnly = True
        Me.nom_tercero_jefe_actual.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_tercero_jefe_actual.Width = 150
        '
        'nom_centro_costo
        '
        Me.nom_centro_costo.HeaderText = "Centro Costo"
        Me.nom_centro_costo.Name = "nom_centro_costo"
        Me.nom_centro_costo.ReadOnly = True
        Me.nom_centro_costo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_centro_costo.Width = 200
        '
        'nom_pais
        '
        Me.nom_pais.HeaderText = "Nacionalidad"
        Me.nom_pais.Name = "nom_pais"
        Me.nom_pais.ReadOnly = True
        Me.nom_pais.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_pais.Visible = False
        '
        'sst
        '
        Me.sst.AutoSize = False
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotalRegistros, Me.stbRegistroXdeY})
        Me.sst.Location = New System.Drawing.Point(0, 308)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(599, 20)
        Me.sst.TabIndex = 20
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
        'frmAsignacionLaboral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(599, 328)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.dgvPersonal)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Name = "frmAsignacionLaboral"
        Me.Text = "Asignación Laboral"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvPersonal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents grp As System.Windows.Forms.GroupBox
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents rbtPersonal As SySObjects.SySRadioButton
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents rbtIdentificacion As SySObjects.SySRadioButton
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
    Friend WithEvents dgvPersonal As System.Windows.Forms.DataGridView
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotalRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbRegistroXdeY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkCargoActual As SySObjects.SySCheckBox
    Friend WithEvents cboCentroCosto As SySObjects.SySComboBox
    Friend WithEvents rbtCentroCosto As SySObjects.SySRadioButton
    Friend WithEvents txtNit As SySObjects.SySTextBox
    Friend WithEvents rbtNit As SySObjects.SySRadioButton
    Friend WithEvents ide_tercero_cargo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_identificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pri_apellido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents seg_apellido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pri_nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents otr_nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dir_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sex_tercero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents car_actual As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_seccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_clase_nomina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cargo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents administrativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents asistencial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sal_basico As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fec_ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fec_egreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tiempo_cargo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_tercero_jefe_actual As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_centro_costo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_pais As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
