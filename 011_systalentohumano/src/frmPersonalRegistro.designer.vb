Partial Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.cboEstado = New SySObjects.SySComboBox()
        Me.rbtMasculino = New SySObjects.SySRadioButton()
        Me.rbtFemenino = New SySObjects.SySRadioButton()
        Me.txtPrimerNombre = New SySObjects.SySTextBox()
        Me.mskFechaNacimiento = New SySObjects.SySMaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me._Label1_14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCorreoElectronicoPersona = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTelefonoPersona = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDireccionCorrespondecia = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpDatosPersonales = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.chkTipoLaborDesempeñarAsistencial = New SySObjects.SySCheckBox()
        Me.chkTipoLaborDesempeñarAdministrativo = New SySObjects.SySCheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cboCiudadExpedida = New SySObjects.SySComboBox()
        Me.cboPaisExpedida = New SySObjects.SySComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cboDepartamentoExpedida = New SySObjects.SySComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtOtroNombre = New SySObjects.SySTextBox()
        Me.cboCategoriaLicenciaConduccion = New SySObjects.SySComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtNumeroLicenciaConduccion = New SySObjects.SySTextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtNumeroRunt = New SySObjects.SySTextBox()
        Me.txtGion = New SySObjects.SySTextBox()
        Me.cboGrupoSanguineo = New SySObjects.SySComboBox()
        Me.cboTipoIdentificacion = New SySObjects.SySComboBox()
        Me.txtDigitoVerificacion = New SySObjects.SySTextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkLibretaMilitar = New SySObjects.SySCheckBox()
        Me.btnLimparImagen = New System.Windows.Forms.Button()
        Me.btnBuscarImagen = New System.Windows.Forms.Button()
        Me.picPersona = New System.Windows.Forms.PictureBox()
        Me.txtRutaImagen = New SySObjects.SySTextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cboCiudadCorrespondenciaResidencia = New SySObjects.SySComboBox()
        Me.cboPaisCorrespondenciaResidencia = New SySObjects.SySComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboDepartamentoCorrespondenciaResidencia = New SySObjects.SySComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblEdad = New System.Windows.Forms.Label()
        Me.cboCiudadNacimiento = New SySObjects.SySComboBox()
        Me.cboPaisNacimiento = New SySObjects.SySComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboDepartamentoNacimiento = New SySObjects.SySComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSegundoApellido = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPrimerApellido = New SySObjects.SySTextBox()
        Me.grpLibretaMilitar = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbtClaseNinguna = New SySObjects.SySRadioButton()
        Me.rbtClasePrimera = New SySObjects.SySRadioButton()
        Me.rbtClaseSegunda = New SySObjects.SySRadioButton()
        Me.txtDistritoLibretaMilitar = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNumeroLibretaMilitar = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboPaisNacionalidad = New SySObjects.SySComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbpProfesionEspecializada = New System.Windows.Forms.TabPage()
        Me.lblEspecialidadAsignadas = New System.Windows.Forms.Label()
        Me.btnAsignarEspecialidad = New System.Windows.Forms.Button()
        Me.btnAsignarProfesion = New System.Windows.Forms.Button()
        Me.txtCodigoEspecialidad = New SySObjects.SySTextBoxButton()
        Me.txtCodigoProfesion = New SySObjects.SySTextBoxButton()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtNombreEspecialidad = New SySObjects.SySTextBox()
        Me.txtNombreProfesion = New SySObjects.SySTextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.lblProfesionAsignadas = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.dgvEspecialidad = New System.Windows.Forms.DataGridView()
        Me.ide_especialidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_especialidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_especialidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProfesion = New System.Windows.Forms.DataGridView()
        Me.ide_profesion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_profesion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_profesion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.tbpInformacionAcademica = New System.Windows.Forms.TabPage()
        Me.lblEducacionAsignadas = New System.Windows.Forms.Label()
        Me.lblIdiomaAsignadas = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.dgvEducacionSuperior = New System.Windows.Forms.DataGridView()
        Me.modalidad_academica = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.semestre_aprobo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.intensidad_horas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.graduado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.titulo_obtenido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mes_termina = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.anno_termina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tarjeta_profesional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.instituto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtMesGradoEducacionBasica = New SySObjects.SySTextBox()
        Me.txtAñoGradoEducacionBasica = New SySObjects.SySTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.dgvIdioma = New System.Windows.Forms.DataGridView()
        Me.nom_idioma = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.intensidad_horas_idioma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.graduado_idioma = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.habla = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.lee = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.escribe = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.instituto_idioma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTituloEducacionBasica = New SySObjects.SySTextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboNivelEducacionBasica = New SySObjects.SySComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tbpConocimientosAdicionales = New System.Windows.Forms.TabPage()
        Me.lblConocimientoAsignadas = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.dgvConocimientosAdicionales = New System.Windows.Forms.DataGridView()
        Me.conocimiento_adicional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.habilidad = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.tbpExperienciaLaboral = New System.Windows.Forms.TabPage()
        Me.lblExperienciaAsignadas = New System.Windows.Forms.Label()
        Me.txtPaginaWebEmpresa = New SySObjects.SySTextBox()
        Me.txtTiempoLaborando = New SySObjects.SySTextBox()
        Me.lblTiempoLaborando = New System.Windows.Forms.Label()
        Me.btnModificarFilaExperiencia = New System.Windows.Forms.Button()
        Me.txtCodigoCargoContrato = New SySObjects.SySTextBoxButton()
        Me.txtCodigoCentroCostoExperienciaLaboral = New SySObjects.SySTextBoxButton()
        Me.cboModalidadContrato = New SySObjects.SySComboBox()
        Me.cboTipoContrato = New SySObjects.SySComboBox()
        Me.cboCausaRetiro = New SySObjects.SySComboBox()
        Me.cbostrHorario = New SySObjects.SySComboBox()
        Me.txtNombreCentroCostoExperienciaLaboral = New SySObjects.SySTextBox()
        Me.txtNombreCargoContrato = New SySObjects.SySTextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cboTipoEmpresa = New SySObjects.SySComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtTotalIndependiente = New SySObjects.SySTextBox()
        Me.txtTotalPublicoPrivado = New SySObjects.SySTextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtTotalPrivado = New SySObjects.SySTextBox()
        Me.txtTotalPublico = New SySObjects.SySTextBox()
        Me.txtTotalExperienciaMeses = New SySObjects.SySTextBox()
        Me.txtTotalExperienciaAños = New SySObjects.SySTextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtTotalIndependienteMeses = New SySObjects.SySTextBox()
        Me.txtTotalPrivadoMeses = New SySObjects.SySTextBox()
        Me.txtTotalPrivadoAños = New SySObjects.SySTextBox()
        Me.txtTotalIndependienteAños = New SySObjects.SySTextBox()
        Me.txtTotalPublicoMeses = New SySObjects.SySTextBox()
        Me.txtTotalPublicoAños = New SySObjects.SySTextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.btnInsertaHttp = New System.Windows.Forms.Button()
        Me.btnAsignarFilaExperiencia = New System.Windows.Forms.Button()
        Me.dgvExperienciaLaboral = New System.Windows.Forms.DataGridView()
        Me.nom_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.causa_retiro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_retiro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.esactual = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.años = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.meses = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_dep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_dep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_mun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_mun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pag_web = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tel_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dir_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_contrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.modalidad_contrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_centro_costo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_centro_costo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcion_labor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtDescripcionLaboresDesempeñadas = New SySObjects.SySTextBox()
        Me.txtDireccionEmpresa = New SySObjects.SySTextBox()
        Me.lblContratoActual = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtTelefonoEmpresa = New SySObjects.SySTextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtCorreoElectronicoEmpresa = New SySObjects.SySTextBox()
        Me.cboCiudadExperienciaLaboral = New SySObjects.SySComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboDepartamentoExperienciaLaboral = New SySObjects.SySComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.chkEmpleoActual = New SySObjects.SySCheckBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.lblFechaMostrar = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.mskFechaRetiroEntidad = New SySObjects.SySMaskedTextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.mskFechaIngresoEntidad = New SySObjects.SySMaskedTextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtEmpresaEntidad = New SySObjects.SySTextBox()
        Me.cboPaisExperienciaLaboral = New SySObjects.SySComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tbpReferenciasPersonalFamiliar = New System.Windows.Forms.TabPage()
        Me.lblReferenciaAsignadas = New System.Windows.Forms.Label()
        Me.btnModificarFilaReferencia = New System.Windows.Forms.Button()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.cboTipoReferencia = New SySObjects.SySComboBox()
        Me.btnAsignarFilaReferencia = New System.Windows.Forms.Button()
        Me.dgvReferencias = New System.Windows.Forms.DataGridView()
        Me.nombre_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_pais_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_pais_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_dep_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_dep_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_mun_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_mun_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tel_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.car_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtCargoReferencia = New SySObjects.SySTextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtTelefonoReferencia = New SySObjects.SySTextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtCorreoElectronicoReferencia = New SySObjects.SySTextBox()
        Me.cboCiudadReferencia = New SySObjects.SySComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.cboDepartamentoReferencia = New SySObjects.SySComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtNombresApellidosReferencia = New SySObjects.SySTextBox()
        Me.cboPaisReferencia = New SySObjects.SySComboBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCrearCargos = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.tbc.SuspendLayout()
        Me.tbpDatosPersonales.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.picPersona, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grpLibretaMilitar.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tbpProfesionEspecializada.SuspendLayout()
        CType(Me.dgvEspecialidad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProfesion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpInformacionAcademica.SuspendLayout()
        CType(Me.dgvEducacionSuperior, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgvIdioma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpConocimientosAdicionales.SuspendLayout()
        CType(Me.dgvConocimientosAdicionales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpExperienciaLaboral.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvExperienciaLaboral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpReferenciasPersonalFamiliar.SuspendLayout()
        CType(Me.dgvReferencias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(401, 604)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 1
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(297, 604)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 0
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cboEstado
        '
        Me.cboEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEstado.FormattingEnabled = True
        Me.cboEstado.Location = New System.Drawing.Point(608, 128)
        Me.cboEstado.Name = "cboEstado"
        Me.cboEstado.Size = New System.Drawing.Size(160, 21)
        Me.cboEstado.SyS.AllowNullValue = False
        Me.cboEstado.SyS.AutoTab = True
        Me.cboEstado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboEstado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboEstado.TabIndex = 19
        '
        'rbtMasculino
        '
        Me.rbtMasculino.AutoSize = True
        Me.rbtMasculino.Checked = True
        Me.rbtMasculino.Location = New System.Drawing.Point(84, 16)
        Me.rbtMasculino.Name = "rbtMasculino"
        Me.rbtMasculino.Size = New System.Drawing.Size(73, 17)
        Me.rbtMasculino.SyS.AutoTab = True
        Me.rbtMasculino.TabIndex = 1
        Me.rbtMasculino.TabStop = True
        Me.rbtMasculino.Text = "Masculino"
        Me.ToolTip1.SetToolTip(Me.rbtMasculino, "Masculino")
        Me.rbtMasculino.UseVisualStyleBackColor = True
        '
        'rbtFemenino
        '
        Me.rbtFemenino.AutoSize = True
        Me.rbtFemenino.Location = New System.Drawing.Point(8, 16)
        Me.rbtFemenino.Name = "rbtFemenino"
        Me.rbtFemenino.Size = New System.Drawing.Size(71, 17)
        Me.rbtFemenino.SyS.AutoTab = True
        Me.rbtFemenino.TabIndex = 0
        Me.rbtFemenino.Text = "Femenino"
        Me.ToolTip1.SetToolTip(Me.rbtFemenino, "Femenino")
        Me.rbtFemenino.UseVisualStyleBackColor = True
        '
        'txtPrimerNombre
        '
        Me.txtPrimerNombre.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrimerNombre.Location = New System.Drawing.Point(196, 128)
        Me.txtPrimerNombre.MaxLength = 14
        Me.txtPrimerNombre.Name = "txtPrimerNombre"
        Me.txtPrimerNombre.Size = New System.Drawing.Size(200, 20)
        Me.txtPrimerNombre.SyS.AllowNullValue = True
        Me.txtPrimerNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPrimerNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPrimerNombre.SyS.FormatText = Nothing
        Me.txtPrimerNombre.SyS.MaxValue = 0R
        Me.txtPrimerNombre.SyS.MinValue = 0R
        Me.txtPrimerNombre.TabIndex = 11
        '
        'mskFechaNacimiento
        '
        Me.mskFechaNacimiento.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechaNacimiento.Location = New System.Drawing.Point(9, 41)
        Me.mskFechaNacimiento.Mask = "##/##/####"
        Me.mskFechaNacimiento.Name = "mskFechaNacimiento"
        Me.mskFechaNacimiento.Size = New System.Drawing.Size(71, 20)
        Me.mskFechaNacimiento.SyS.AllowNullValue = False
        Me.mskFechaNacimiento.SyS.AutoSelect = True
        Me.mskFechaNacimiento.SyS.AutoTab = True
        Me.mskFechaNacimiento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaNacimiento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaNacimiento.SyS.MaxValue = Nothing
        Me.mskFechaNacimiento.SyS.MinValue = Nothing
        Me.mskFechaNacimiento.SyS.NullValue = ""
        Me.mskFechaNacimiento.TabIndex = 1
        Me.mskFechaNacimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaNacimiento.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Fecha:"
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdentificacion.Location = New System.Drawing.Point(404, 20)
        Me.txtIdentificacion.MaxLength = 13
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(136, 20)
        Me.txtIdentificacion.SyS.AllowNullValue = True
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 9223372036854775807.0R
        Me.txtIdentificacion.SyS.MinValue = -9223372036854775808.0R
        Me.txtIdentificacion.TabIndex = 3
        '
        '_Label1_14
        '
        Me._Label1_14.AutoSize = True
        Me._Label1_14.BackColor = System.Drawing.Color.Transparent
        Me._Label1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_14.Location = New System.Drawing.Point(404, 4)
        Me._Label1_14.Name = "_Label1_14"
        Me._Label1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_14.Size = New System.Drawing.Size(103, 13)
        Me._Label1_14.TabIndex = 2
        Me._Label1_14.Text = "Número documento:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(314, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "E-Mail:"
        '
        'txtCorreoElectronicoPersona
        '
        Me.txtCorreoElectronicoPersona.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorreoElectronicoPersona.Location = New System.Drawing.Point(372, 47)
        Me.txtCorreoElectronicoPersona.MaxLength = 100
        Me.txtCorreoElectronicoPersona.Name = "txtCorreoElectronicoPersona"
        Me.txtCorreoElectronicoPersona.Size = New System.Drawing.Size(232, 20)
        Me.txtCorreoElectronicoPersona.SyS.AdditionalChar = "._-@ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtCorreoElectronicoPersona.SyS.AllowNullValue = True
        Me.txtCorreoElectronicoPersona.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCorreoElectronicoPersona.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCorreoElectronicoPersona.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtCorreoElectronicoPersona.SyS.FormatText = Nothing
        Me.txtCorreoElectronicoPersona.SyS.MaxValue = 9223372036854775807.0R
        Me.txtCorreoElectronicoPersona.SyS.MinValue = -9223372036854775808.0R
        Me.txtCorreoElectronicoPersona.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(314, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Teléfono:"
        '
        'txtTelefonoPersona
        '
        Me.txtTelefonoPersona.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelefonoPersona.Location = New System.Drawing.Point(372, 20)
        Me.txtTelefonoPersona.MaxLength = 40
        Me.txtTelefonoPersona.Name = "txtTelefonoPersona"
        Me.txtTelefonoPersona.Size = New System.Drawing.Size(232, 20)
        Me.txtTelefonoPersona.SyS.AdditionalChar = "-"
        Me.txtTelefonoPersona.SyS.AllowNullValue = True
        Me.txtTelefonoPersona.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTelefonoPersona.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTelefonoPersona.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtTelefonoPersona.SyS.FormatText = Nothing
        Me.txtTelefonoPersona.SyS.MaxValue = 9223372036854775807.0R
        Me.txtTelefonoPersona.SyS.MinValue = -9223372036854775808.0R
        Me.txtTelefonoPersona.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Dirección:"
        '
        'txtDireccionCorrespondecia
        '
        Me.txtDireccionCorrespondecia.BackColor = System.Drawing.SystemColors.Window
        Me.txtDireccionCorrespondecia.Location = New System.Drawing.Point(105, 101)
        Me.txtDireccionCorrespondecia.MaxLength = 100
        Me.txtDireccionCorrespondecia.Name = "txtDireccionCorrespondecia"
        Me.txtDireccionCorrespondecia.Size = New System.Drawing.Size(499, 20)
        Me.txtDireccionCorrespondecia.SyS.AllowNullValue = True
        Me.txtDireccionCorrespondecia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDireccionCorrespondecia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDireccionCorrespondecia.SyS.FormatText = Nothing
        Me.txtDireccionCorrespondecia.SyS.MaxValue = 0R
        Me.txtDireccionCorrespondecia.SyS.MinValue = 0R
        Me.txtDireccionCorrespondecia.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(608, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Estado:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(196, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Primer nombre:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(196, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(87, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Tipo documento:"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.rbtFemenino)
        Me.GroupBox1.Controls.Add(Me.rbtMasculino)
        Me.GroupBox1.Location = New System.Drawing.Point(608, 200)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(160, 40)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sexo"
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbpDatosPersonales)
        Me.tbc.Controls.Add(Me.tbpProfesionEspecializada)
        Me.tbc.Controls.Add(Me.tbpInformacionAcademica)
        Me.tbc.Controls.Add(Me.tbpConocimientosAdicionales)
        Me.tbc.Controls.Add(Me.tbpExperienciaLaboral)
        Me.tbc.Controls.Add(Me.tbpReferenciasPersonalFamiliar)
        Me.tbc.Location = New System.Drawing.Point(4, 4)
        Me.tbc.Multiline = True
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(783, 596)
        Me.tbc.TabIndex = 0
        '
        'tbpDatosPersonales
        '
        Me.tbpDatosPersonales.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.tbpDatosPersonales.Controls.Add(Me.GroupBox8)
        Me.tbpDatosPersonales.Controls.Add(Me.GroupBox7)
        Me.tbpDatosPersonales.Controls.Add(Me.Label22)
        Me.tbpDatosPersonales.Controls.Add(Me.txtOtroNombre)
        Me.tbpDatosPersonales.Controls.Add(Me.cboCategoriaLicenciaConduccion)
        Me.tbpDatosPersonales.Controls.Add(Me.Label60)
        Me.tbpDatosPersonales.Controls.Add(Me.txtNumeroLicenciaConduccion)
        Me.tbpDatosPersonales.Controls.Add(Me.Label6)
        Me.tbpDatosPersonales.Controls.Add(Me.Label59)
        Me.tbpDatosPersonales.Controls.Add(Me.txtIdentificacion)
        Me.tbpDatosPersonales.Controls.Add(Me.Label58)
        Me.tbpDatosPersonales.Controls.Add(Me._Label1_14)
        Me.tbpDatosPersonales.Controls.Add(Me.txtNumeroRunt)
        Me.tbpDatosPersonales.Controls.Add(Me.txtGion)
        Me.tbpDatosPersonales.Controls.Add(Me.cboGrupoSanguineo)
        Me.tbpDatosPersonales.Controls.Add(Me.cboTipoIdentificacion)
        Me.tbpDatosPersonales.Controls.Add(Me.txtDigitoVerificacion)
        Me.tbpDatosPersonales.Controls.Add(Me.Label54)
        Me.tbpDatosPersonales.Controls.Add(Me.Label21)
        Me.tbpDatosPersonales.Controls.Add(Me.chkLibretaMilitar)
        Me.tbpDatosPersonales.Controls.Add(Me.btnLimparImagen)
        Me.tbpDatosPersonales.Controls.Add(Me.btnBuscarImagen)
        Me.tbpDatosPersonales.Controls.Add(Me.picPersona)
        Me.tbpDatosPersonales.Controls.Add(Me.txtRutaImagen)
        Me.tbpDatosPersonales.Controls.Add(Me.GroupBox5)
        Me.tbpDatosPersonales.Controls.Add(Me.GroupBox4)
        Me.tbpDatosPersonales.Controls.Add(Me.Label12)
        Me.tbpDatosPersonales.Controls.Add(Me.txtSegundoApellido)
        Me.tbpDatosPersonales.Controls.Add(Me.Label11)
        Me.tbpDatosPersonales.Controls.Add(Me.txtPrimerApellido)
        Me.tbpDatosPersonales.Controls.Add(Me.grpLibretaMilitar)
        Me.tbpDatosPersonales.Controls.Add(Me.cboPaisNacionalidad)
        Me.tbpDatosPersonales.Controls.Add(Me.Label4)
        Me.tbpDatosPersonales.Controls.Add(Me.Label1)
        Me.tbpDatosPersonales.Controls.Add(Me.GroupBox1)
        Me.tbpDatosPersonales.Controls.Add(Me.Label2)
        Me.tbpDatosPersonales.Controls.Add(Me.cboEstado)
        Me.tbpDatosPersonales.Controls.Add(Me.txtPrimerNombre)
        Me.tbpDatosPersonales.Location = New System.Drawing.Point(4, 40)
        Me.tbpDatosPersonales.Name = "tbpDatosPersonales"
        Me.tbpDatosPersonales.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpDatosPersonales.Size = New System.Drawing.Size(775, 552)
        Me.tbpDatosPersonales.TabIndex = 0
        Me.tbpDatosPersonales.Text = "Datos personales"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.chkTipoLaborDesempeñarAsistencial)
        Me.GroupBox8.Controls.Add(Me.chkTipoLaborDesempeñarAdministrativo)
        Me.GroupBox8.Location = New System.Drawing.Point(624, 412)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(144, 128)
        Me.GroupBox8.TabIndex = 42
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Tipo labor a desempeñar"
        '
        'chkTipoLaborDesempeñarAsistencial
        '
        Me.chkTipoLaborDesempeñarAsistencial.AutoSize = True
        Me.chkTipoLaborDesempeñarAsistencial.Location = New System.Drawing.Point(27, 70)
        Me.chkTipoLaborDesempeñarAsistencial.Name = "chkTipoLaborDesempeñarAsistencial"
        Me.chkTipoLaborDesempeñarAsistencial.Size = New System.Drawing.Size(76, 17)
        Me.chkTipoLaborDesempeñarAsistencial.TabIndex = 1
        Me.chkTipoLaborDesempeñarAsistencial.Text = "Asistencial"
        Me.chkTipoLaborDesempeñarAsistencial.UseVisualStyleBackColor = True
        '
        'chkTipoLaborDesempeñarAdministrativo
        '
        Me.chkTipoLaborDesempeñarAdministrativo.AutoSize = True
        Me.chkTipoLaborDesempeñarAdministrativo.Location = New System.Drawing.Point(27, 42)
        Me.chkTipoLaborDesempeñarAdministrativo.Name = "chkTipoLaborDesempeñarAdministrativo"
        Me.chkTipoLaborDesempeñarAdministrativo.Size = New System.Drawing.Size(91, 17)
        Me.chkTipoLaborDesempeñarAdministrativo.TabIndex = 0
        Me.chkTipoLaborDesempeñarAdministrativo.Text = "Administrativo"
        Me.chkTipoLaborDesempeñarAdministrativo.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.cboCiudadExpedida)
        Me.GroupBox7.Controls.Add(Me.cboPaisExpedida)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Controls.Add(Me.Label42)
        Me.GroupBox7.Controls.Add(Me.cboDepartamentoExpedida)
        Me.GroupBox7.Controls.Add(Me.Label43)
        Me.GroupBox7.Location = New System.Drawing.Point(196, 48)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(572, 60)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Documento Expedida en"
        '
        'cboCiudadExpedida
        '
        Me.cboCiudadExpedida.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCiudadExpedida.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCiudadExpedida.DropDownWidth = 230
        Me.cboCiudadExpedida.FormattingEnabled = True
        Me.cboCiudadExpedida.Location = New System.Drawing.Point(412, 32)
        Me.cboCiudadExpedida.Name = "cboCiudadExpedida"
        Me.cboCiudadExpedida.Size = New System.Drawing.Size(160, 21)
        Me.cboCiudadExpedida.SyS.AllowNullValue = False
        Me.cboCiudadExpedida.SyS.AutoTab = True
        Me.cboCiudadExpedida.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboCiudadExpedida.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboCiudadExpedida.TabIndex = 5
        '
        'cboPaisExpedida
        '
        Me.cboPaisExpedida.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPaisExpedida.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPaisExpedida.DropDownWidth = 230
        Me.cboPaisExpedida.FormattingEnabled = True
        Me.cboPaisExpedida.Location = New System.Drawing.Point(8, 32)
        Me.cboPaisExpedida.Name = "cboPaisExpedida"
        Me.cboPaisExpedida.Size = New System.Drawing.Size(192, 21)
        Me.cboPaisExpedida.SyS.AllowNullValue = False
        Me.cboPaisExpedida.SyS.AutoTab = True
        Me.cboPaisExpedida.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPaisExpedida.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPaisExpedida.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(412, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(93, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Ciudad/Municipio:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(8, 16)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(32, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "País:"
        '
        'cboDepartamentoExpedida
        '
        Me.cboDepartamentoExpedida.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDepartamentoExpedida.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDepartamentoExpedida.DropDownWidth = 230
        Me.cboDepartamentoExpedida.FormattingEnabled = True
        Me.cboDepartamentoExpedida.Location = New System.Drawing.Point(208, 32)
        Me.cboDepartamentoExpedida.Name = "cboDepartamentoExpedida"
        Me.cboDepartamentoExpedida.Size = New System.Drawing.Size(196, 21)
        Me.cboDepartamentoExpedida.SyS.AllowNullValue = False
        Me.cboDepartamentoExpedida.SyS.AutoTab = True
        Me.cboDepartamentoExpedida.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDepartamentoExpedida.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDepartamentoExpedida.TabIndex = 3
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(208, 15)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(77, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Departamento:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(404, 112)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(78, 13)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Otros nombres:"
        '
        'txtOtroNombre
        '
        Me.txtOtroNombre.BackColor = System.Drawing.SystemColors.Window
        Me.txtOtroNombre.Location = New System.Drawing.Point(404, 128)
        Me.txtOtroNombre.MaxLength = 14
        Me.txtOtroNombre.Name = "txtOtroNombre"
        Me.txtOtroNombre.Size = New System.Drawing.Size(196, 20)
        Me.txtOtroNombre.SyS.AllowNullValue = True
        Me.txtOtroNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtOtroNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtOtroNombre.SyS.FormatText = Nothing
        Me.txtOtroNombre.SyS.MaxValue = 0R
        Me.txtOtroNombre.SyS.MinValue = 0R
        Me.txtOtroNombre.TabIndex = 13
        '
        'cboCategoriaLicenciaConduccion
        '
        Me.cboCategoriaLicenciaConduccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategoriaLicenciaConduccion.DropDownWidth = 250
        Me.cboCategoriaLicenciaConduccion.FormattingEnabled = True
        Me.cboCategoriaLicenciaConduccion.Items.AddRange(New Object() {"0 - No posee", "1 - Motocicletas con motor hasta 100cc", "2 - Motocicletas, motociclos, mototriciclos con motor de m" & ChrW(160) & "s de 100cc", "3 - Motocarros, automóviles, camperos, camionetas y microbus de servicio pa" & _
                    "rticular", "4 - Motocarros, automóviles, camperos, camionetas y microbus de servicio pu" & _
                    "blico", "5 - Camiones rígidos, busetas y buses", "6 - Vehículos articulados", "A1 - Motocicletas con cilindrada hasta de 125cc", "A2 - Motocicletas, motociclos, mototriciclos con cilindrada mayor de 125cc", "B1 - Automóvil, motocarro, cuatrimoto,campero,camioneta y microbus particul" & _
                    "ar", "B2 - Camiones rígidos, busetas y buses particular", "B3 - Vehículos articulados servicio particular", "C1 - Automóvil,campero,camioneta y microbus servicio público", "C2 - Camiones rígidos, busetas y buses público", "C3 - Conducir vehículos articulados de servicio"})
        Me.cboCategoriaLicenciaConduccion.Location = New System.Drawing.Point(608, 260)
        Me.cboCategoriaLicenciaConduccion.Name = "cboCategoriaLicenciaConduccion"
        Me.cboCategoriaLicenciaConduccion.Size = New System.Drawing.Size(160, 21)
        Me.cboCategoriaLicenciaConduccion.SyS.AllowNullValue = False
        Me.cboCategoriaLicenciaConduccion.SyS.AutoTab = True
        Me.cboCategoriaLicenciaConduccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboCategoriaLicenciaConduccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboCategoriaLicenciaConduccion.TabIndex = 30
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(608, 244)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(57, 13)
        Me.Label60.TabIndex = 29
        Me.Label60.Text = "Categoría:"
        '
        'txtNumeroLicenciaConduccion
        '
        Me.txtNumeroLicenciaConduccion.AcceptsReturn = True
        Me.txtNumeroLicenciaConduccion.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumeroLicenciaConduccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumeroLicenciaConduccion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumeroLicenciaConduccion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumeroLicenciaConduccion.Location = New System.Drawing.Point(464, 260)
        Me.txtNumeroLicenciaConduccion.MaxLength = 20
        Me.txtNumeroLicenciaConduccion.Name = "txtNumeroLicenciaConduccion"
        Me.txtNumeroLicenciaConduccion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumeroLicenciaConduccion.Size = New System.Drawing.Size(136, 20)
        Me.txtNumeroLicenciaConduccion.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtNumeroLicenciaConduccion.SyS.AllowNullValue = True
        Me.txtNumeroLicenciaConduccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroLicenciaConduccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroLicenciaConduccion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtNumeroLicenciaConduccion.SyS.FormatText = Nothing
        Me.txtNumeroLicenciaConduccion.SyS.MaxValue = 9223372036854775807.0R
        Me.txtNumeroLicenciaConduccion.SyS.MinValue = -9223372036854775808.0R
        Me.txtNumeroLicenciaConduccion.TabIndex = 27
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(464, 244)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(124, 13)
        Me.Label59.TabIndex = 26
        Me.Label59.Text = "Nº Licencia conducción:"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(464, 203)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(57, 13)
        Me.Label58.TabIndex = 24
        Me.Label58.Text = "Nº R.U.T.:"
        '
        'txtNumeroRunt
        '
        Me.txtNumeroRunt.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumeroRunt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumeroRunt.Location = New System.Drawing.Point(464, 221)
        Me.txtNumeroRunt.MaxLength = 20
        Me.txtNumeroRunt.Name = "txtNumeroRunt"
        Me.txtNumeroRunt.Size = New System.Drawing.Size(136, 20)
        Me.txtNumeroRunt.SyS.AdditionalChar = "-ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtNumeroRunt.SyS.AllowNullValue = True
        Me.txtNumeroRunt.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroRunt.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroRunt.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtNumeroRunt.SyS.FormatText = Nothing
        Me.txtNumeroRunt.SyS.MaxValue = 9223372036854775807.0R
        Me.txtNumeroRunt.SyS.MinValue = -9223372036854775808.0R
        Me.txtNumeroRunt.TabIndex = 25
        '
        'txtGion
        '
        Me.txtGion.BackColor = System.Drawing.SystemColors.Control
        Me.txtGion.Enabled = False
        Me.txtGion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGion.Location = New System.Drawing.Point(548, 20)
        Me.txtGion.MaxLength = 1
        Me.txtGion.Name = "txtGion"
        Me.txtGion.Size = New System.Drawing.Size(16, 20)
        Me.txtGion.SyS.AdditionalChar = "-"
        Me.txtGion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtGion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtGion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtGion.SyS.FormatText = Nothing
        Me.txtGion.SyS.MaxValue = 9223372036854775807.0R
        Me.txtGion.SyS.MinValue = -9223372036854775808.0R
        Me.txtGion.TabIndex = 5
        Me.txtGion.Text = "-"
        Me.txtGion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboGrupoSanguineo
        '
        Me.cboGrupoSanguineo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrupoSanguineo.FormattingEnabled = True
        Me.cboGrupoSanguineo.Items.AddRange(New Object() {"NO REPORTADO", "A+", "A-", "B+", "B-", "O+", "O-", "AB+", "AB-"})
        Me.cboGrupoSanguineo.Location = New System.Drawing.Point(608, 19)
        Me.cboGrupoSanguineo.Name = "cboGrupoSanguineo"
        Me.cboGrupoSanguineo.Size = New System.Drawing.Size(160, 21)
        Me.cboGrupoSanguineo.SyS.AllowNullValue = False
        Me.cboGrupoSanguineo.SyS.AutoTab = True
        Me.cboGrupoSanguineo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboGrupoSanguineo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboGrupoSanguineo.TabIndex = 8
        '
        'cboTipoIdentificacion
        '
        Me.cboTipoIdentificacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoIdentificacion.DropDownWidth = 230
        Me.cboTipoIdentificacion.FormattingEnabled = True
        Me.cboTipoIdentificacion.Location = New System.Drawing.Point(196, 20)
        Me.cboTipoIdentificacion.Name = "cboTipoIdentificacion"
        Me.cboTipoIdentificacion.Size = New System.Drawing.Size(200, 21)
        Me.cboTipoIdentificacion.SyS.AllowNullValue = False
        Me.cboTipoIdentificacion.SyS.AutoTab = True
        Me.cboTipoIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoIdentificacion.TabIndex = 1
        '
        'txtDigitoVerificacion
        '
        Me.txtDigitoVerificacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDigitoVerificacion.Location = New System.Drawing.Point(572, 20)
        Me.txtDigitoVerificacion.MaxLength = 1
        Me.txtDigitoVerificacion.Name = "txtDigitoVerificacion"
        Me.txtDigitoVerificacion.Size = New System.Drawing.Size(28, 20)
        Me.txtDigitoVerificacion.SyS.AdditionalChar = "-"
        Me.txtDigitoVerificacion.SyS.AllowNullValue = True
        Me.txtDigitoVerificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDigitoVerificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDigitoVerificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtDigitoVerificacion.SyS.FormatText = Nothing
        Me.txtDigitoVerificacion.SyS.MaxValue = 9223372036854775807.0R
        Me.txtDigitoVerificacion.SyS.MinValue = -9223372036854775808.0R
        Me.txtDigitoVerificacion.TabIndex = 6
        Me.txtDigitoVerificacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(608, 4)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(93, 13)
        Me.Label54.TabIndex = 7
        Me.Label54.Text = "Grupo sanguíneo:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(572, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(25, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "DV:"
        '
        'chkLibretaMilitar
        '
        Me.chkLibretaMilitar.AutoSize = True
        Me.chkLibretaMilitar.BackColor = System.Drawing.Color.Transparent
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
