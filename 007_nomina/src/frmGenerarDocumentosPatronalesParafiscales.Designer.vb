Partial Class frmGenerarDocumentosPatronalesParafiscales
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
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.cboPeriodo = New SySObjects.SySComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnGenerar = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboMesDisponibilidad = New SySObjects.SySComboBox()
        Me.txtAñoDisponibilidad = New SySObjects.SySTextBox()
        Me.txtDiaDisponibilidad = New SySObjects.SySTextBox()
        Me.txtFechaDisponibilidad = New SySObjects.SySTextBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLiquidarAportes = New System.Windows.Forms.DataGridView()
        Me.ide_tercero_cargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sal_basico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dia_trabajados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ing_base_cotizacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fon_solidaridad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fon_subsistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tot_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_ccf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_ccf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblTotalPago = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboOperadorPlanilla = New SySObjects.SySComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dgvResumen = New System.Windows.Forms.DataGridView()
        Me.ide_entidad_resumen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_entidad_resumen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_entidad_resumen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dgvParafiscales = New System.Windows.Forms.DataGridView()
        Me.cod_presupuesto_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_equivalente_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_presupuesto_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_debito_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_debito_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_debito_parafiscal_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_debito_parafiscal_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_credito_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_credito_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_credito_parafiscal_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_credito_parafiscal_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_seccion_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_seccion_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_entidad_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_entidad_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_aporte_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_aporte_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvAporteRiesgos = New System.Windows.Forms.DataGridView()
        Me.cod_presupuesto_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_equivalente_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_presupuesto_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_debito_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_debito_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_debito_riesgos_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_debito_riesgos_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_credito_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_credito_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_credito_riesgos_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_credito_riesgos_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_seccion_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_seccion_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_entidad_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_entidad_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_empleador_riesgos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvAportePension = New System.Windows.Forms.DataGridView()
        Me.cod_presupuesto_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_equivalente_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_presupuesto_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_debito_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_debito_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_debito_pension_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_debito_pension_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_credito_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_credito_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_credito_pension_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_credito_pension_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_seccion_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_seccion_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_entidad_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_entidad_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_empleado_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_empleador_pension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAporteSalud = New System.Windows.Forms.DataGridView()
        Me.cod_presupuesto_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_equivalente_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_presupuesto_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_debito_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_debito_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_debito_salud_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_debito_salud_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_credito_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_credito_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_credito_salud_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_credito_salud_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_seccion_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_seccion_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_entidad_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_entidad_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_empleado_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_empleador_salud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvPresupuesto = New System.Windows.Forms.DataGridView()
        Me.cod_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_equivalente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtFechaCausacion = New SySObjects.SySTextBox()
        Me.cboMesCausacion = New SySObjects.SySComboBox()
        Me.txtAñoCausacion = New SySObjects.SySTextBox()
        Me.txtDiaCausacion = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtFechaEgreso = New SySObjects.SySTextBox()
        Me.cboMesEgreso = New SySObjects.SySComboBox()
        Me.txtAñoEgerso = New SySObjects.SySTextBox()
        Me.txtDiaEgreso = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnExportar = New System.Windows.Forms.Button()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLiquidarAportes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbc.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvResumen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvParafiscales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAporteRiesgos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAportePension, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAporteSalud, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvPresupuesto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(500, 600)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 18
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(397, 600)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 17
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cboPeriodo
        '
        Me.cboPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriodo.FormattingEnabled = True
        Me.cboPeriodo.Location = New System.Drawing.Point(52, 8)
        Me.cboPeriodo.Name = "cboPeriodo"
        Me.cboPeriodo.Size = New System.Drawing.Size(236, 21)
        Me.cboPeriodo.SyS.AllowNullValue = False
        Me.cboPeriodo.SyS.AutoTab = True
        Me.cboPeriodo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPeriodo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPeriodo.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(4, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Periodo:"
        '
        'btnGenerar
        '
        Me.btnGenerar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerar.Location = New System.Drawing.Point(812, 16)
        Me.btnGenerar.Name = "btnGenerar"
        Me.btnGenerar.Size = New System.Drawing.Size(90, 28)
        Me.btnGenerar.TabIndex = 16
        Me.btnGenerar.Text = "Generar"
        Me.btnGenerar.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(292, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Fecha CDP - CRP:"
        Me.Label8.Visible = False
        '
        'cboMesDisponibilidad
        '
        Me.cboMesDisponibilidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMesDisponibilidad.FormattingEnabled = True
        Me.cboMesDisponibilidad.Location = New System.Drawing.Point(412, 8)
        Me.cboMesDisponibilidad.Name = "cboMesDisponibilidad"
        Me.cboMesDisponibilidad.Size = New System.Drawing.Size(92, 21)
        Me.cboMesDisponibilidad.SyS.AllowNullValue = False
        Me.cboMesDisponibilidad.SyS.AutoTab = True
        Me.cboMesDisponibilidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMesDisponibilidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMesDisponibilidad.TabIndex = 5
        Me.cboMesDisponibilidad.Visible = False
        '
        'txtAñoDisponibilidad
        '
        Me.txtAñoDisponibilidad.BackColor = System.Drawing.SystemColors.Control
        Me.txtAñoDisponibilidad.Enabled = False
        Me.txtAñoDisponibilidad.Location = New System.Drawing.Point(508, 8)
        Me.txtAñoDisponibilidad.MaxLength = 4
        Me.txtAñoDisponibilidad.Name = "txtAñoDisponibilidad"
        Me.txtAñoDisponibilidad.Size = New System.Drawing.Size(32, 20)
        Me.txtAñoDisponibilidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAñoDisponibilidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAñoDisponibilidad.SyS.FormatText = Nothing
        Me.txtAñoDisponibilidad.SyS.MaxValue = 0R
        Me.txtAñoDisponibilidad.SyS.MinValue = 0R
        Me.txtAñoDisponibilidad.SyS.Trim = SySObjects.SySTextBox.TrimChars.Left
        Me.txtAñoDisponibilidad.TabIndex = 6
        Me.txtAñoDisponibilidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAñoDisponibilidad.Visible = False
        '
        'txtDiaDisponibilidad
        '
        Me.txtDiaDisponibilidad.Location = New System.Drawing.Point(388, 8)
        Me.txtDiaDisponibilidad.MaxLength = 2
        Me.txtDiaDisponibilidad.Name = "txtDiaDisponibilidad"
        Me.txtDiaDisponibilidad.Size = New System.Drawing.Size(20, 20)
        Me.txtDiaDisponibilidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDiaDisponibilidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDiaDisponibilidad.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number
        Me.txtDiaDisponibilidad.SyS.FormatText = Nothing
        Me.txtDiaDisponibilidad.SyS.MaxValue = 9223372036854775807R
        Me.txtDiaDisponibilidad.SyS.MinValue = -9223372036854775808R
        Me.txtDiaDisponibilidad.SyS.Trim = SySObjects.SySTextBox.TrimChars.Left
        Me.txtDiaDisponibilidad.TabIndex = 4
        Me.txtDiaDisponibilidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDiaDisponibilidad.Visible = False
        '
        'txtFechaDisponibilidad
        '
        Me.txtFechaDisponibilidad.BackColor = System.Drawing.SystemColors.Control
        Me.txtFechaDisponibilidad.Enabled = False
        Me.txtFechaDisponibilidad.Location = New System.Drawing.Point(392, -12)
        Me.txtFechaDisponibilidad.MaxLength = 10
        Me.txtFechaDisponibilidad.Name = "txtFechaDisponibilidad"
        Me.txtFechaDisponibilidad.Size = New System.Drawing.Size(132, 20)
        Me.txtFechaDisponibilidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtFechaDisponibilidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtFechaDisponibilidad.SyS.FormatText = Nothing
        Me.txtFechaDisponibilidad.SyS.MaxValue = 0R
        Me.txtFechaDisponibilidad.SyS.MinValue = 0R
        Me.txtFechaDisponibilidad.SyS.Trim = SySObjects.SySTextBox.TrimChars.Left
        Me.txtFechaDisponibilidad.TabIndex = 3
        Me.txtFechaDisponibilidad.Visible = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Location = New System.Drawing.Point(28, 272)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.SplitContainer2.Size = New System.Drawing.Size(150, 100)
        Me.SplitContainer2.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.DataGridView1, 0, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(308, 100)
        Me.TableLayoutPanel3.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(302, 19)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "APORTES PATRONALES PARA SALUD"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 22)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 18
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(302, 75)
        Me.DataGridView1.TabIndex = 12
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn1.HeaderText = "Ide"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 10
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "entidad_salud"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 10
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Codigo presupuesto"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 10
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Aporte patronal salud"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 300
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn5.HeaderText = "Base"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 120
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N4"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn6.HeaderText = "%"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 70
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn7.HeaderText = "Valor"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 120
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "No. cheque"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(194, 20)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "APORTES PATRONALES PARA PENSION"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.DataGridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(3, 22)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowTemplate.Height = 18
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(302, 75)
        Me.DataGridView2.TabIndex = 13
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn9.HeaderText = "Ide"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 10
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "entidad_pension"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 10
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Codigo presupuesto"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 10
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Aporte patronal pensión"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 300
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn13.HeaderText = "Base"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 120
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N4"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn14.HeaderText = "%"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 70
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N0"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn15.HeaderText = "Valor"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 120
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "No. cheque"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'dgvLiquidarAportes
        '
        Me.dgvLiquidarAportes.AllowUserToAddRows = False
        Me.dgvLiquidarAportes.AllowUserToDeleteRows = False
        Me.dgvLiquidarAportes.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        Me.dgvLiquidarAportes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvLiquidarAportes.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvLiquidarAportes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLiquidarAportes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_tercero_cargo, Me.cod_ter, Me.nit_ter, Me.nom_ter, Me.sal_basico, Me.dia_trabajados, Me.ing_base_cotizacion, Me.por_pension, Me.val_pension, Me.fon_solidaridad, Me.fon_subsistencia, Me.tot_pension, Me.por_salud, Me.val_salud, Me.por_ccf, Me.val_ccf, Me.por_riesgos, Me.val_riesgos, Me.val_parafiscal})
        Me.dgvLiquidarAportes.Location = New System.Drawing.Point(4, 4)
        Me.dgvLiquidarAportes.Name = "dgvLiquidarAportes"
        Me.dgvLiquidarAportes.ReadOnly = True
        Me.dgvLiquidarAportes.RowTemplate.Height = 18
        Me.dgvLiquidarAportes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvLiquidarAportes.Size = New System.Drawing.Size(960, 516)
        Me.dgvLiquidarAportes.TabIndex = 13
        '
        'ide_tercero_cargo
        '
        Me.ide_tercero_cargo.HeaderText = "ide_tercero_cargo"
        Me.ide_tercero_cargo.Name = "ide_tercero_cargo"
        Me.ide_tercero_cargo.ReadOnly = True
        Me.ide_tercero_cargo.Visible = False
        '
        'cod_ter
        '
        Me.cod_ter.HeaderText = "Código tercero"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.Visible = False
        '
        'nit_ter
        '
        Me.nit_ter.HeaderText = "Cédula"
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        Me.nit_ter.Width = 80
        '
        'nom_ter
        '
        Me.nom_ter.HeaderText = "Nombre"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.Width = 250
        '
        'sal_basico
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        Me.sal_basico.DefaultCellStyle = DataGridViewCellStyle10
        Me.sal_basico.HeaderText = "Salario"
        Me.sal_basico.Name = "sal_basico"
        Me.sal_basico.ReadOnly = True
        '
        'dia_trabajados
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dia_trabajados.DefaultCellStyle = DataGridViewCellStyle11
        Me.dia_trabajados.HeaderText = "Días trab"
        Me.dia_trabajados.Name = "dia_trabajados"
        Me.dia_trabajados.ReadOnly = True
        Me.dia_trabajados.Width = 60
        '
        'ing_base_cotizacion
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        Me.ing_base_cotizacion.DefaultCellStyle = DataGridViewCellStyle12
        Me.ing_base_cotizacion.HeaderText = "I.B.C."
        Me.ing_base_cotizacion.Name = "ing_base_cotizacion"
        Me.ing_base_cotizacion.ReadOnly = True
        '
        'por_pension
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.por_pension.DefaultCellStyle = DataGridViewCellStyle13
        Me.por_pension.HeaderText = "% Pensión"
        Me.por_pension.Name = "por_pension"
        Me.por_pension.ReadOnly = True
        Me.por_pension.Width = 70
        '
        'val_pension
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        Me.val_pension.DefaultCellStyle = DataGridViewCellStyle14
        Me.val_pension.HeaderText = "Valor pensión"
        Me.val_pension.Name = "val_pension"
        Me.val_pension.ReadOnly = True
        '
        'fon_solidaridad
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        Me.fon_solidaridad.DefaultCellStyle = DataGridViewCellStyle15
        Me.fon_solidaridad.HeaderText = "F. Solidaridad"
        Me.fon_solidaridad.Name = "fon_solidaridad"
        Me.fon_solidaridad.ReadOnly = True
        '
        'fon_subsistencia
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        Me.fon_subsistencia.DefaultCellStyle = DataGridViewCellStyle16
        Me.fon_subsistencia.HeaderText = "F. Subsistencia"
        Me.fon_subsistencia.Name = "fon_subsistencia"
        Me.fon_subsistencia.ReadOnly = True
        '
        'tot_pension
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        Me.tot_pension.DefaultCellStyle = DataGridViewCellStyle17
        Me.tot_pension.HeaderText = "Total pensión"
        Me.tot_pension.Name = "tot_pension"
        Me.tot_pension.ReadOnly = True
        '
        'por_salud
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.por_salud.DefaultCellStyle = DataGridViewCellStyle18
        Me.por_salud.HeaderText = "% Salud"
        Me.por_salud.Name = "por_salud"
        Me.por_salud.ReadOnly = True
        Me.por_salud.Width = 70
        '
        'val_salud
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        Me.val_salud.DefaultCellStyle = DataGridViewCellStyle19
        Me.val_salud.HeaderText = "Valor salud"
        Me.val_salud.Name = "val_salud"
        Me.val_salud.ReadOnly = True
        '
        'por_ccf
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        Me.por_ccf.DefaultCellStyle = DataGridViewCellStyle20
        Me.por_ccf.HeaderText = "% C.C.F."
        Me.por_ccf.Name = "por_ccf"
        Me.por_ccf.ReadOnly = True
        Me.por_ccf.Width = 70
        '
        'val_ccf
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        Me.val_ccf.DefaultCellStyle = DataGridViewCellStyle21
        Me.val_ccf.HeaderText = "Valor C.C.F."
        Me.val_ccf.Name = "val_ccf"
        Me.val_ccf.ReadOnly = True
        '
        'por_riesgos
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N5"
        Me.por_riesgos.DefaultCellStyle = DataGridViewCellStyle22
        Me.por_riesgos.HeaderText = "% Riesgos"
        Me.por_riesgos.Name = "por_riesgos"
        Me.por_riesgos.ReadOnly = True
        Me.por_riesgos.Width = 70
        '
        'val_riesgos
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        Me.val_riesgos.DefaultCellStyle = DataGridViewCellStyle23
        Me.val_riesgos.HeaderText = "Valor riesgos"
        Me.val_riesgos.Name = "val_riesgos"
        Me.val_riesgos.ReadOnly = True
        '
        'val_parafiscal
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N2"
        Me.val_parafiscal.DefaultCellStyle = DataGridViewCellStyle24
        Me.val_parafiscal.HeaderText = "Valor parafiscal"
        Me.val_parafiscal.Name = "val_parafiscal"
        Me.val_parafiscal.ReadOnly = True
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.TabPage1)
        Me.tbc.Controls.Add(Me.TabPage2)
        Me.tbc.Controls.Add(Me.TabPage3)
        Me.tbc.Location = New System.Drawing.Point(4, 40)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(976, 552)
        Me.tbc.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvLiquidarAportes)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(968, 526)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Planilla de Liquidación"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblTotalPago)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.cboOperadorPlanilla)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.dgvResumen)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.dgvParafiscales)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.dgvAporteRiesgos)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.dgvAportePension)
        Me.TabPage2.Controls.Add(Me.dgvAporteSalud)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(968, 526)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Liquidación de aportes patronales y parafiscales"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblTotalPago
        '
        Me.lblTotalPago.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalPago.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTotalPago.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.lblTotalPago.Location = New System.Drawing.Point(836, 500)
        Me.lblTotalPago.Name = "lblTotalPago"
        Me.lblTotalPago.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPago.Size = New System.Drawing.Size(124, 20)
        Me.lblTotalPago.TabIndex = 34
        Me.lblTotalPago.Text = "0"
        Me.lblTotalPago.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(804, 504)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Total:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(500, 504)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(54, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Operador:"
        '
        'cboOperadorPlanilla
        '
        Me.cboOperadorPlanilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperadorPlanilla.FormattingEnabled = True
        Me.cboOperadorPlanilla.Location = New System.Drawing.Point(556, 500)
        Me.cboOperadorPlanilla.Name = "cboOperadorPlanilla"
        Me.cboOperadorPlanilla.Size = New System.Drawing.Size(248, 21)
        Me.cboOperadorPlanilla.SyS.AllowNullValue = False
        Me.cboOperadorPlanilla.SyS.AutoTab = True
        Me.cboOperadorPlanilla.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboOperadorPlanilla.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboOperadorPlanilla.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(500, 376)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(460, 19)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "RESUMEN DE PAGO"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvResumen
        '
        Me.dgvResumen.AllowUserToAddRows = False
        Me.dgvResumen.AllowUserToDeleteRows = False
        Me.dgvResumen.AllowUserToResizeRows = False
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        Me.dgvResumen.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResumen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.dgvResumen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvResumen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_entidad_resumen, Me.nom_entidad_resumen, Me.val_entidad_resumen})
        Me.dgvResumen.Location = New System.Drawing.Point(500, 396)
        Me.dgvResumen.Name = "dgvResumen"
        Me.dgvResumen.ReadOnly = True
        Me.dgvResumen.RowHeadersVisible = False
        Me.dgvResumen.RowTemplate.Height = 18
        Me.dgvResumen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvResumen.Size = New System.Drawing.Size(460, 96)
        Me.dgvResumen.TabIndex = 23
        '
        'ide_entidad_resumen
        '
        Me.ide_entidad_resumen.HeaderText = "ide_entidad_resumen"
        Me.ide_entidad_resumen.Name = "ide_entidad_resumen"
        Me.ide_entidad_resumen.ReadOnly = True
        Me.ide_entidad_resumen.Visible = False
        '
        'nom_entidad_resumen
        '
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nom_entidad_resumen.DefaultCellStyle = DataGridViewCellStyle27
        Me.nom_entidad_resumen.HeaderText = "Entidad"
        Me.nom_entidad_resumen.Name = "nom_entidad_resumen"
        Me.nom_entidad_resumen.ReadOnly = True
        Me.nom_entidad_resumen.Width = 330
        '
        'val_entidad_resumen
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.Format = "N0"
        Me.val_entidad_resumen.DefaultCellStyle = DataGridViewCellStyle28
        Me.val_entidad_resumen.HeaderText = "Valor"
        Me.val_entidad_resumen.Name = "val_entidad_resumen"
        Me.val_entidad_resumen.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(500, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(460, 19)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "APORTES PARAFISCALES"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvParafiscales
        '
        Me.dgvParafiscales.AllowUserToAddRows = False
        Me.dgvParafiscales.AllowUserToDeleteRows = False
        Me.dgvParafiscales.AllowUserToResizeRows = False
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        Me.dgvParafiscales.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        Me.dgvParafiscales.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvParafiscales.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.dgvParafiscales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvParafiscales.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_presupuesto_parafiscal, Me.cod_equivalente_parafiscal, Me.nom_presupuesto_parafiscal, Me.cod_debito_parafiscal, Me.nom_debito_parafiscal, Me.cod_debito_parafiscal_niif, Me.nom_debito_parafiscal_niif, Me.cod_credito_parafiscal, Me.nom_credito_parafiscal, Me.cod_credito_parafiscal_niif, Me.nom_credito_parafiscal_niif, Me.ide_seccion_parafiscal, Me.nom_seccion_parafiscal, Me.ide_entidad_parafiscal, Me.nom_entidad_parafiscal, Me.por_aporte_parafiscal, Me.val_aporte_parafiscal})
        Me.dgvParafiscales.Location = New System.Drawing.Point(500, 24)
        Me.dgvParafiscales.Name = "dgvParafiscales"
        Me.dgvParafiscales.RowHeadersVisible = False
        Me.dgvParafiscales.RowTemplate.Height = 18
        Me.dgvParafiscales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvParafiscales.Size = New System.Drawing.Size(460, 344)
        Me.dgvParafiscales.TabIndex = 21
        '
        'cod_presupuesto_parafiscal
        '
        Me.cod_presupuesto_parafiscal.HeaderText = "Cód. presupuesto"
        Me.cod_presupuesto_parafiscal.Name = "cod_presupuesto_parafiscal"
        Me.cod_presupuesto_parafiscal.Visible = False
        '
        'cod_equivalente_parafiscal
        '
        Me.cod_equivalente_parafiscal.HeaderText = "Cód. equivalente"
        Me.cod_equivalente_parafiscal.Name = "cod_equivalente_parafiscal"
        Me.cod_equivalente_parafiscal.Visible = False
        '
        'nom_presupuesto_parafiscal
        '
        Me.nom_presupuesto_parafiscal.HeaderText = "Nom. presupuesto"
        Me.nom_presupuesto_parafiscal.Name = "nom_presupuesto_parafiscal"
        Me.nom_presupuesto_parafiscal.Visible = False
        '
        'cod_debito_parafiscal
        '
        Me.cod_debito_parafiscal.HeaderText = "Cód. debito"
        Me.cod_debito_parafiscal.Name = "cod_debito_parafiscal"
        Me.cod_debito_parafiscal.Visible = False
        '
        'nom_debito_parafiscal
        '
        Me.nom_debito_parafiscal.HeaderText = "Nom. debito"
        Me.nom_debito_parafiscal.Name = "nom_debito_parafiscal"
        Me.nom_debito_parafiscal.Visible = False
        '
        'cod_debito_parafiscal_niif
        '
        Me.cod_debito_parafiscal_niif.HeaderText = "codigo debito niif"
        Me.cod_debito_parafiscal_niif.Name = "cod_debito_parafiscal_niif"
        Me.cod_debito_parafiscal_niif.Visible = False
        '
        'nom_debito_parafiscal_niif
        '
        Me.nom_debito_parafiscal_niif.HeaderText = "cuenta debito niif"
        Me.nom_debito_parafiscal_niif.Name = "nom_debito_parafiscal_niif"
        Me.nom_debito_parafiscal_niif.Visible = False
        '
        'cod_credito_parafiscal
        '
        Me.cod_credito_parafiscal.HeaderText = "Cód. credito"
        Me.cod_credito_parafiscal.Name = "cod_credito_parafiscal"
        Me.cod_credito_parafiscal.Visible = False
        '
        'nom_credito_parafiscal
        '
        Me.nom_credito_parafiscal.HeaderText = "Nom. credito"
        Me.nom_credito_parafiscal.Name = "nom_credito_parafiscal"
        Me.nom_credito_parafiscal.Visible = False
        '
        'cod_credito_parafiscal_niif
        '
        Me.cod_credito_parafiscal_niif.HeaderText = "codigo credito niif"
        Me.cod_credito_parafiscal_niif.Name = "cod_credito_parafiscal_niif"
        Me.cod_credito_parafiscal_niif.Visible = False
        '
        'nom_credito_parafiscal_niif
        '
        Me.nom_credito_parafiscal_niif.HeaderText = "cuenta credito niif"
        Me.nom_credito_parafiscal_niif.Name = "nom_credito_parafiscal_niif"
        Me.nom_credito_parafiscal_niif.Visible = False
        '
        'ide_seccion_parafiscal
        '
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ide_seccion_parafiscal.DefaultCellStyle = DataGridViewCellStyle31
        Me.ide_seccion_parafiscal.HeaderText = "ide_seccion"
        Me.ide_seccion_parafiscal.Name = "ide_seccion_parafiscal"
        Me.ide_seccion_parafiscal.ReadOnly = True
        Me.ide_seccion_parafiscal.Visible = False
        '
        'nom_seccion_parafiscal
        '
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nom_seccion_parafiscal.DefaultCellStyle = DataGridViewCellStyle32
        Me.nom_seccion_parafiscal.HeaderText = "Sección"
        Me.nom_seccion_parafiscal.Name = "nom_seccion_parafiscal"
        Me.nom_seccion_parafiscal.ReadOnly = True
        Me.nom_seccion_parafiscal.Width = 140
        '
        'ide_entidad_parafiscal
        '
        Me.ide_entidad_parafiscal.HeaderText = "ide_entidad_perafiscal"
        Me.ide_entidad_parafiscal.Name = "ide_entidad_parafiscal"
        Me.ide_entidad_parafiscal.ReadOnly = True
        Me.ide_entidad_parafiscal.Visible = False
        '
        'nom_entidad_parafiscal
        '
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nom_entidad_parafiscal.DefaultCellStyle = DataGridViewCellStyle33
        Me.nom_entidad_parafiscal.HeaderText = "Entidad parafiscal"
        Me.nom_entidad_parafiscal.Name = "nom_entidad_parafiscal"
        Me.nom_entidad_parafiscal.ReadOnly = True
        Me.nom_entidad_parafiscal.Width = 140
        '
        'por_aporte_parafiscal
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.Format = "N4"
        Me.por_aporte_parafiscal.DefaultCellStyle = DataGridViewCellStyle34
        Me.por_aporte_parafiscal.HeaderText = "%"
        Me.por_aporte_parafiscal.Name = "por_aporte_parafiscal"
        Me.por_aporte_parafiscal.ReadOnly = True
        Me.por_aporte_parafiscal.Width = 50
        '
        'val_aporte_parafiscal
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.Format = "N0"
        Me.val_aporte_parafiscal.DefaultCellStyle = DataGridViewCellStyle35
        Me.val_aporte_parafiscal.HeaderText = "Valor"
        Me.val_aporte_parafiscal.Name = "val_aporte_parafiscal"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 376)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(488, 19)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "APORTES PARA RIESGOS PROFESIONALES"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvAporteRiesgos
        '
        Me.dgvAporteRiesgos.AllowUserToAddRows = False
        Me.dgvAporteRiesgos.AllowUserToDeleteRows = False
        Me.dgvAporteRiesgos.AllowUserToResizeRows = False
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        Me.dgvAporteRiesgos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle36
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAporteRiesgos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.dgvAporteRiesgos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAporteRiesgos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_presupuesto_riesgos, Me.cod_equivalente_riesgos, Me.nom_presupuesto_riesgos, Me.cod_debito_riesgos, Me.nom_debito_riesgos, Me.cod_debito_riesgos_niif, Me.nom_debito_riesgos_niif, Me.cod_credito_riesgos, Me.nom_credito_riesgos, Me.cod_credito_riesgos_niif, Me.nom_credito_riesgos_niif, Me.ide_seccion_riesgos, Me.nom_seccion_riesgos, Me.ide_entidad_riesgos, Me.nom_entidad_riesgos, Me.val_empleador_riesgos})
        Me.dgvAporteRiesgos.Location = New System.Drawing.Point(4, 396)
        Me.dgvAporteRiesgos.Name = "dgvAporteRiesgos"
        Me.dgvAporteRiesgos.RowHeadersVisible = False
        Me.dgvAporteRiesgos.RowTemplate.Height = 18
        Me.dgvAporteRiesgos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvAporteRiesgos.Size = New System.Drawing.Size(488, 120)
        Me.dgvAporteRiesgos.TabIndex = 19
        '
        'cod_presupuesto_riesgos
        '
        Me.cod_presupuesto_riesgos.HeaderText = "Cód. presupuesto"
        Me.cod_presupuesto_riesgos.Name = "cod_presupuesto_riesgos"
        Me.cod_presupuesto_riesgos.Visible = False
        '
        'cod_equivalente_riesgos
        '
        Me.cod_equivalente_riesgos.HeaderText = "Cód. equivalente"
        Me.cod_equivalente_riesgos.Name = "cod_equivalente_riesgos"
        Me.cod_equivalente_riesgos.Visible = False
        '
        'nom_presupuesto_riesgos
        '
        Me.nom_presupuesto_riesgos.HeaderText = "Nom. presupuesto"
        Me.nom_presupuesto_riesgos.Name = "nom_presupuesto_riesgos"
        Me.nom_presupuesto_riesgos.Visible = False
        '
        'cod_debito_riesgos
        '
        Me.cod_debito_riesgos.HeaderText = "Cód. debito"
        Me.cod_debito_riesgos.Name = "cod_debito_riesgos"
        Me.cod_debito_riesgos.Visible = False
        '
        'nom_debito_riesgos
        '
        Me.nom_debito_riesgos.HeaderText = "Nom. debito"
        Me.nom_debito_riesgos.Name = "nom_debito_riesgos"
        Me.nom_debito_riesgos.Visible = False
        '
        'cod_debito_riesgos_niif
        '
        Me.cod_debito_riesgos_niif.HeaderText = "codigo debito niif"
        Me.cod_debito_riesgos_niif.Name = "cod_debito_riesgos_niif"
        Me.cod_debito_riesgos_niif.Visible = False
        '
        'nom_debito_riesgos_niif
        '
        Me.nom_debito_riesgos_niif.HeaderText = "cuenta debito niif"
        Me.nom_debito_riesgos_niif.Name = "nom_debito_riesgos_niif"
        Me.nom_debito_riesgos_niif.Visible = False
        '
        'cod_credito_riesgos
        '
        Me.cod_credito_riesgos.HeaderText = "Cód. credito"
        Me.cod_credito_riesgos.Name = "cod_credito_riesgos"
        Me.cod_credito_riesgos.Visible = False
        '
        'nom_credito_riesgos
        '
        Me.nom_credito_riesgos.HeaderText = "Nom. credito"
        Me.nom_credito_riesgos.Name = "nom_credito_riesgos"
        Me.nom_credito_riesgos.Visible = False
        '
        'cod_credito_riesgos_niif
        '
        Me.cod_credito_riesgos_niif.HeaderText = "codigo credito niif"
        Me.cod_credito_riesgos_niif.Name = "cod_credito_riesgos_niif"
        Me.cod_credito_riesgos_niif.Visible = False
        '
        'nom_credito_riesgos_niif
        '
        Me.nom_credito_riesgos_niif.HeaderText = "cuenta credito niif"
        Me.nom_credito_riesgos_niif.Name = "nom_credito_riesgos_niif"
        Me.nom_credito_riesgos_niif.Visible = False
        '
        'ide_seccion_riesgos
        '
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ide_seccion_riesgos.DefaultCellStyle = DataGridViewCellStyle38
        Me.ide_seccion_riesgos.HeaderText = "ide_seccion"
        Me.ide_seccion_riesgos.Name = "ide_seccion_riesgos"
        Me.ide_seccion_riesgos.ReadOnly = True
        Me.ide_seccion_riesgos.Visible = False
        '
        'nom_seccion_riesgos
        '
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nom_seccion_riesgos.DefaultCellStyle = DataGridViewCellStyle39
        Me.nom_seccion_riesgos.HeaderText = "Sección"
        Me.nom_seccion_riesgos.Name = "nom_seccion_riesgos"
        Me.nom_seccion_riesgos.ReadOnly = True
        Me.nom_seccion_riesgos.Width = 140
        '
        'ide_entidad_riesgos
        '
        Me.ide_entidad_riesgos.HeaderText = "ide_entidad_riesgos"
        Me.ide_entidad_riesgos.Name = "ide_entidad_riesgos"
        Me.ide_entidad_riesgos.ReadOnly = True
        Me.ide_entidad_riesgos.Visible = False
        '
        'nom_entidad_riesgos
        '
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nom_entidad_riesgos.DefaultCellStyle = DataGridViewCellStyle40
        Me.nom_entidad_riesgos.HeaderText = "Entidad riesgos"
        Me.nom_entidad_riesgos.Name = "nom_entidad_riesgos"
        Me.nom_entidad_riesgos.ReadOnly = True
        Me.nom_entidad_riesgos.Width = 220
        '
        'val_empleador_riesgos
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle41.Format = "N0"
        Me.val_empleador_riesgos.DefaultCellStyle = DataGridViewCellStyle41
        Me.val_empleador_riesgos.HeaderText = "Empl. 0.522%"
        Me.val_empleador_riesgos.Name = "val_empleador_riesgos"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(488, 19)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "APORTES PARA PENSION"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(488, 19)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "APORTES PARA SALUD"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvAportePension
        '
        Me.dgvAportePension.AllowUserToAddRows = False
        Me.dgvAportePension.AllowUserToDeleteRows = False
        Me.dgvAportePension.AllowUserToResizeRows = False
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        Me.dgvAportePension.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle42
        Me.dgvAportePension.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAportePension.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.dgvAportePension.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAportePension.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_presupuesto_pension, Me.cod_equivalente_pension, Me.nom_presupuesto_pension, Me.cod_debito_pension, Me.nom_debito_pension, Me.cod_debito_pension_niif, Me.nom_debito_pension_niif, Me.cod_credito_pension, Me.nom_credito_pension, Me.cod_credito_pension_niif, Me.nom_credito_pension_niif, Me.ide_seccion_pension, Me.nom_seccion_pension, Me.ide_entidad_pension, Me.nom_entidad_pension, Me.val_empleado_pension, Me.val_empleador_pension})
        Me.dgvAportePension.Location = New System.Drawing.Point(4, 212)
        Me.dgvAportePension.Name = "dgvAportePension"
        Me.dgvAportePension.RowHeadersVisible = False
        Me.dgvAportePension.RowTemplate.Height = 18
        Me.dgvAportePension.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvAportePension.Size = New System.Drawing.Size(488, 156)
        Me.dgvAportePension.TabIndex = 15
        '
        'cod_presupuesto_pension
        '
        Me.cod_presupuesto_pension.HeaderText = "Cód. presupuesto"
        Me.cod_presupuesto_pension.Name = "cod_presupuesto_pension"
        Me.cod_presupuesto_pension.Visible = False
        '
        'cod_equivalente_pension
        '
        Me.cod_equivalente_pension.HeaderText = "Cód. equivalente"
        Me.cod_equivalente_pension.Name = "cod_equivalente_pension"
        Me.cod_equivalente_pension.Visible = False
        '
        'nom_presupuesto_pension
        '
        Me.nom_presupuesto_pension.HeaderText = "Nom. presupuesto"
        Me.nom_presupuesto_pension.Name = "nom_presupuesto_pension"
        Me.nom_presupuesto_pension.Visible = False
        '
        'cod_debito_pension
        '
        Me.cod_debito_pension.HeaderText = "Cód. debito"
        Me.cod_debito_pension.Name = "cod_debito_pension"
        Me.cod_debito_pension.Visible = False
        '
        'nom_debito_pension
        '
        Me.nom_debito_pension.HeaderText = "Nom. debito"
        Me.nom_debito_pension.Name = "nom_debito_pension"
        Me.nom_debito_pension.Visible = False
        '
        'cod_debito_pension_niif
        '
        Me.cod_debito_pension_niif.HeaderText = "codigo debito niif"
        Me.cod_debito_pension_niif.Name = "cod_debito_pension_niif"
        Me.cod_debito_pension_niif.Visible = False
        '
        'nom_debito_pension_niif
        '
        Me.nom_debito_pension_niif.HeaderText = "cuenta debito niif"
        Me.nom_debito_pension_niif.Name = "nom_debito_pension_niif"
        Me.nom_debito_pension_niif.Visible = False
        '
        'cod_credito_pension
        '
        Me.cod_credito_pension.HeaderText = "Cód. credito"
        Me.cod_credito_pension.Name = "cod_credito_pension"
        Me.cod_credito_pension.Visible = False
        '
        'nom_credito_pension
        '
        Me.nom_credito_pension.HeaderText = "Nom. credito"
        Me.nom_credito_pension.Name = "nom_credito_pension"
        Me.nom_credito_pension.Visible = False
        '
        'cod_credito_pension_niif
        '
        Me.cod_credito_pension_niif.HeaderText = "codigo credito niif"
        Me.cod_credito_pension_niif.Name = "cod_credito_pension_niif"
        Me.cod_credito_pension_niif.Visible = False
        '
        'nom_credito_pension_niif
        '
        Me.nom_credito_pension_niif.HeaderText = "cuenta credito niif"
        Me.nom_credito_pension_niif.Name = "nom_credito_pension_niif"
        Me.nom_credito_pension_niif.Visible = False
        '
        'ide_seccion_pension
        '
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ide_seccion_pension.DefaultCellStyle = DataGridViewCellStyle44
        Me.ide_seccion_pension.HeaderText = "ide_seccion"
        Me.ide_seccion_pension.Name = "ide_seccion_pension"
        Me.ide_seccion_pension.ReadOnly = True
        Me.ide_seccion_pension.Visible = False
        '
        'nom_seccion_pension
        '
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nom_seccion_pension.DefaultCellStyle = DataGridViewCellStyle45
        Me.nom_seccion_pension.HeaderText = "Sección"
        Me.nom_seccion_pension.Name = "nom_seccion_pension"
        Me.nom_seccion_pension.ReadOnly = True
        Me.nom_seccion_pension.Width = 140
        '
        'ide_entidad_pension
        '
        Me.ide_entidad_pension.HeaderText = "ide_entidad_pension"
        Me.ide_entidad_pension.Name = "ide_entidad_pension"
        Me.ide_entidad_pension.ReadOnly = True
        Me.ide_entidad_pension.Visible = False
        '
        'nom_entidad_pension
        '
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nom_entidad_pension.DefaultCellStyle = DataGridViewCellStyle46
        Me.nom_entidad_pension.HeaderText = "Entidad pensión"
        Me.nom_entidad_pension.Name = "nom_entidad_pension"
        Me.nom_entidad_pension.ReadOnly = True
        Me.nom_entidad_pension.Width = 140
        '
        'val_empleado_pension
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle47.Format = "N0"
        Me.val_empleado_pension.DefaultCellStyle = DataGridViewCellStyle47
        Me.val_empleado_pension.HeaderText = "Empleado 4%"
        Me.val_empleado_pension.Name = "val_empleado_pension"
        Me.val_empleado_pension.ReadOnly = True
        Me.val_empleado_pension.Width = 85
        '
        'val_empleador_pension
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.Format = "N0"
        Me.val_empleador_pension.DefaultCellStyle = DataGridViewCellStyle48
        Me.val_empleador_pension.HeaderText = "Empleador 12%"
        Me.val_empleador_pension.Name = "val_empleador_pension"
        Me.val_empleador_pension.Width = 95
        '
        'dgvAporteSalud
        '
        Me.dgvAporteSalud.AllowUserToAddRows = False
        Me.dgvAporteSalud.AllowUserToDeleteRows = False
        Me.dgvAporteSalud.AllowUserToResizeRows = False
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Control
        Me.dgvAporteSalud.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle49
        Me.dgvAporteSalud.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle50.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle50.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle50.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAporteSalud.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle50
        Me.dgvAporteSalud.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAporteSalud.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_presupuesto_salud, Me.cod_equivalente_salud, Me.nom_presupuesto_salud, Me.cod_debito_salud, Me.nom_debito_salud, Me.cod_debito_salud_niif, Me.nom_debito_salud_niif, Me.cod_credito_salud, Me.nom_credito_salud, Me.cod_credito_salud_niif, Me.nom_credito_salud_niif, Me.ide_seccion_salud, Me.nom_seccion_salud, Me.ide_entidad_salud, Me.nom_entidad_salud, Me.val_empleado_salud, Me.val_empleador_salud})
        Me.dgvAporteSalud.Location = New System.Drawing.Point(4, 24)
        Me.dgvAporteSalud.Name = "dgvAporteSalud"
        Me.dgvAporteSalud.RowHeadersVisible = False
        Me.dgvAporteSalud.RowTemplate.Height = 18
        Me.dgvAporteSalud.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvAporteSalud.Size = New System.Drawing.Size(488, 159)
        Me.dgvAporteSalud.TabIndex = 14
        '
        'cod_presupuesto_salud
        '
        Me.cod_presupuesto_salud.HeaderText = "Cód. presupuesto"
        Me.cod_presupuesto_salud.Name = "cod_presupuesto_salud"
        Me.cod_presupuesto_salud.Visible = False
        '
        'cod_equivalente_salud
        '
        Me.cod_equivalente_salud.HeaderText = "Cod. equivalente"
        Me.cod_equivalente_salud.Name = "cod_equivalente_salud"
        Me.cod_equivalente_salud.Visible = False
        '
        'nom_presupuesto_salud
        '
        Me.nom_presupuesto_salud.HeaderText = "Nom. presupuesto"
        Me.nom_presupuesto_salud.Name = "nom_presupuesto_salud"
        Me.nom_presupuesto_salud.Visible = False
        '
        'cod_debito_salud
        '
        Me.cod_debito_salud.HeaderText = "Cód. debito"
        Me.cod_debito_salud.Name = "cod_debito_salud"
        Me.cod_debito_salud.Visible = False
        '
        'nom_debito_salud
        '
        Me.nom_debito_salud.HeaderText = "Nom. debito"
        Me.nom_debito_salud.Name = "nom_debito_salud"
        Me.nom_debito_salud.Visible = False
        '
        'cod_debito_salud_niif
        '
        Me.cod_debito_salud_niif.HeaderText = "cod_debito_salud"
        Me.cod_debito_salud_niif.Name = "cod_debito_salud_niif"
        Me.cod_debito_salud_niif.Visible = False
        '
        'nom_debito_salud_niif
        '
        Me.nom_debito_salud_niif.HeaderText = "nombre debito niif"
        Me.nom_debito_salud_niif.Name = "nom_debito_salud_niif"
        Me.nom_debito_salud_niif.Visible = False
        '
        'cod_credito_salud
        '
        Me.cod_credito_salud.HeaderText = "Cód. credito"
        Me.cod_credito_salud.Name = "cod_credito_salud"
        Me.cod_credito_salud.Visible = False
        '
        'nom_credito_salud
        '
        Me.nom_credito_salud.HeaderText = "Nom. credito"
        Me.nom_credito_salud.Name = "nom_credito_salud"
        Me.nom_credito_salud.Visible = False
        '
        'cod_credito_salud_niif
        '
        Me.cod_credito_salud_niif.HeaderText = "codigo credito niif"
        Me.cod_credito_salud_niif.Name = "cod_credito_salud_niif"
        Me.cod_credito_salud_niif.Visible = False
        '
        'nom_credito_salud_niif
        '
        Me.nom_credito_salud_niif.HeaderText = "cuenta credito niif"
        Me.nom_credito_salud_niif.Name = "nom_credito_salud_niif"
        Me.nom_credito_salud_niif.Visible = False
        '
        'ide_seccion_salud
        '
        DataGridViewCellStyle51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ide_seccion_salud.DefaultCellStyle = DataGridViewCellStyle51
        Me.ide_seccion_salud.HeaderText = "ide_seccion"
        Me.ide_seccion_salud.Name = "ide_seccion_salud"
        Me.ide_seccion_salud.ReadOnly = True
        Me.ide_seccion_salud.Visible = False
        '
        'nom_seccion_salud
        '
        DataGridViewCellStyle52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nom_seccion_salud.DefaultCellStyle = DataGridViewCellStyle52
        Me.nom_seccion_salud.HeaderText = "Sección"
        Me.nom_seccion_salud.Name = "nom_seccion_salud"
        Me.nom_seccion_salud.ReadOnly = True
        Me.nom_seccion_salud.Width = 140
        '
        'ide_entidad_salud
        '
        Me.ide_entidad_salud.HeaderText = "ide_entidad_salud"
        Me.ide_entidad_salud.Name = "ide_entidad_salud"
        Me.ide_entidad_salud.ReadOnly = True
        Me.ide_entidad_salud.Visible = False
        '
        'nom_entidad_salud
        '
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nom_entidad_salud.DefaultCellStyle = DataGridViewCellStyle53
        Me.nom_entidad_salud.HeaderText = "Entidad salud"
        Me.nom_entidad_salud.Name = "nom_entidad_salud"
        Me.nom_entidad_salud.ReadOnly = True
        Me.nom_entidad_salud.Width = 140
        '
        'val_empleado_salud
        '
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle54.Format = "N0"
        Me.val_empleado_salud.DefaultCellStyle = DataGridViewCellStyle54
        Me.val_empleado_salud.HeaderText = "Empleado 4%"
        Me.val_empleado_salud.Name = "val_empleado_salud"
        Me.val_empleado_salud.ReadOnly = True
        Me.val_empleado_salud.Width = 85
        '
        'val_empleador_salud
        '
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle55.Format = "N0"
        Me.val_empleador_salud.DefaultCellStyle = DataGridViewCellStyle55
        Me.val_empleador_salud.HeaderText = "Empleador 8.5%"
        Me.val_empleador_salud.Name = "val_empleador_salud"
        Me.val_empleador_salud.Width = 95
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvPresupuesto)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(968, 526)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Rubro presupuestal y valor liquidado"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvPresupuesto
        '
        Me.dgvPresupuesto.AllowUserToAddRows = False
        Me.dgvPresupuesto.AllowUserToDeleteRows = False
        Me.dgvPresupuesto.AllowUserToResizeRows = False
        DataGridViewCellStyle56.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPresupuesto.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle56
        Me.dgvPresupuesto.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle57.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle57.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle57.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle57.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle57.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPresupuesto.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle57
        Me.dgvPresupuesto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPresupuesto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_presupuesto, Me.cod_equivalente, Me.nom_presupuesto, Me.val_presupuesto})
        Me.dgvPresupuesto.Location = New System.Drawing.Point(4, 4)
        Me.dgvPresupuesto.Name = "dgvPresupuesto"
        Me.dgvPresupuesto.RowHeadersVisible = False
        Me.dgvPresupuesto.RowTemplate.Height = 18
        Me.dgvPresupuesto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvPresupuesto.Size = New System.Drawing.Size(960, 516)
        Me.dgvPresupuesto.TabIndex = 15
        '
        'cod_presupuesto
        '
        Me.cod_presupuesto.HeaderText = "Cód. presupuesto"
        Me.cod_presupuesto.Name = "cod_presupuesto"
        Me.cod_presupuesto.Width = 120
        '
        'cod_equivalente
        '
        Me.cod_equivalente.HeaderText = "Cód. equivalente"
        Me.cod_equivalente.Name = "cod_equivalente"
        Me.cod_equivalente.Width = 120
        '
        'nom_presupuesto
        '
        Me.nom_presupuesto.HeaderText = "Nom. presupuesto"
        Me.nom_presupuesto.Name = "nom_presupuesto"
        Me.nom_presupuesto.Width = 300
        '
        'val_presupuesto
        '
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle58.Format = "N0"
        Me.val_presupuesto.DefaultCellStyle = DataGridViewCellStyle58
        Me.val_presupuesto.HeaderText = "Valor"
        Me.val_presupuesto.Name = "val_presupuesto"
        Me.val_presupuesto.Width = 120
        '
        'txtFechaCausacion
        '
        Me.txtFechaCausacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtFechaCausacion.Enabled = False
        Me.txtFechaCausacion.Location = New System.Drawing.Point(652, -12)
        Me.txtFechaCausacion.MaxLength = 10
        Me.txtFechaCausacion.Name = "txtFechaCausacion"
        Me.txtFechaCausacion.Size = New System.Drawing.Size(132, 20)
        Me.txtFechaCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtFechaCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtFechaCausacion.SyS.FormatText = Nothing
        Me.txtFechaCausacion.SyS.MaxValue = 0R
        Me.txtFechaCausacion.SyS.MinValue = 0R
        Me.txtFechaCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Left
        Me.txtFechaCausacion.TabIndex = 9
        Me.txtFechaCausacion.Visible = False
        '
        'cboMesCausacion
        '
        Me.cboMesCausacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMesCausacion.FormattingEnabled = True
        Me.cboMesCausacion.Location = New System.Drawing.Point(672, 8)
        Me.cboMesCausacion.Name = "cboMesCausacion"
        Me.cboMesCausacion.Size = New System.Drawing.Size(92, 21)
        Me.cboMesCausacion.SyS.AllowNullValue = False
        Me.cboMesCausacion.SyS.AutoTab = True
        Me.cboMesCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMesCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMesCausacion.TabIndex = 10
        '
        'txtAñoCausacion
        '
        Me.txtAñoCausacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtAñoCausacion.Enabled = False
        Me.txtAñoCausacion.Location = New System.Drawing.Point(768, 8)
        Me.txtAñoCausacion.MaxLength = 4
        Me.txtAñoCausacion.Name = "txtAñoCausacion"
        Me.txtAñoCausacion.Size = New System.Drawing.Size(32, 20)
        Me.txtAñoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAñoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAñoCausacion.SyS.FormatText = Nothing
        Me.txtAñoCausacion.SyS.MaxValue = 0R
        Me.txtAñoCausacion.SyS.MinValue = 0R
        Me.txtAñoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Left
        Me.txtAñoCausacion.TabIndex = 12
        Me.txtAñoCausacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDiaCausacion
        '
        Me.txtDiaCausacion.Location = New System.Drawing.Point(648, 8)
        Me.txtDiaCausacion.MaxLength = 2
        Me.txtDiaCausacion.Name = "txtDiaCausacion"
        Me.txtDiaCausacion.Size = New System.Drawing.Size(20, 20)
        Me.txtDiaCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDiaCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDiaCausacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number
        Me.txtDiaCausacion.SyS.FormatText = Nothing
        Me.txtDiaCausacion.SyS.MaxValue = 9223372036854775807R
        Me.txtDiaCausacion.SyS.MinValue = -9223372036854775808R
        Me.txtDiaCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Left
        Me.txtDiaCausacion.TabIndex = 8
        Me.txtDiaCausacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(552, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(92, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Fecha causación:"
        '
        'txtFechaEgreso
        '
        Me.txtFechaEgreso.BackColor = System.Drawing.SystemColors.Control
        Me.txtFechaEgreso.Enabled = False
        Me.txtFechaEgreso.Location = New System.Drawing.Point(652, 16)
        Me.txtFechaEgreso.MaxLength = 10
        Me.txtFechaEgreso.Name = "txtFechaEgreso"
        Me.txtFechaEgreso.Size = New System.Drawing.Size(132, 20)
        Me.txtFechaEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtFechaEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtFechaEgreso.SyS.FormatText = Nothing
        Me.txtFechaEgreso.SyS.MaxValue = 0R
        Me.txtFechaEgreso.SyS.MinValue = 0R
        Me.txtFechaEgreso.SyS.Trim = SySObjects.SySTextBox.TrimChars.Left
        Me.txtFechaEgreso.TabIndex = 11
        Me.txtFechaEgreso.Visible = False
        '
        'cboMesEgreso
        '
        Me.cboMesEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMesEgreso.FormattingEnabled = True
        Me.cboMesEgreso.Location = New System.Drawing.Point(672, 36)
        Me.cboMesEgreso.Name = "cboMesEgreso"
        Me.cboMesEgreso.Size = New System.Drawing.Size(92, 21)
        Me.cboMesEgreso.SyS.AllowNullValue = False
        Me.cboMesEgreso.SyS.AutoTab = True
        Me.cboMesEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMesEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMesEgreso.TabIndex = 14
        '
        'txtAñoEgerso
        '
        Me.txtAñoEgerso.BackColor = System.Drawing.SystemColors.Control
        Me.txtAñoEgerso.Enabled = False
        Me.txtAñoEgerso.Location = New System.Drawing.Point(768, 36)
        Me.txtAñoEgerso.MaxLength = 4
        Me.txtAñoEgerso.Name = "txtAñoEgerso"
        Me.txtAñoEgerso.Size = New System.Drawing.Size(32, 20)
        Me.txtAñoEgerso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAñoEgerso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAñoEgerso.SyS.FormatText = Nothing
        Me.txtAñoEgerso.SyS.MaxValue = 0R
        Me.txtAñoEgerso.SyS.MinValue = 0R
        Me.txtAñoEgerso.SyS.Trim = SySObjects.SySTextBox.TrimChars.Left
        Me.txtAñoEgerso.TabIndex = 15
        Me.txtAñoEgerso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDiaEgreso
        '
        Me.txtDiaEgreso.Location = New System.Drawing.Point(648, 36)
        Me.txtDiaEgreso.MaxLength = 2
        Me.txtDiaEgreso.Name = "txtDiaEgreso"
        Me.txtDiaEgreso.Size = New System.Drawing.Size(20, 20)
        Me.txtDiaEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDiaEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDiaEgreso.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number
        Me.txtDiaEgreso.SyS.FormatText = Nothing
        Me.txtDiaEgreso.SyS.MaxValue = 9223372036854775807R
        Me.txtDiaEgreso.SyS.MinValue = -9223372036854775808R
        Me.txtDiaEgreso.SyS.Trim = SySObjects.SySTextBox.TrimChars.Left
        Me.txtDiaEgreso.TabIndex = 13
        Me.txtDiaEgreso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(552, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Fecha egreso:"
        '
        'btnExportar
        '
        Me.btnExportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportar.Location = New System.Drawing.Point(295, 600)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(90, 28)
        Me.btnExportar.TabIndex = 21
        Me.btnExportar.Text = "&Exportar"
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'frmGenerarDocumentosPatronalesParafiscales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(986, 638)
        Me.Controls.Add(Me.btnExportar)
        Me.Controls.Add(Me.btnGenerar)
        Me.Controls.Add(Me.cboMesEgreso)
        Me.Controls.Add(Me.txtAñoEgerso)
        Me.Controls.Add(Me.txtDiaEgreso)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtFechaCausacion)
        Me.Controls.Add(Me.cboMesCausacion)
        Me.Controls.Add(Me.txtAñoCausacion)
        Me.Controls.Add(Me.txtDiaCausacion)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.txtFechaDisponibilidad)
        Me.Controls.Add(Me.cboMesDisponibilidad)
        Me.Controls.Add(Me.txtAñoDisponibilidad)
        Me.Controls.Add(Me.txtDiaDisponibilidad)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboPeriodo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtFechaEgreso)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGenerarDocumentosPatronalesParafiscales"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generar aportes patronales y parafiscales"
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLiquidarAportes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbc.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvResumen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvParafiscales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAporteRiesgos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAportePension, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAporteSalud, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvPresupuesto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
