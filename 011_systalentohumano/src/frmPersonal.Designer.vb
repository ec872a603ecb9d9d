Partial Class frmPersonal
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersonal))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.cboEstado = New SySObjects.SySComboBox()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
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
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbTotalAdicional = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgvExperienciaLaboral = New System.Windows.Forms.DataGridView()
        Me.ide_experiencia_laboral = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.causa_retiro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_retiro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.esactual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.años = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.meses = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_dep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_mun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_mun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pag_web = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.tel_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dir_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_contrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.modalidad_contrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dependencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcion_labor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdioma = New System.Windows.Forms.DataGridView()
        Me.ide_idioma_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_idioma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.intensidad_horas_idioma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.graduado_idioma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.habla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.escribe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.instituto_idioma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEducacionSuperior = New System.Windows.Forms.DataGridView()
        Me.ide_educacion_superior = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.modalidad_academica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.semestre_aprobo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.intensidad_horas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.graduado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.titulo_obtenido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mes_termina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno_termina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tarjeta_profesional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.instituto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotalIndependiente = New SySObjects.SySTextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtTotalPublicoPrivado = New SySObjects.SySTextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtTotalPrivado = New SySObjects.SySTextBox()
        Me.txtTotalPublico = New SySObjects.SySTextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtTotalExperienciaMeses = New SySObjects.SySTextBox()
        Me.txtTotalExperienciaAños = New SySObjects.SySTextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnAyuda = New System.Windows.Forms.Button()
        Me.spl = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.splitG = New System.Windows.Forms.SplitContainer()
        Me.picPersona = New System.Windows.Forms.PictureBox()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpExperianciaLaboral = New System.Windows.Forms.TabPage()
        Me.tbpProfesion = New System.Windows.Forms.TabPage()
        Me.dgvProfesion = New System.Windows.Forms.DataGridView()
        Me.ide_profesion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_profesion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_profesion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbpEspecialidad = New System.Windows.Forms.TabPage()
        Me.dgvEspecialidad = New System.Windows.Forms.DataGridView()
        Me.ide_especialidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_especialidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_especialidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbpEducacionSuperior = New System.Windows.Forms.TabPage()
        Me.tbpConocimientoAdicional = New System.Windows.Forms.TabPage()
        Me.dgvConocimientoAdicional = New System.Windows.Forms.DataGridView()
        Me.ide_conocimiento_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conocimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.habiliad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbpIdiomas = New System.Windows.Forms.TabPage()
        Me.tbpReferencias = New System.Windows.Forms.TabPage()
        Me.dgvReferencias = New System.Windows.Forms.DataGridView()
        Me.nombre_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_pais_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_dep_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_mun_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tel_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.car_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tipo_identificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_identificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dig_verificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pri_apellido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.seg_apellido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pri_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.otr_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_pais_nacionalidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dir_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tel_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_nacimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_pais_nacimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_mun_nacimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sex_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_libreta_militar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clase_libreta_militar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.educacion_basica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.titulo_educacion_basica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grupo_sanguineo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_rut = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_licencia_conduccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_registro_hv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tiempohv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_centro_costo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.administrativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asistencial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.estado_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvPersonal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        CType(Me.dgvExperienciaLaboral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvIdioma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEducacionSuperior, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.spl.Panel1.SuspendLayout()
        Me.spl.Panel2.SuspendLayout()
        Me.spl.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.splitG.Panel1.SuspendLayout()
        Me.splitG.Panel2.SuspendLayout()
        Me.splitG.SuspendLayout()
        CType(Me.picPersona, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbc.SuspendLayout()
        Me.tbpExperianciaLaboral.SuspendLayout()
        Me.tbpProfesion.SuspendLayout()
        CType(Me.dgvProfesion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpEspecialidad.SuspendLayout()
        CType(Me.dgvEspecialidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpEducacionSuperior.SuspendLayout()
        Me.tbpConocimientoAdicional.SuspendLayout()
        CType(Me.dgvConocimientoAdicional, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpIdiomas.SuspendLayout()
        Me.tbpReferencias.SuspendLayout()
        CType(Me.dgvReferencias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.BackColor = System.Drawing.SystemColors.Control
        Me.grp.Controls.Add(Me.cboEstado)
        Me.grp.Controls.Add(Me.txtIdentificacion)
        Me.grp.Controls.Add(Me.txtNombre)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.Panel1)
        Me.grp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp.Location = New System.Drawing.Point(8, -3)
        Me.grp.Name = "grp"
        Me.grp.Padding = New System.Windows.Forms.Padding(0)
        Me.grp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp.Size = New System.Drawing.Size(536, 95)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'cboEstado
        '
        Me.cboEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEstado.FormattingEnabled = True
        Me.cboEstado.Location = New System.Drawing.Point(120, 67)
        Me.cboEstado.Name = "cboEstado"
        Me.cboEstado.Size = New System.Drawing.Size(300, 21)
        Me.cboEstado.SyS.AllowNullValue = False
        Me.cboEstado.SyS.AutoTab = True
        Me.cboEstado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboEstado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboEstado.TabIndex = 8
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
        Me.btnBuscar.Location = New System.Drawing.Point(432, 33)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnBuscar.TabIndex = 6
        Me.btnBuscar.Text = "&Buscar"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.rbtIdentificacion)
        Me.Panel1.Controls.Add(Me.rbtPersonal)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(108, 81)
        Me.Panel1.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(27, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Estado:"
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
        Me.MainMenu1.Size = New System.Drawing.Size(570, 24)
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
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPersonal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvPersonal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_ter, Me.nom_tipo_identificacion, Me.nit_ter, Me.num_identificacion, Me.dig_verificacion, Me.pri_apellido, Me.seg_apellido, Me.pri_nombre, Me.otr_nombre, Me.nom_pais_nacionalidad, Me.dir_ter, Me.tel_ter, Me.email, Me.fec_nacimiento, Me.edad, Me.nom_pais_nacimiento, Me.nom_mun_nacimiento, Me.sex_tercero, Me.num_libreta_militar, Me.clase_libreta_militar, Me.educacion_basica, Me.titulo_educacion_basica, Me.grupo_sanguineo, Me.num_rut, Me.num_licencia_conduccion, Me.categoria, Me.fec_registro_hv, Me.tiempohv, Me.nom_centro_costo, Me.nom_cargo, Me.administrativo, Me.asistencial, Me.estado_tercero})
        Me.dgvPersonal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPersonal.Location = New System.Drawing.Point(0, 0)
        Me.dgvPersonal.MultiSelect = False
        Me.dgvPersonal.Name = "dgvPersonal"
        Me.dgvPersonal.ReadOnly = True
        Me.dgvPersonal.RowHeadersWidth = 24
        Me.dgvPersonal.RowTemplate.Height = 18
        Me.dgvPersonal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPersonal.Size = New System.Drawing.Size(425, 157)
        Me.dgvPersonal.TabIndex = 17
        '
        'sst
        '
        Me.sst.AutoSize = False
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotalRegistros, Me.stbRegistroXdeY, Me.stbTotalAdicional, Me.stbRegistroXdeY2})
        Me.sst.Location = New System.Drawing.Point(0, 467)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(551, 20)
        Me.sst.TabIndex = 18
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
        'stbTotalAdicional
        '
        Me.stbTotalAdicional.AutoSize = False
        Me.stbTotalAdicional.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbTotalAdicional.Name = "stbTotalAdicional"
        Me.stbTotalAdicional.Size = New System.Drawing.Size(155, 15)
        Me.stbTotalAdicional.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbRegistroXdeY2
        '
        Me.stbRegistroXdeY2.AutoSize = False
        Me.stbRegistroXdeY2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbRegistroXdeY2.Name = "stbRegistroXdeY2"
        Me.stbRegistroXdeY2.Size = New System.Drawing.Size(155, 15)
        Me.stbRegistroXdeY2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvExperienciaLaboral
        '
        Me.dgvExperienciaLaboral.AllowUserToAddRows = False
        Me.dgvExperienciaLaboral.AllowUserToDeleteRows = False
        Me.dgvExperienciaLaboral.AllowUserToResizeRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        Me.dgvExperienciaLaboral.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvExperienciaLaboral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvExperienciaLaboral.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_experiencia_laboral, Me.nom_empresa, Me.tipo_empresa, Me.horario, Me.causa_retiro, Me.fec_ingreso, Me.fec_retiro, Me.esactual, Me.años, Me.meses, Me.ide_pais, Me.nom_pais, Me.nom_dep, Me.ide_mun, Me.nom_mun, Me.email_empresa, Me.pag_web, Me.tel_empresa, Me.dir_empresa, Me.cargo, Me.tipo_contrato, Me.modalidad_contrato, Me.dependencia, Me.descripcion_labor})
        Me.dgvExperienciaLaboral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExperienciaLaboral.Location = New System.Drawing.Point(4, 4)
        Me.dgvExperienciaLaboral.MultiSelect = False
        Me.dgvExperienciaLaboral.Name = "dgvExperienciaLaboral"
        Me.dgvExperienciaLaboral.ReadOnly = True
        Me.dgvExperienciaLaboral.RowHeadersWidth = 24
        Me.dgvExperienciaLaboral.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvExperienciaLaboral.RowTemplate.Height = 18
        Me.dgvExperienciaLaboral.Size = New System.Drawing.Size(534, 45)
        Me.dgvExperienciaLaboral.TabIndex = 28
        '
        'ide_experiencia_laboral
        '
        Me.ide_experiencia_laboral.DataPropertyName = "ide_experiencia_laboral"
        Me.ide_experiencia_laboral.HeaderText = "IDE experioancia laborarl"
        Me.ide_experiencia_laboral.Name = "ide_experiencia_laboral"
        Me.ide_experiencia_laboral.ReadOnly = True
        Me.ide_experiencia_laboral.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_experiencia_laboral.Visible = False
        '
        'nom_empresa
        '
        Me.nom_empresa.DataPropertyName = "nom_empresa"
        Me.nom_empresa.HeaderText = "Nombre Empresa"
        Me.nom_empresa.Name = "nom_empresa"
        Me.nom_empresa.ReadOnly = True
        Me.nom_empresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_empresa.Width = 250
        '
        'tipo_empresa
        '
        Me.tipo_empresa.DataPropertyName = "tipo_empresa"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.tipo_empresa.DefaultCellStyle = DataGridViewCellStyle25
        Me.tipo_empresa.HeaderText = "Tipo"
        Me.tipo_empresa.Name = "tipo_empresa"
        Me.tipo_empresa.ReadOnly = True
        Me.tipo_empresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tipo_empresa.Width = 40
        '
        'horario
        '
        Me.horario.DataPropertyName = "horario"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.horario.DefaultCellStyle = DataGridViewCellStyle19
        Me.horario.HeaderText = "Horario"
        Me.horario.Name = "horario"
        Me.horario.ReadOnly = True
        Me.horario.Width = 65
        '
        'causa_retiro
        '
        Me.causa_retiro.DataPropertyName = "causa_retiro"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.causa_retiro.DefaultCellStyle = DataGridViewCellStyle20
        Me.causa_retiro.HeaderText = "Causa Retiro"
        Me.causa_retiro.Name = "causa_retiro"
        Me.causa_retiro.ReadOnly = True
        Me.causa_retiro.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.causa_retiro.Width = 75
        '
        'fec_ingreso
        '
        Me.fec_ingreso.DataPropertyName = "fec_ingreso"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.Format = "d"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.fec_ingreso.DefaultCellStyle = DataGridViewCellStyle21
        Me.fec_ingreso.HeaderText = "Ingreso"
        Me.fec_ingreso.Name = "fec_ingreso"
        Me.fec_ingreso.ReadOnly = True
        Me.fec_ingreso.Width = 70
        '
        'fec_retiro
        '
        Me.fec_retiro.DataPropertyName = "fec_retiro"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.Format = "d"
        Me.fec_retiro.DefaultCellStyle = DataGridViewCellStyle22
        Me.fec_retiro.HeaderText = "Retiro"
        Me.fec_retiro.Name = "fec_retiro"
        Me.fec_retiro.ReadOnly = True
        Me.fec_retiro.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.fec_retiro.Width = 70
        '
        'esactual
        '
        Me.esactual.DataPropertyName = "esactual"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.esactual.DefaultCellStyle = DataGridViewCellStyle23
        Me.esactual.HeaderText = "Vigente"
        Me.esactual.Name = "esactual"
        Me.esactual.ReadOnly = True
        Me.esactual.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.esactual.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.esactual.Width = 50
        '
        'años
        '
        Me.años.DataPropertyName = "anno_experiencia"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle24.Format = "N0"
        DataGridViewCellStyle24.NullValue = "0"
        Me.años.DefaultCellStyle = DataGridViewCellStyle24
        Me.años.HeaderText = "Exp. Años"
        Me.años.Name = "años"
        Me.años.ReadOnly = True
        Me.años.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.años.Width = 70
        '
        'meses
        '
        Me.meses.DataPropertyName = "mes_experiencia"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle26.Format = "N0"
        DataGridViewCellStyle26.NullValue = "0"
        Me.meses.DefaultCellStyle = DataGridViewCellStyle26
        Me.meses.HeaderText = "Exp. Meses"
        Me.meses.Name = "meses"
        Me.meses.ReadOnly = True
        Me.meses.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.meses.Width = 70
        '
        'ide_pais
        '
        Me.ide_pais.DataPropertyName = "ide_pais"
        Me.ide_pais.HeaderText = "IDE pais"
        Me.ide_pais.Name = "ide_pais"
        Me.ide_pais.ReadOnly = True
        Me.ide_pais.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_pais.Visible = False
        '
        'nom_pais
        '
        Me.nom_pais.DataPropertyName = "nom_pais"
        Me.nom_pais.HeaderText = "País"
        Me.nom_pais.Name = "nom_pais"
        Me.nom_pais.ReadOnly = True
        Me.nom_pais.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'nom_dep
        '
        Me.nom_dep.DataPropertyName = "nom_dep"
        Me.nom_dep.HeaderText = "Departamento"
        Me.nom_dep.Name = "nom_dep"
        Me.nom_dep.ReadOnly = True
        Me.nom_dep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ide_mun
        '
        Me.ide_mun.DataPropertyName = "ide_mun"
        Me.ide_mun.HeaderText = "IDE MUnicipio"
        Me.ide_mun.Name = "ide_mun"
        Me.ide_mun.ReadOnly = True
        Me.ide_mun.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_mun.Visible = False
        '
        'nom_mun
        '
        Me.nom_mun.DataPropertyName = "nom_mun"
        Me.nom_mun.HeaderText = "Municipio"
        Me.nom_mun.Name = "nom_mun"
        Me.nom_mun.ReadOnly = True
        Me.nom_mun.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'email_empresa
        '
        Me.email_empresa.DataPropertyName = "email_empresa"
        Me.email_empresa.HeaderText = "E-Mail"
        Me.email_empresa.Name = "email_empresa"
        Me.email_empresa.ReadOnly = True
        Me.email_empresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'pag_web
        '
        Me.pag_web.DataPropertyName = "pag_web"
        Me.pag_web.HeaderText = "Página Web"
        Me.pag_web.Name = "pag_web"
        Me.pag_web.ReadOnly = True
        Me.pag_web.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pag_web.Width = 120
        '
        'tel_empresa
        '
        Me.tel_empresa.DataPropertyName = "tel_empresa"
        Me.tel_empresa.HeaderText = "Teléfono"
        Me.tel_empresa.Name = "tel_empresa"
        Me.tel_empresa.ReadOnly = True
        Me.tel_empresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dir_empresa
        '
        Me.dir_empresa.DataPropertyName = "dir_empresa"
        Me.dir_empresa.HeaderText = "Dirección"
        Me.dir_empresa.Name = "dir_empresa"
        Me.dir_empresa.ReadOnly = True
        Me.dir_empresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cargo
        '
        Me.cargo.DataPropertyName = "nom_cargo"
        Me.cargo.HeaderText = "Cargo"
        Me.cargo.Name = "cargo"
        Me.cargo.ReadOnly = True
        Me.cargo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tipo_contrato
        '
        Me.tipo_contrato.DataPropertyName = "tipo_contrato"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.tipo_contrato.DefaultCellStyle = DataGridViewCellStyle27
        Me.tipo_contrato.HeaderText = "Tipo Contrato"
        Me.tipo_contrato.Name = "tipo_contrato"
        Me.tipo_contrato.ReadOnly = True
        Me.tipo_contrato.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tipo_contrato.Width = 80
        '
        'modalidad_contrato
        '
        Me.modalidad_contrato.DataPropertyName = "modalidad_contrato"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.modalidad_contrato.DefaultCellStyle = DataGridViewCellStyle28
        Me.modalidad_contrato.HeaderText = "Modalidad Contrato"
        Me.modalidad_contrato.Name = "modalidad_contrato"
        Me.modalidad_contrato.ReadOnly = True
        Me.modalidad_contrato.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.modalidad_contrato.Width = 110
        '
        'dependencia
        '
        Me.dependencia.DataPropertyName = "nom_centro_costo"
        Me.dependencia.HeaderText = "Centro Costo"
        Me.dependencia.Name = "dependencia"
        Me.dependencia.ReadOnly = True
        Me.dependencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'descripcion_labor
        '
        Me.descripcion_labor.DataPropertyName = "descripcion_labor"
        Me.descripcion_labor.HeaderText = "Descripción Labor Desempeñada"
        Me.descripcion_labor.Name = "descripcion_labor"
        Me.descripcion_labor.ReadOnly = True
        Me.descripcion_labor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descripcion_labor.Width = 300
        '
        'dgvIdioma
        '
        Me.dgvIdioma.AllowUserToAddRows = False
        Me.dgvIdioma.AllowUserToResizeRows = False
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        Me.dgvIdioma.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        Me.dgvIdioma.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvIdioma.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_idioma_tercero, Me.nom_idioma, Me.intensidad_horas_idioma, Me.graduado_idioma, Me.habla, Me.lee, Me.escribe, Me.instituto_idioma})
        Me.dgvIdioma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvIdioma.Location = New System.Drawing.Point(3, 3)
        Me.dgvIdioma.MultiSelect = False
        Me.dgvIdioma.Name = "dgvIdioma"
        Me.dgvIdioma.ReadOnly = True
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdioma.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.dgvIdioma.RowHeadersWidth = 24
        Me.dgvIdioma.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvIdioma.RowTemplate.Height = 18
        Me.dgvIdioma.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvIdioma.Size = New System.Drawing.Size(522, 126)
        Me.dgvIdioma.TabIndex = 25
        '
        'ide_idioma_tercero
        '
        Me.ide_idioma_tercero.DataPropertyName = "ide_idioma_tercero"
        Me.ide_idioma_tercero.HeaderText = "IDE ideioma tercero"
        Me.ide_idioma_tercero.Name = "ide_idioma_tercero"
        Me.ide_idioma_tercero.ReadOnly = True
        Me.ide_idioma_tercero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_idioma_tercero.Visible = False
        '
        'nom_idioma
        '
        Me.nom_idioma.DataPropertyName = "nom_idioma"
        Me.nom_idioma.HeaderText = "Idioma"
        Me.nom_idioma.Name = "nom_idioma"
        Me.nom_idioma.ReadOnly = True
        Me.nom_idioma.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.nom_idioma.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_idioma.Width = 250
        '
        'intensidad_horas_idioma
        '
        Me.intensidad_horas_idioma.DataPropertyName = "intensidad_horas"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.intensidad_horas_idioma.DefaultCellStyle = DataGridViewCellStyle31
        Me.intensidad_horas_idioma.HeaderText = "Horas"
        Me.intensidad_horas_idioma.Name = "intensidad_horas_idioma"
        Me.intensidad_horas_idioma.ReadOnly = True
        Me.intensidad_horas_idioma.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.intensidad_horas_idioma.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.intensidad_horas_idioma.Width = 39
        '
        'graduado_idioma
        '
        Me.graduado_idioma.DataPropertyName = "graduado"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.graduado_idioma.DefaultCellStyle = DataGridViewCellStyle32
        Me.graduado_idioma.HeaderText = "Graduado"
        Me.graduado_idioma.Name = "graduado_idioma"
        Me.graduado_idioma.ReadOnly = True
        Me.graduado_idioma.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.graduado_idioma.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.graduado_idioma.Width = 56
        '
        'habla
        '
        Me.habla.DataPropertyName = "habla"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.habla.DefaultCellStyle = DataGridViewCellStyle33
        Me.habla.HeaderText = "Habla"
        Me.habla.Name = "habla"
        Me.habla.ReadOnly = True
        Me.habla.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.habla.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.habla.Width = 50
        '
        'lee
        '
        Me.lee.DataPropertyName = "lee"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.lee.DefaultCellStyle = DataGridViewCellStyle34
        Me.lee.HeaderText = "Lee"
        Me.lee.Name = "lee"
        Me.lee.ReadOnly = True
        Me.lee.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lee.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.lee.Width = 50
        '
        'escribe
        '
        Me.escribe.DataPropertyName = "escribe"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.escribe.DefaultCellStyle = DataGridViewCellStyle35
        Me.escribe.HeaderText = "Escribe"
        Me.escribe.Name = "escribe"
        Me.escribe.ReadOnly = True
        Me.escribe.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.escribe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.escribe.Width = 55
        '
        'instituto_idioma
        '
        Me.instituto_idioma.DataPropertyName = "instituto"
        Me.instituto_idioma.HeaderText = "Instituto"
        Me.instituto_idioma.Name = "instituto_idioma"
        Me.instituto_idioma.ReadOnly = True
        Me.instituto_idioma.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.instituto_idioma.Width = 110
        '
        'dgvEducacionSuperior
        '
        Me.dgvEducacionSuperior.AllowUserToAddRows = False
        Me.dgvEducacionSuperior.AllowUserToResizeRows = False
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        Me.dgvEducacionSuperior.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle36
        Me.dgvEducacionSuperior.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEducacionSuperior.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_educacion_superior, Me.modalidad_academica, Me.semestre_aprobo, Me.intensidad_horas, Me.graduado, Me.titulo_obtenido, Me.mes_termina, Me.anno_termina, Me.tarjeta_profesional, Me.instituto})
        Me.dgvEducacionSuperior.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEducacionSuperior.Location = New System.Drawing.Point(3, 3)
        Me.dgvEducacionSuperior.MultiSelect = False
        Me.dgvEducacionSuperior.Name = "dgvEducacionSuperior"
        Me.dgvEducacionSuperior.ReadOnly = True
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEducacionSuperior.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.dgvEducacionSuperior.RowHeadersWidth = 24
        Me.dgvEducacionSuperior.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvEducacionSuperior.RowTemplate.Height = 18
        Me.dgvEducacionSuperior.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEducacionSuperior.Size = New System.Drawing.Size(522, 126)
        Me.dgvEducacionSuperior.TabIndex = 24
        '
        'ide_educacion_superior
        '
        Me.ide_educacion_superior.DataPropertyName = "ide_educacion_superior"
        Me.ide_educacion_superior.HeaderText = "Ide Educacion superior"
        Me.ide_educacion_superior.Name = "ide_educacion_superior"
        Me.ide_educacion_superior.ReadOnly = True
        Me.ide_educacion_superior.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_educacion_superior.Visible = False
        '
        'modalidad_academica
        '
        Me.modalidad_academica.DataPropertyName = "modalidad_academica"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.modalidad_academica.DefaultCellStyle = DataGridViewCellStyle7
        Me.modalidad_academica.HeaderText = "Modalidad"
        Me.modalidad_academica.Name = "modalidad_academica"
        Me.modalidad_academica.ReadOnly = True
        Me.modalidad_academica.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.modalidad_academica.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.modalidad_academica.Width = 60
        '
        'semestre_aprobo
        '
        Me.semestre_aprobo.DataPropertyName = "semestre_aprobo"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.semestre_aprobo.DefaultCellStyle = DataGridViewCellStyle8
        Me.semestre_aprobo.HeaderText = "Aprobados"
        Me.semestre_aprobo.MaxInputLength = 2
        Me.semestre_aprobo.Name = "semestre_aprobo"
        Me.semestre_aprobo.ReadOnly = True
        Me.semestre_aprobo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.semestre_aprobo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.semestre_aprobo.Width = 62
        '
        'intensidad_horas
        '
        Me.intensidad_horas.DataPropertyName = "intensidad_horas"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.intensidad_horas.DefaultCellStyle = DataGridViewCellStyle9
        Me.intensidad_horas.HeaderText = "Horas"
        Me.intensidad_horas.Name = "intensidad_horas"
        Me.intensidad_horas.ReadOnly = True
        Me.intensidad_horas.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.intensidad_horas.Width = 39
        '
        'graduado
        '
        Me.graduado.DataPropertyName = "graduado"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.graduado.DefaultCellStyle = DataGridViewCellStyle10
        Me.graduado.HeaderText = "Graduado"
        Me.graduado.Name = "graduado"
        Me.graduado.ReadOnly = True
        Me.graduado.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.graduado.Width = 56
        '
        'titulo_obtenido
        '
        Me.titulo_obtenido.DataPropertyName = "titulo_obtenido"
        Me.titulo_obtenido.HeaderText = "Título Obtenido"
        Me.titulo_obtenido.MaxInputLength = 200
        Me.titulo_obtenido.Name = "titulo_obtenido"
        Me.titulo_obtenido.ReadOnly = True
        Me.titulo_obtenido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.titulo_obtenido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.titulo_obtenido.Width = 250
        '
        'mes_termina
        '
        Me.mes_termina.DataPropertyName = "mes_termino"
        Me.mes_termina.HeaderText = "Mes Termina"
        Me.mes_termina.Name = "mes_termina"
        Me.mes_termina.ReadOnly = True
        Me.mes_termina.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.mes_termina.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.mes_termina.Width = 75
        '
        'anno_termina
        '
        Me.anno_termina.DataPropertyName = "anno_termina"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.anno_termina.DefaultCellStyle = DataGridViewCellStyle11
        Me.anno_termina.HeaderText = "Año Termina"
        Me.anno_termina.MaxInputLength = 4
        Me.anno_termina.Name = "anno_termina"
        Me.anno_termina.ReadOnly = True
        Me.anno_termina.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.anno_termina.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.anno_termina.Width = 75
        '
        'tarjeta_profesional
        '
        Me.tarjeta_profesional.DataPropertyName = "tarjeta_profesional"
        Me.tarjeta_profesional.HeaderText = "Nº T. Profesional"
        Me.tarjeta_profesional.MaxInputLength = 20
        Me.tarjeta_profesional.Name = "tarjeta_profesional"
        Me.tarjeta_profesional.ReadOnly = True
        Me.tarjeta_profesional.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tarjeta_profesional.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'instituto
        '
        Me.instituto.DataPropertyName = "instituto"
        Me.instituto.HeaderText = "Instituto"
        Me.instituto.Name = "instituto"
        Me.instituto.ReadOnly = True
        Me.instituto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.instituto.Width = 110
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(528, 20)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Tercero Nómina"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotalIndependiente
        '
        Me.txtTotalIndependiente.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTotalIndependiente.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalIndependiente.Location = New System.Drawing.Point(322, 46)
        Me.txtTotalIndependiente.MaxLength = 23
        Me.txtTotalIndependiente.Name = "txtTotalIndependiente"
        Me.txtTotalIndependiente.ReadOnly = True
        Me.txtTotalIndependiente.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalIndependiente.SyS.AllowNullValue = True
        Me.txtTotalIndependiente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIndependiente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIndependiente.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.AmountTextBox
        Me.txtTotalIndependiente.SyS.FormatText = Nothing
        Me.txtTotalIndependiente.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalIndependiente.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalIndependiente.TabIndex = 29
        Me.txtTotalIndependiente.TabStop = False
        Me.txtTotalIndependiente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label62
        '
        Me.Label62.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(232, 49)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(78, 13)
        Me.Label62.TabIndex = 28
        Me.Label62.Text = "Independiente:"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTotalPublicoPrivado
        '
        Me.txtTotalPublicoPrivado.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTotalPublicoPrivado.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoPrivado.Location = New System.Drawing.Point(368, 36)
        Me.txtTotalPublicoPrivado.MaxLength = 23
        Me.txtTotalPublicoPrivado.Name = "txtTotalPublicoPrivado"
        Me.txtTotalPublicoPrivado.ReadOnly = True
        Me.txtTotalPublicoPrivado.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalPublicoPrivado.SyS.AllowNullValue = True
        Me.txtTotalPublicoPrivado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoPrivado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoPrivado.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.AmountTextBox
        Me.txtTotalPublicoPrivado.SyS.FormatText = Nothing
        Me.txtTotalPublicoPrivado.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalPublicoPrivado.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalPublicoPrivado.TabIndex = 31
        Me.txtTotalPublicoPrivado.TabStop = False
        Me.txtTotalPublicoPrivado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(368, 15)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(46, 13)
        Me.Label55.TabIndex = 30
        Me.Label55.Text = "Cargos"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTotalPrivado
        '
        Me.txtTotalPrivado.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTotalPrivado.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPrivado.Location = New System.Drawing.Point(322, 24)
        Me.txtTotalPrivado.MaxLength = 23
        Me.txtTotalPrivado.Name = "txtTotalPrivado"
        Me.txtTotalPrivado.ReadOnly = True
        Me.txtTotalPrivado.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalPrivado.SyS.AllowNullValue = True
        Me.txtTotalPrivado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPrivado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPrivado.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.AmountTextBox
        Me.txtTotalPrivado.SyS.FormatText = Nothing
        Me.txtTotalPrivado.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalPrivado.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalPrivado.TabIndex = 27
        Me.txtTotalPrivado.TabStop = False
        Me.txtTotalPrivado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalPublico
        '
        Me.txtTotalPublico.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTotalPublico.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPublico.Location = New System.Drawing.Point(322, 2)
        Me.txtTotalPublico.MaxLength = 23
        Me.txtTotalPublico.Name = "txtTotalPublico"
        Me.txtTotalPublico.ReadOnly = True
        Me.txtTotalPublico.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalPublico.SyS.AllowNullValue = True
        Me.txtTotalPublico.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublico.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublico.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.AmountTextBox
        Me.txtTotalPublico.SyS.FormatText = Nothing
        Me.txtTotalPublico.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalPublico.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalPublico.TabIndex = 25
        Me.txtTotalPublico.TabStop = False
        Me.txtTotalPublico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(232, 5)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(86, 13)
        Me.Label46.TabIndex = 24
        Me.Label46.Text = "Servidor público:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(232, 28)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(76, 13)
        Me.Label49.TabIndex = 26
        Me.Label49.Text = "Secto privado:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(134, 17)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(38, 13)
        Me.Label56.TabIndex = 19
        Me.Label56.Text = "Años"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(176, 17)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(38, 13)
        Me.Label57.TabIndex = 20
        Me.Label57.Text = "Meses"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotalExperienciaMeses
        '
        Me.txtTotalExperienciaMeses.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTotalExperienciaMeses.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaMeses.Location = New System.Drawing.Point(176, 33)
        Me.txtTotalExperienciaMeses.MaxLength = 23
        Me.txtTotalExperienciaMeses.Name = "txtTotalExperienciaMeses"
        Me.txtTotalExperienciaMeses.ReadOnly = True
        Me.txtTotalExperienciaMeses.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalExperienciaMeses.SyS.AllowNullValue = True
        Me.txtTotalExperienciaMeses.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaMeses.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaMeses.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.AmountTextBox
        Me.txtTotalExperienciaMeses.SyS.FormatText = Nothing
        Me.txtTotalExperienciaMeses.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalExperienciaMeses.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalExperienciaMeses.TabIndex = 18
        Me.txtTotalExperienciaMeses.TabStop = False
        Me.txtTotalExperienciaMeses.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalExperienciaAños
        '
        Me.txtTotalExperienciaAños.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTotalExperienciaAños.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaAños.Location = New System.Drawing.Point(134, 33)
        Me.txtTotalExperienciaAños.MaxLength = 23
        Me.txtTotalExperienciaAños.Name = "txtTotalExperienciaAños"
        Me.txtTotalExperienciaAños.ReadOnly = True
        Me.txtTotalExperienciaAños.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalExperienciaAños.SyS.AllowNullValue = True
        Me.txtTotalExperienciaAños.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaAños.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaAños.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.AmountTextBox
        Me.txtTotalExperienciaAños.SyS.FormatText = Nothing
        Me.txtTotalExperienciaAños.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalExperienciaAños.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalExperienciaAños.TabIndex = 17
        Me.txtTotalExperienciaAños.TabStop = False
        Me.txtTotalExperienciaAños.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53
        '
        Me.Label53.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(17, 37)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(109, 13)
        Me.Label53.TabIndex = 16
        Me.Label53.Text = "Total experiencia:"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlp
        '
        Me.tlp.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlp.ColumnCount = 1
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 540.0!))
        Me.tlp.Controls.Add(Me.Panel2, 0, 1)
        Me.tlp.Controls.Add(Me.dgvExperienciaLaboral, 0, 0)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp.Location = New System.Drawing.Point(3, 3)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 2
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp.Size = New System.Drawing.Size(522, 126)
        Me.tlp.TabIndex = 21
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnAyuda)
        Me.Panel2.Controls.Add(Me.txtTotalIndependiente)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label62)
        Me.Panel2.Controls.Add(Me.Label53)
        Me.Panel2.Controls.Add(Me.txtTotalPublicoPrivado)
        Me.Panel2.Controls.Add(Me.txtTotalExperienciaAños)
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.txtTotalExperienciaMeses)
        Me.Panel2.Controls.Add(Me.txtTotalPrivado)
        Me.Panel2.Controls.Add(Me.Label57)
        Me.Panel2.Controls.Add(Me.txtTotalPublico)
        Me.Panel2.Controls.Add(Me.Label56)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(4, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(534, 66)
        Me.Panel2.TabIndex = 23
        '
        'btnAyuda
        '
        Me.btnAyuda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAyuda.Image = CType(resources.GetObject("btnAyuda.Image"), System.Drawing.Image)
        Me.btnAyuda.Location = New System.Drawing.Point(4, 4)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(24, 23)
        Me.btnAyuda.TabIndex = 32
        Me.btnAyuda.UseVisualStyleBackColor = True
        '
        'spl
        '
        Me.spl.Location = New System.Drawing.Point(8, 98)
        Me.spl.Name = "spl"
        Me.spl.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spl.Panel1
        '
        Me.spl.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'spl.Panel2
        '
        Me.spl.Panel2.Controls.Add(Me.tbc)
        Me.spl.Size = New System.Drawing.Size(536, 364)
        Me.spl.SplitterDistance = 186
        Me.spl.SplitterWidth = 2
        Me.spl.TabIndex = 22
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.splitG, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(536, 186)
        Me.TableLayoutPanel1.TabIndex = 21
        '
        'splitG
        '
        Me.splitG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitG.Location = New System.Drawing.Point(4, 25)
        Me.splitG.Name = "splitG"
        '
        'splitG.Panel1
        '
        Me.splitG.Panel1.AutoScroll = True
        Me.splitG.Panel1.Controls.Add(Me.picPersona)
        Me.splitG.Panel1MinSize = 50
        '
        'splitG.Panel2
        '
        Me.splitG.Panel2.Controls.Add(Me.dgvPersonal)
        Me.splitG.Size = New System.Drawing.Size(528, 157)
        Me.splitG.SplitterDistance = 99
        Me.splitG.TabIndex = 23
        '
        'picPersona
        '
        Me.picPersona.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPersona.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPersona.Location = New System.Drawing.Point(0, 0)
        Me.picPersona.Name = "picPersona"
        Me.picPersona.Size = New System.Drawing.Size(99, 157)
        Me.picPersona.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPersona.TabIndex = 0
        Me.picPersona.TabStop = False
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbpExperianciaLaboral)
        Me.tbc.Controls.Add(Me.tbpProfesion)
        Me.tbc.Controls.Add(Me.tbpEspecialidad)
        Me.tbc.Controls.Add(Me.tbpEducacionSuperior)
        Me.tbc.Controls.Add(Me.tbpConocimientoAdicional)
        Me.tbc.Controls.Add(Me.tbpIdiomas)
        Me.tbc.Controls.Add(Me.tbpReferencias)
        Me.tbc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbc.Location = New System.Drawing.Point(0, 0)
        Me.tbc.Multiline = True
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(536, 176)
        Me.tbc.TabIndex = 0
        '
        'tbpExperianciaLaboral
        '
        Me.tbpExperianciaLaboral.Controls.Add(Me.tlp)
        Me.tbpExperianciaLaboral.Location = New System.Drawing.Point(4, 40)
        Me.tbpExperianciaLaboral.Name = "tbpExperianciaLaboral"
        Me.tbpExperianciaLaboral.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpExperianciaLaboral.Size = New System.Drawing.Size(528, 132)
        Me.tbpExperianciaLaboral.TabIndex = 2
        Me.tbpExperianciaLaboral.Text = "Experiencia Laboral"
        Me.tbpExperianciaLaboral.UseVisualStyleBackColor = True
        '
        'tbpProfesion
        '
        Me.tbpProfesion.Controls.Add(Me.dgvProfesion)
        Me.tbpProfesion.Location = New System.Drawing.Point(4, 40)
        Me.tbpProfesion.Name = "tbpProfesion"
        Me.tbpProfesion.Size = New System.Drawing.Size(528, 132)
        Me.tbpProfesion.TabIndex = 5
        Me.tbpProfesion.Text = "Profesión"
        Me.tbpProfesion.UseVisualStyleBackColor = True
        '
        'dgvProfesion
        '
        Me.dgvProfesion.AllowUserToAddRows = False
        Me.dgvProfesion.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvProfesion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvProfesion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProfesion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_profesion, Me.cod_profesion, Me.nom_profesion})
        Me.dgvProfesion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvProfesion.Location = New System.Drawing.Point(0, 0)
        Me.dgvProfesion.MultiSelect = False
        Me.dgvProfesion.Name = "dgvProfesion"
        Me.dgvProfesion.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProfesion.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProfesion.RowHeadersWidth = 24
        Me.dgvProfesion.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvProfesion.RowTemplate.Height = 18
        Me.dgvProfesion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvProfesion.Size = New System.Drawing.Size(528, 132)
        Me.dgvProfesion.TabIndex = 25
        '
        'ide_profesion
        '
        Me.ide_profesion.DataPropertyName = "ide_profesion"
        Me.ide_profesion.HeaderText = "Ide profesion"
        Me.ide_profesion.Name = "ide_profesion"
        Me.ide_profesion.ReadOnly = True
        Me.ide_profesion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_profesion.Visible = False
        '
        'cod_profesion
        '
        Me.cod_profesion.DataPropertyName = "cod_profesion"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cod_profesion.DefaultCellStyle = DataGridViewCellStyle4
        Me.cod_profesion.HeaderText = "Código"
        Me.cod_profesion.Name = "cod_profesion"
        Me.cod_profesion.ReadOnly = True
        Me.cod_profesion.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cod_profesion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_profesion.Width = 60
        '
        'nom_profesion
        '
        Me.nom_profesion.DataPropertyName = "nom_profesion"
        Me.nom_profesion.HeaderText = "Profesión"
        Me.nom_profesion.MaxInputLength = 2
        Me.nom_profesion.Name = "nom_profesion"
        Me.nom_profesion.ReadOnly = True
        Me.nom_profesion.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.nom_profesion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_profesion.Width = 400
        '
        'tbpEspecialidad
        '
        Me.tbpEspecialidad.Controls.Add(Me.dgvEspecialidad)
        Me.tbpEspecialidad.Location = New System.Drawing.Point(4, 40)
        Me.tbpEspecialidad.Name = "tbpEspecialidad"
        Me.tbpEspecialidad.Size = New System.Drawing.Size(528, 132)
        Me.tbpEspecialidad.TabIndex = 6
        Me.tbpEspecialidad.Text = "Especialidad"
        Me.tbpEspecialidad.UseVisualStyleBackColor = True
        '
        'dgvEspecialidad
        '
        Me.dgvEspecialidad.AllowUserToAddRows = False
        Me.dgvEspecialidad.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.dgvEspecialidad.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvEspecialidad.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEspecialidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_especialidad, Me.cod_especialidad, Me.nom_especialidad})
        Me.dgvEspecialidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEspecialidad.Location = New System.Drawing.Point(0, 0)
        Me.dgvEspecialidad.MultiSelect = False
        Me.dgvEspecialidad.Name = "dgvEspecialidad"
        Me.dgvEspecialidad.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEspecialidad.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvEspecialidad.RowHeadersWidth = 24
        Me.dgvEspecialidad.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvEspecialidad.RowTemplate.Height = 18
        Me.dgvEspecialidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEspecialidad.Size = New System.Drawing.Size(528, 132)
        Me.dgvEspecialidad.TabIndex = 26
        '
        'ide_especialidad
        '
        Me.ide_especialidad.DataPropertyName = "ide_especialidad"
        Me.ide_especialidad.HeaderText = "Ide Especialidad"
        Me.ide_especialidad.Name = "ide_especialidad"
        Me.ide_especialidad.ReadOnly = True
        Me.ide_especialidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_especialidad.Visible = False
        '
        'cod_especialidad
        '
        Me.cod_especialidad.DataPropertyName = "cod_especialidad"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cod_especialidad.DefaultCellStyle = DataGridViewCellStyle12
        Me.cod_especialidad.HeaderText = "Código"
        Me.cod_especialidad.Name = "cod_especialidad"
        Me.cod_especialidad.ReadOnly = True
        Me.cod_especialidad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cod_especialidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_especialidad.Width = 60
        '
        'nom_especialidad
        '
        Me.nom_especialidad.DataPropertyName = "nom_especialidad"
        Me.nom_especialidad.HeaderText = "Especialidad"
        Me.nom_especialidad.MaxInputLength = 2
        Me.nom_especialidad.Name = "nom_especialidad"
        Me.nom_especialidad.ReadOnly = True
        Me.nom_especialidad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.nom_especialidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_especialidad.Width = 400
        '
        'tbpEducacionSuperior
        '
        Me.tbpEducacionSuperior.Controls.Add(Me.dgvEducacionSuperior)
        Me.tbpEducacionSuperior.Location = New System.Drawing.Point(4, 40)
        Me.tbpEducacionSuperior.Name = "tbpEducacionSuperior"
        Me.tbpEducacionSuperior.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpEducacionSuperior.Size = New System.Drawing.Size(528, 132)
        Me.tbpEducacionSuperior.TabIndex = 0
        Me.tbpEducacionSuperior.Text = "EducaciónSuperior"
        Me.tbpEducacionSuperior.UseVisualStyleBackColor = True
        '
        'tbpConocimientoAdicional
        '
        Me.tbpConocimientoAdicional.Controls.Add(Me.dgvConocimientoAdicional)
        Me.tbpConocimientoAdicional.Location = New System.Drawing.Point(4, 40)
        Me.tbpConocimientoAdicional.Name = "tbpConocimientoAdicional"
        Me.tbpConocimientoAdicional.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpConocimientoAdicional.Size = New System.Drawing.Size(528, 132)
        Me.tbpConocimientoAdicional.TabIndex = 4
        Me.tbpConocimientoAdicional.Text = "Conocimiento Adicional"
        Me.tbpConocimientoAdicional.UseVisualStyleBackColor = True
        '
        'dgvConocimientoAdicional
        '
        Me.dgvConocimientoAdicional.AllowUserToAddRows = False
        Me.dgvConocimientoAdicional.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        Me.dgvConocimientoAdicional.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvConocimientoAdicional.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvConocimientoAdicional.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_conocimiento_tercero, Me.conocimiento, Me.habiliad})
        Me.dgvConocimientoAdicional.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvConocimientoAdicional.Location = New System.Drawing.Point(3, 3)
        Me.dgvConocimientoAdicional.MultiSelect = False
        Me.dgvConocimientoAdicional.Name = "dgvConocimientoAdicional"
        Me.dgvConocimientoAdicional.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConocimientoAdicional.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvConocimientoAdicional.RowHeadersWidth = 24
        Me.dgvConocimientoAdicional.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvConocimientoAdicional.RowTemplate.Height = 18
        Me.dgvConocimientoAdicional.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvConocimientoAdicional.Size = New System.Drawing.Size(522, 126)
        Me.dgvConocimientoAdicional.TabIndex = 26
        '
        'ide_conocimiento_tercero
        '
        Me.ide_conocimiento_tercero.DataPropertyName = "ide_conocimiento_tercero"
        Me.ide_conocimiento_tercero.HeaderText = "Ide conocimiento adicional"
        Me.ide_conocimiento_tercero.Name = "ide_conocimiento_tercero"
        Me.ide_conocimiento_tercero.ReadOnly = True
        Me.ide_conocimiento_tercero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_conocimiento_tercero.Visible = False
        '
        'conocimiento
        '
        Me.conocimiento.DataPropertyName = "conocimiento"
        Me.conocimiento.HeaderText = "Conocimiento en"
        Me.conocimiento.Name = "conocimiento"
        Me.conocimiento.ReadOnly = True
        Me.conocimiento.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.conocimiento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.conocimiento.Width = 250
        '
        'habiliad
        '
        Me.habiliad.DataPropertyName = "habilidad"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.habiliad.DefaultCellStyle = DataGridViewCellStyle15
        Me.habiliad.HeaderText = "Habilidad"
        Me.habiliad.Name = "habiliad"
        Me.habiliad.ReadOnly = True
        Me.habiliad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.habiliad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tbpIdiomas
        '
        Me.tbpIdiomas.Controls.Add(Me.dgvIdioma)
        Me.tbpIdiomas.Location = New System.Drawing.Point(4, 40)
        Me.tbpIdiomas.Name = "tbpIdiomas"
        Me.tbpIdiomas.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpIdiomas.Size = New System.Drawing.Size(528, 132)
        Me.tbpIdiomas.TabIndex = 1
        Me.tbpIdiomas.Text = "Idiomas"
        Me.tbpIdiomas.UseVisualStyleBackColor = True
        '
        'tbpReferencias
        '
        Me.tbpReferencias.Controls.Add(Me.dgvReferencias)
        Me.tbpReferencias.Location = New System.Drawing.Point(4, 40)
        Me.tbpReferencias.Name = "tbpReferencias"
        Me.tbpReferencias.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpReferencias.Size = New System.Drawing.Size(528, 132)
        Me.tbpReferencias.TabIndex = 3
        Me.tbpReferencias.Text = "Referencias Laboral, Personal/Familiar y Comercial"
        Me.tbpReferencias.UseVisualStyleBackColor = True
        '
        'dgvReferencias
        '
        Me.dgvReferencias.AllowUserToAddRows = False
        Me.dgvReferencias.AllowUserToDeleteRows = False
        Me.dgvReferencias.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        Me.dgvReferencias.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvReferencias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvReferencias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nombre_referencia, Me.tipo_referencia, Me.nom_pais_referencia, Me.nom_dep_referencia, Me.nom_mun_referencia, Me.email_referencia, Me.tel_referencia, Me.car_referencia})
        Me.dgvReferencias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvReferencias.Location = New System.Drawing.Point(3, 3)
        Me.dgvReferencias.MultiSelect = False
        Me.dgvReferencias.Name = "dgvReferencias"
        Me.dgvReferencias.ReadOnly = True
        Me.dgvReferencias.RowHeadersWidth = 24
        Me.dgvReferencias.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvReferencias.RowTemplate.Height = 18
        Me.dgvReferencias.Size = New System.Drawing.Size(522, 126)
        Me.dgvReferencias.TabIndex = 2
        Me.dgvReferencias.TabStop = False
        '
        'nombre_referencia
        '
        Me.nombre_referencia.DataPropertyName = "nombre_referencia"
        Me.nombre_referencia.HeaderText = "Nombres referencia"
        Me.nombre_referencia.Name = "nombre_referencia"
        Me.nombre_referencia.ReadOnly = True
        Me.nombre_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nombre_referencia.Width = 250
        '
        'tipo_referencia
        '
        Me.tipo_referencia.DataPropertyName = "tipo_referencia"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.tipo_referencia.DefaultCellStyle = DataGridViewCellStyle2
        Me.tipo_referencia.HeaderText = "Tipo"
        Me.tipo_referencia.Name = "tipo_referencia"
        Me.tipo_referencia.ReadOnly = True
        Me.tipo_referencia.Width = 40
        '
        'nom_pais_referencia
        '
        Me.nom_pais_referencia.DataPropertyName = "nom_pais_referencia"
        Me.nom_pais_referencia.HeaderText = "País"
        Me.nom_pais_referencia.Name = "nom_pais_referencia"
        Me.nom_pais_referencia.ReadOnly = True
        Me.nom_pais_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'nom_dep_referencia
        '
        Me.nom_dep_referencia.DataPropertyName = "nom_dep_referencia"
        Me.nom_dep_referencia.HeaderText = "Departamento"
        Me.nom_dep_referencia.Name = "nom_dep_referencia"
        Me.nom_dep_referencia.ReadOnly = True
        Me.nom_dep_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'nom_mun_referencia
        '
        Me.nom_mun_referencia.DataPropertyName = "nom_mun_referencia"
        Me.nom_mun_referencia.HeaderText = "Municipio"
        Me.nom_mun_referencia.Name = "nom_mun_referencia"
        Me.nom_mun_referencia.ReadOnly = True
        Me.nom_mun_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'email_referencia
        '
        Me.email_referencia.DataPropertyName = "email_referencia"
        Me.email_referencia.HeaderText = "E-Mail"
        Me.email_referencia.Name = "email_referencia"
        Me.email_referencia.ReadOnly = True
        Me.email_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tel_referencia
        '
        Me.tel_referencia.DataPropertyName = "tel_referencia"
        Me.tel_referencia.HeaderText = "Teléfono"
        Me.tel_referencia.Name = "tel_referencia"
        Me.tel_referencia.ReadOnly = True
        Me.tel_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'car_referencia
        '
        Me.car_referencia.DataPropertyName = "car_referencia"
        Me.car_referencia.HeaderText = "Cargo"
        Me.car_referencia.Name = "car_referencia"
        Me.car_referencia.ReadOnly = True
        Me.car_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cod_ter
        '
        Me.cod_ter.DataPropertyName = "cod_ter"
        Me.cod_ter.HeaderText = "Codigo Tercero"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_ter.Visible = False
        '
        'nom_tipo_identificacion
        '
        Me.nom_tipo_identificacion.DataPropertyName = "nom_tipo_identificacion"
        Me.nom_tipo_identificacion.HeaderText = "Tipo documento"
        Me.nom_tipo_identificacion.Name = "nom_tipo_identificacion"
        Me.nom_tipo_identificacion.ReadOnly = True
        Me.nom_tipo_identificacion.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.nom_tipo_identificacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_tipo_identificacion.Width = 95
        '
        'nit_ter
        '
        Me.nit_ter.DataPropertyName = "nit_ter"
        Me.nit_ter.HeaderText = "N. I.T."
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        Me.nit_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'num_identificacion
        '
        Me.num_identificacion.DataPropertyName = "num_identificacion"
        Me.num_identificacion.HeaderText = "Nº Identificación"
        Me.num_identificacion.Name = "num_identificacion"
        Me.num_identificacion.ReadOnly = True
        Me.num_identificacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dig_verificacion
        '
        Me.dig_verificacion.DataPropertyName = "dig_verificacion"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dig_verificacion.DefaultCellStyle = DataGridViewCellStyle38
        Me.dig_verificacion.HeaderText = "DV"
        Me.dig_verificacion.Name = "dig_verificacion"
        Me.dig_verificacion.ReadOnly = True
        Me.dig_verificacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dig_verificacion.Width = 30
        '
        'pri_apellido
        '
        Me.pri_apellido.DataPropertyName = "pri_apellido"
        Me.pri_apellido.HeaderText = "Primer Apellido"
        Me.pri_apellido.Name = "pri_apellido"
        Me.pri_apellido.ReadOnly = True
        Me.pri_apellido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pri_apellido.Width = 150
        '
        'seg_apellido
        '
        Me.seg_apellido.DataPropertyName = "seg_apellido"
        Me.seg_apellido.HeaderText = "Segundo Apellido"
        Me.seg_apellido.Name = "seg_apellido"
        Me.seg_apellido.ReadOnly = True
        Me.seg_apellido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.seg_apellido.Width = 150
        '
        'pri_nombre
        '
        Me.pri_nombre.DataPropertyName = "pri_nombre"
        Me.pri_nombre.FillWeight = 125.0!
        Me.pri_nombre.HeaderText = "Primer Nombre"
        Me.pri_nombre.Name = "pri_nombre"
        Me.pri_nombre.ReadOnly = True
        Me.pri_nombre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pri_nombre.Width = 150
        '
        'otr_nombre
        '
        Me.otr_nombre.DataPropertyName = "otr_nombre"
        Me.otr_nombre.HeaderText = "Otro Nombre"
        Me.otr_nombre.Name = "otr_nombre"
        Me.otr_nombre.ReadOnly = True
        Me.otr_nombre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.otr_nombre.Width = 150
        '
        'nom_pais_nacionalidad
        '
        Me.nom_pais_nacionalidad.DataPropertyName = "nom_pais_nacionalidad"
        Me.nom_pais_nacionalidad.HeaderText = "Nacionalidad"
        Me.nom_pais_nacionalidad.Name = "nom_pais_nacionalidad"
        Me.nom_pais_nacionalidad.ReadOnly = True
        Me.nom_pais_nacionalidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dir_ter
        '
        Me.dir_ter.DataPropertyName = "dir_ter"
        Me.dir_ter.HeaderText = "Dirección"
        Me.dir_ter.Name = "dir_ter"
        Me.dir_ter.ReadOnly = True
        Me.dir_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dir_ter.Width = 200
        '
        'tel_ter
        '
        Me.tel_ter.DataPropertyName = "tel_ter"
        Me.tel_ter.HeaderText = "Teléfono"
        Me.tel_ter.Name = "tel_ter"
        Me.tel_ter.ReadOnly = True
        Me.tel_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'email
        '
        Me.email.DataPropertyName = "email"
        Me.email.HeaderText = "Email"
        Me.email.Name = "email"
        Me.email.ReadOnly = True
        Me.email.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fec_nacimiento
        '
        Me.fec_nacimiento.DataPropertyName = "fec_nacimiento"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.Format = "MMMM dd 'de' yyyy"
        DataGridViewCellStyle46.NullValue = Nothing
        Me.fec_nacimiento.DefaultCellStyle = DataGridViewCellStyle46
        Me.fec_nacimiento.HeaderText = "Fec. Nacimiento"
        Me.fec_nacimiento.Name = "fec_nacimiento"
        Me.fec_nacimiento.ReadOnly = True
        Me.fec_nacimiento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'edad
        '
        Me.edad.HeaderText = "Edad"
        Me.edad.Name = "edad"
        Me.edad.ReadOnly = True
        Me.edad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.edad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.edad.Width = 150
        '
        'nom_pais_nacimiento
        '
        Me.nom_pais_nacimiento.DataPropertyName = "nom_pais_nacimiento"
        Me.nom_pais_nacimiento.HeaderText = "País nacimiento"
        Me.nom_pais_nacimiento.Name = "nom_pais_nacimiento"
        Me.nom_pais_nacimiento.ReadOnly = True
        Me.nom_pais_nacimiento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'nom_mun_nacimiento
        '
        Me.nom_mun_nacimiento.DataPropertyName = "nom_mun_nacimiento"
        Me.nom_mun_nacimiento.HeaderText = "Mun. Nacimiento"
        Me.nom_mun_nacimiento.Name = "nom_mun_nacimiento"
        Me.nom_mun_nacimiento.ReadOnly = True
        Me.nom_mun_nacimiento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'sex_tercero
        '
        Me.sex_tercero.DataPropertyName = "sex_tercero"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.sex_tercero.DefaultCellStyle = DataGridViewCellStyle39
        Me.sex_tercero.HeaderText = "Sexo"
        Me.sex_tercero.Name = "sex_tercero"
        Me.sex_tercero.ReadOnly = True
        Me.sex_tercero.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.sex_tercero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.sex_tercero.Width = 37
        '
        'num_libreta_militar
        '
        Me.num_libreta_militar.DataPropertyName = "num_libreta_militar"
        Me.num_libreta_militar.HeaderText = "Nº Lib. Militar"
        Me.num_libreta_militar.Name = "num_libreta_militar"
        Me.num_libreta_militar.ReadOnly = True
        Me.num_libreta_militar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clase_libreta_militar
        '
        Me.clase_libreta_militar.DataPropertyName = "clase_libreta_militar"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clase_libreta_militar.DefaultCellStyle = DataGridViewCellStyle40
        Me.clase_libreta_militar.HeaderText = "Clase"
        Me.clase_libreta_militar.Name = "clase_libreta_militar"
        Me.clase_libreta_militar.ReadOnly = True
        Me.clase_libreta_militar.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clase_libreta_militar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clase_libreta_militar.Width = 40
        '
        'educacion_basica
        '
        Me.educacion_basica.DataPropertyName = "educacion_basica"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.educacion_basica.DefaultCellStyle = DataGridViewCellStyle41
        Me.educacion_basica.HeaderText = "Ed. Básica"
        Me.educacion_basica.Name = "educacion_basica"
        Me.educacion_basica.ReadOnly = True
        Me.educacion_basica.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.educacion_basica.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.educacion_basica.Width = 70
        '
        'titulo_educacion_basica
        '
        Me.titulo_educacion_basica.DataPropertyName = "titulo_educacion_basica"
        Me.titulo_educacion_basica.HeaderText = "Titulo Ed. Básica"
        Me.titulo_educacion_basica.Name = "titulo_educacion_basica"
        Me.titulo_educacion_basica.ReadOnly = True
        Me.titulo_educacion_basica.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.titulo_educacion_basica.Width = 150
        '
        'grupo_sanguineo
        '
        Me.grupo_sanguineo.DataPropertyName = "grupo_sanguineo"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.grupo_sanguineo.DefaultCellStyle = DataGridViewCellStyle42
        Me.grupo_sanguineo.HeaderText = "Rh"
        Me.grupo_sanguineo.Name = "grupo_sanguineo"
        Me.grupo_sanguineo.ReadOnly = True
        Me.grupo_sanguineo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grupo_sanguineo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.grupo_sanguineo.Width = 30
        '
        'num_rut
        '
        Me.num_rut.DataPropertyName = "num_rut"
        Me.num_rut.HeaderText = "Nº R.U.T."
        Me.num_rut.Name = "num_rut"
        Me.num_rut.ReadOnly = True
        Me.num_rut.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.num_rut.Width = 80
        '
        'num_licencia_conduccion
        '
        Me.num_licencia_conduccion.DataPropertyName = "num_licencia_conduccion"
        Me.num_licencia_conduccion.HeaderText = "Nº Pase"
        Me.num_licencia_conduccion.Name = "num_licencia_conduccion"
        Me.num_licencia_conduccion.ReadOnly = True
        Me.num_licencia_conduccion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'categoria
        '
        Me.categoria.DataPropertyName = "categoria"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.categoria.DefaultCellStyle = DataGridViewCellStyle43
        Me.categoria.HeaderText = "Categoría"
        Me.categoria.Name = "categoria"
        Me.categoria.ReadOnly = True
        Me.categoria.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.categoria.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.categoria.Width = 60
        '
        'fec_registro_hv
        '
        Me.fec_registro_hv.DataPropertyName = "fec_registro_hv"
        Me.fec_registro_hv.HeaderText = "Registro H.V."
        Me.fec_registro_hv.Name = "fec_registro_hv"
        Me.fec_registro_hv.ReadOnly = True
        Me.fec_registro_hv.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.fec_registro_hv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.fec_registro_hv.Width = 80
        '
        'tiempohv
        '
        Me.tiempohv.HeaderText = "Tiempo H.V."
        Me.tiempohv.Name = "tiempohv"
        Me.tiempohv.ReadOnly = True
        Me.tiempohv.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tiempohv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tiempohv.Width = 150
        '
        'nom_centro_costo
        '
        Me.nom_centro_costo.DataPropertyName = "nom_centro_costo"
        Me.nom_centro_costo.HeaderText = "Centro Costo"
        Me.nom_centro_costo.Name = "nom_centro_costo"
        Me.nom_centro_costo.ReadOnly = True
        Me.nom_centro_costo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_centro_costo.Width = 150
        '
        'nom_cargo
        '
        Me.nom_cargo.DataPropertyName = "nom_cargo"
        Me.nom_cargo.HeaderText = "Cargo"
        Me.nom_cargo.Name = "nom_cargo"
        Me.nom_cargo.ReadOnly = True
        Me.nom_cargo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_cargo.Width = 150
        '
        'administrativo
        '
        Me.administrativo.DataPropertyName = "administrativo"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.administrativo.DefaultCellStyle = DataGridViewCellStyle44
        Me.administrativo.HeaderText = "Administrativo"
        Me.administrativo.Name = "administrativo"
        Me.administrativo.ReadOnly = True
        Me.administrativo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.administrativo.Width = 80
        '
        'asistencial
        '
        Me.asistencial.DataPropertyName = "asistencial"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.asistencial.DefaultCellStyle = DataGridViewCellStyle45
        Me.asistencial.HeaderText = "Asistencial"
        Me.asistencial.Name = "asistencial"
        Me.asistencial.ReadOnly = True
        Me.asistencial.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.asistencial.Width = 80
        '
        'estado_tercero
        '
        Me.estado_tercero.DataPropertyName = "estado_tercero"
        Me.estado_tercero.HeaderText = "Estado"
        Me.estado_tercero.Name = "estado_tercero"
        Me.estado_tercero.ReadOnly = True
        Me.estado_tercero.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.estado_tercero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.estado_tercero.Width = 80
        '
        'frmPersonal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 487)
        Me.Controls.Add(Me.spl)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmPersonal"
        Me.Text = "Personal/Hoja de Vida"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvPersonal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        CType(Me.dgvExperienciaLaboral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvIdioma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEducacionSuperior, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.spl.Panel1.ResumeLayout(False)
        Me.spl.Panel2.ResumeLayout(False)
        Me.spl.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.splitG.Panel1.ResumeLayout(False)
        Me.splitG.Panel2.ResumeLayout(False)
        Me.splitG.ResumeLayout(False)
        CType(Me.picPersona, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbc.ResumeLayout(False)
        Me.tbpExperianciaLaboral.ResumeLayout(False)
        Me.tbpProfesion.ResumeLayout(False)
        CType(Me.dgvProfesion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpEspecialidad.ResumeLayout(False)
        CType(Me.dgvEspecialidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpEducacionSuperior.ResumeLayout(False)
        Me.tbpConocimientoAdicional.ResumeLayout(False)
        CType(Me.dgvConocimientoAdicional, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpIdiomas.ResumeLayout(False)
        Me.tbpReferencias.ResumeLayout(False)
        CType(Me.dgvReferencias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
