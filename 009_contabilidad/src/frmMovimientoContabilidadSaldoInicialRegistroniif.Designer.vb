Partial Class frmMovimientoContabilidadSaldoInicialRegistroniif
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.f = New System.Windows.Forms.GroupBox()
        Me.cboMes = New SySObjects.SySComboBox()
        Me.txtFecha = New SySObjects.SySTextBox()
        Me.txtAño = New SySObjects.SySTextBox()
        Me.txtDia = New SySObjects.SySTextBox()
        Me.txtObs = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDes = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtVlrDoc = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNro = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.pnlPago = New System.Windows.Forms.GroupBox()
        Me.btnAceptarPago = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblSaldo = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblAsentado = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblComprobante = New System.Windows.Forms.Label()
        Me.dgvPago = New System.Windows.Forms.DataGridView()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.dgvPago1 = New System.Windows.Forms.DataGridView()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.fC = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnTercero = New System.Windows.Forms.Button()
        Me.lblT = New System.Windows.Forms.Label()
        Me.btnAsignar = New System.Windows.Forms.Button()
        Me.btnQuitar = New System.Windows.Forms.Button()
        Me.txtCre = New SySObjects.SySTextBox()
        Me.btnArt = New System.Windows.Forms.Button()
        Me.txtDeb = New SySObjects.SySTextBox()
        Me.lblDif = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me.lblCre = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.lblDeb = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me.txtNit = New SySObjects.SySTextBox()
        Me.txtCodC = New SySObjects.SySTextBox()
        Me._lblTitulo_0 = New System.Windows.Forms.Label()
        Me._lblTitulo_3 = New System.Windows.Forms.Label()
        Me._lblTitulo_4 = New System.Windows.Forms.Label()
        Me._lblTitulo_8 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.pnlCuotas = New System.Windows.Forms.GroupBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.lblCuenta = New System.Windows.Forms.Label()
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblDiferencia = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dgvCuotas = New System.Windows.Forms.DataGridView()
        Me.fp = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDias = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCuota = New SySObjects.SySTextBox()
        Me.rbtOpcion1 = New SySObjects.SySRadioButton()
        Me.rbtOpcion0 = New SySObjects.SySRadioButton()
        Me.fv = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtVendedor = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me.dgvCuotas1 = New System.Windows.Forms.DataGridView()
        Me.txtcuenta = New System.Windows.Forms.Label()
        Me.txttercero = New System.Windows.Forms.Label()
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
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuota_pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor_actual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.abono_pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nuevo_saldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_cxc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_tercero_pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descuento_pago1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero_pago1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuota_pago1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor_actual_pago1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.abono_pago1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nuevo_saldo_pago1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_cxc_pago1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_tercero_pago1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_pago1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_pago1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.plazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor_cuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tercero_cuotas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuotas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_cuotas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.couta1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.plazo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vence1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor_cuota1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tercero1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.base = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.f.SuspendLayout()
        Me.pnlPago.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgvPago, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPago1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fC.SuspendLayout()
        Me.pnlCuotas.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvCuotas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fp.SuspendLayout()
        Me.fv.SuspendLayout()
        CType(Me.dgvCuotas1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'f
        '
        Me.f.Controls.Add(Me.cboMes)
        Me.f.Controls.Add(Me.txtFecha)
        Me.f.Controls.Add(Me.txtAño)
        Me.f.Controls.Add(Me.txtDia)
        Me.f.Controls.Add(Me.txtObs)
        Me.f.Controls.Add(Me.Label9)
        Me.f.Controls.Add(Me.txtDes)
        Me.f.Controls.Add(Me.Label4)
        Me.f.Controls.Add(Me.txtVlrDoc)
        Me.f.Controls.Add(Me.Label3)
        Me.f.Controls.Add(Me.Label2)
        Me.f.Controls.Add(Me.txtNro)
        Me.f.Controls.Add(Me.Label1)
        Me.f.Location = New System.Drawing.Point(8, 8)
        Me.f.Name = "f"
        Me.f.Size = New System.Drawing.Size(764, 104)
        Me.f.TabIndex = 0
        Me.f.TabStop = False
        '
        'cboMes
        '
        Me.cboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMes.FormattingEnabled = True
        Me.cboMes.Location = New System.Drawing.Point(288, 20)
        Me.cboMes.Name = "cboMes"
        Me.cboMes.Size = New System.Drawing.Size(132, 21)
        Me.cboMes.SyS.AllowNullValue = False
        Me.cboMes.SyS.AutoTab = True
        Me.cboMes.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMes.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMes.TabIndex = 5
        '
        'txtFecha
        '
        Me.txtFecha.BackColor = System.Drawing.SystemColors.Control
        Me.txtFecha.Enabled = False
        Me.txtFecha.Location = New System.Drawing.Point(288, 8)
        Me.txtFecha.MaxLength = 10
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(132, 20)
        Me.txtFecha.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtFecha.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtFecha.SyS.FormatText = Nothing
        Me.txtFecha.SyS.MaxValue = 0.0R
        Me.txtFecha.SyS.MinValue = 0.0R
        Me.txtFecha.TabIndex = 4
        Me.txtFecha.Visible = False
        '
        'txtAño
        '
        Me.txtAño.BackColor = System.Drawing.SystemColors.Control
        Me.txtAño.Enabled = False
        Me.txtAño.Location = New System.Drawing.Point(424, 20)
        Me.txtAño.MaxLength = 4
        Me.txtAño.Name = "txtAño"
        Me.txtAño.Size = New System.Drawing.Size(48, 20)
        Me.txtAño.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAño.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAño.SyS.FormatText = Nothing
        Me.txtAño.SyS.MaxValue = 0.0R
        Me.txtAño.SyS.MinValue = 0.0R
        Me.txtAño.TabIndex = 6
        Me.txtAño.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDia
        '
        Me.txtDia.Location = New System.Drawing.Point(256, 20)
        Me.txtDia.MaxLength = 2
        Me.txtDia.Name = "txtDia"
        Me.txtDia.Size = New System.Drawing.Size(20, 20)
        Me.txtDia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDia.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtDia.SyS.FormatText = Nothing
        Me.txtDia.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtDia.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtDia.TabIndex = 3
        Me.txtDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtObs
        '
        Me.txtObs.Location = New System.Drawing.Point(82, 76)
        Me.txtObs.MaxLength = 255
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(676, 20)
        Me.txtObs.SyS.AllowNullValue = True
        Me.txtObs.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtObs.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtObs.SyS.FormatText = Nothing
        Me.txtObs.SyS.MaxValue = 0.0R
        Me.txtObs.SyS.MinValue = 0.0R
        Me.txtObs.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Observación:"
        '
        'txtDes
        '
        Me.txtDes.Location = New System.Drawing.Point(84, 48)
        Me.txtDes.MaxLength = 255
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(676, 20)
        Me.txtDes.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDes.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDes.SyS.FormatText = Nothing
        Me.txtDes.SyS.MaxValue = 0.0R
        Me.txtDes.SyS.MinValue = 0.0R
        Me.txtDes.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Descripción:"
        '
        'txtVlrDoc
        '
        Me.txtVlrDoc.BackColor = System.Drawing.SystemColors.Control
        Me.txtVlrDoc.Enabled = False
        Me.txtVlrDoc.Location = New System.Drawing.Point(580, 20)
        Me.txtVlrDoc.MaxLength = 25
        Me.txtVlrDoc.Name = "txtVlrDoc"
        Me.txtVlrDoc.Size = New System.Drawing.Size(176, 20)
        Me.txtVlrDoc.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtVlrDoc.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtVlrDoc.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal
        Me.txtVlrDoc.SyS.FormatText = Nothing
        Me.txtVlrDoc.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtVlrDoc.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtVlrDoc.TabIndex = 8
        Me.txtVlrDoc.Text = "0"
        Me.txtVlrDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(480, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Valor Documento:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(208, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fecha:"
        '
        'txtNro
        '
        Me.txtNro.Location = New System.Drawing.Point(84, 20)
        Me.txtNro.MaxLength = 8
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Size = New System.Drawing.Size(116, 20)
        Me.txtNro.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNro.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNro.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtNro.SyS.FormatText = Nothing
        Me.txtNro.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtNro.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtNro.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Número"
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(664, 260)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.SelectionFormula = ""
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(28, 36)
        Me.CrystalReportViewer1.TabIndex = 111
        Me.CrystalReportViewer1.ViewTimeSelectionFormula = ""
        Me.CrystalReportViewer1.Visible = False
        '
        'pnlPago
        '
        Me.pnlPago.Controls.Add(Me.btnAceptarPago)
        Me.pnlPago.Controls.Add(Me.GroupBox6)
        Me.pnlPago.Controls.Add(Me.dgvPago)
        Me.pnlPago.Controls.Add(Me.lblCliente)
        Me.pnlPago.Controls.Add(Me.dgvPago1)
        Me.pnlPago.Location = New System.Drawing.Point(420, 504)
        Me.pnlPago.Name = "pnlPago"
        Me.pnlPago.Size = New System.Drawing.Size(496, 488)
        Me.pnlPago.TabIndex = 24
        Me.pnlPago.TabStop = False
        Me.pnlPago.Visible = False
        '
        'btnAceptarPago
        '
        Me.btnAceptarPago.BackColor = System.Drawing.Color.Transparent
        Me.btnAceptarPago.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptarPago.Location = New System.Drawing.Point(210, 456)
        Me.btnAceptarPago.Name = "btnAceptarPago"
        Me.btnAceptarPago.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAceptarPago.Size = New System.Drawing.Size(77, 25)
        Me.btnAceptarPago.TabIndex = 14
        Me.btnAceptarPago.Text = "&Aceptar"
        Me.btnAceptarPago.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblSaldo)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.lblAsentado)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.lblComprobante)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 396)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(480, 52)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        '
        'lblSaldo
        '
        Me.lblSaldo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaldo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaldo.ForeColor = System.Drawing.Color.Red
        Me.lblSaldo.Location = New System.Drawing.Point(368, 24)
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaldo.Size = New System.Drawing.Size(100, 13)
        Me.lblSaldo.TabIndex = 18
        Me.lblSaldo.Text = "0"
        Me.lblSaldo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(320, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 13)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Saldo:"
        '
        'lblAsentado
        '
        Me.lblAsentado.BackColor = System.Drawing.SystemColors.Control
        Me.lblAsentado.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAsentado.ForeColor = System.Drawing.Color.Red
        Me.lblAsentado.Location = New System.Drawing.Point(200, 24)
        Me.lblAsentado.Name = "lblAsentado"
        Me.lblAsentado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAsentado.Size = New System.Drawing.Size(100, 13)
        Me.lblAsentado.TabIndex = 16
        Me.lblAsentado.Text = "0"
        Me.lblAsentado.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(136, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Asentado:"
        '
        'lblComprobante
        '
        Me.lblComprobante.AutoSize = True
        Me.lblComprobante.Location = New System.Drawing.Point(8, 24)
        Me.lblComprobante.Name = "lblComprobante"
        Me.lblComprobante.Size = New System.Drawing.Size(70, 13)
        Me.lblComprobante.TabIndex = 0
        Me.lblComprobante.Text = "Comprobante"
        '
        'dgvPago
        '
        Me.dgvPago.AllowUserToAddRows = False
        Me.dgvPago.AllowUserToDeleteRows = False
        Me.dgvPago.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPago.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPago.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPago.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.descuento, Me.numero, Me.cuota_pago, Me.valor_actual, Me.abono_pago, Me.nuevo_saldo, Me.ide_cxc, Me.codigo_tercero_pago, Me.cuenta_pago, Me.nombre_cuenta})
        Me.dgvPago.Location = New System.Drawing.Point(8, 44)
        Me.dgvPago.Name = "dgvPago"
        Me.dgvPago.RowHeadersWidth = 24
        Me.dgvPago.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvPago.RowTemplate.Height = 18
        Me.dgvPago.Size = New System.Drawing.Size(480, 344)
        Me.dgvPago.TabIndex = 4
        '
        'lblCliente
        '
        Me.lblCliente.AutoSize = True
        Me.lblCliente.Location = New System.Drawing.Point(8, 20)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(42, 13)
        Me.lblCliente.TabIndex = 0
        Me.lblCliente.Text = "Cliente:"
        '
        'dgvPago1
        '
        Me.dgvPago1.AllowUserToAddRows = False
        Me.dgvPago1.AllowUserToDeleteRows = False
        Me.dgvPago1.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPago1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvPago1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPago1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.descuento_pago1, Me.numero_pago1, Me.cuota_pago1, Me.valor_actual_pago1, Me.abono_pago1, Me.nuevo_saldo_pago1, Me.ide_cxc_pago1, Me.cod_tercero_pago1, Me.cuenta_pago1, Me.nombre_cuenta_pago1})
        Me.dgvPago1.Location = New System.Drawing.Point(8, 192)
        Me.dgvPago1.Name = "dgvPago1"
        Me.dgvPago1.ReadOnly = True
        Me.dgvPago1.RowHeadersWidth = 24
        Me.dgvPago1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvPago1.RowTemplate.Height = 18
        Me.dgvPago1.Size = New System.Drawing.Size(480, 136)
        Me.dgvPago1.TabIndex = 15
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo, Me.cuenta, Me.nit, Me.tercero, Me.debito, Me.credito, Me.base, Me.item, Me.ide_detalle, Me.codigo_tercero})
        Me.dgv.Location = New System.Drawing.Point(8, 116)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersWidth = 24
        Me.dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgv.RowTemplate.Height = 18
        Me.dgv.Size = New System.Drawing.Size(764, 207)
        Me.dgv.TabIndex = 1
        '
        'fC
        '
        Me.fC.BackColor = System.Drawing.Color.Transparent
        Me.fC.Controls.Add(Me.txttercero)
        Me.fC.Controls.Add(Me.txtcuenta)
        Me.fC.Controls.Add(Me.TextBox2)
        Me.fC.Controls.Add(Me.TextBox1)
        Me.fC.Controls.Add(Me.btnTercero)
        Me.fC.Controls.Add(Me.lblT)
        Me.fC.Controls.Add(Me.btnAsignar)
        Me.fC.Controls.Add(Me.btnQuitar)
        Me.fC.Controls.Add(Me.txtCre)
        Me.fC.Controls.Add(Me.btnArt)
        Me.fC.Controls.Add(Me.txtDeb)
        Me.fC.Controls.Add(Me.lblDif)
        Me.fC.Controls.Add(Me._Label1_2)
        Me.fC.Controls.Add(Me.lblCre)
        Me.fC.Controls.Add(Me._Label1_1)
        Me.fC.Controls.Add(Me.lblDeb)
        Me.fC.Controls.Add(Me._Label1_3)
        Me.fC.Controls.Add(Me.txtNit)
        Me.fC.Controls.Add(Me.txtCodC)
        Me.fC.Controls.Add(Me._lblTitulo_0)
        Me.fC.Controls.Add(Me._lblTitulo_3)
        Me.fC.Controls.Add(Me._lblTitulo_4)
        Me.fC.Controls.Add(Me._lblTitulo_8)
        Me.fC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fC.Location = New System.Drawing.Point(8, 327)
        Me.fC.Name = "fC"
        Me.fC.Padding = New System.Windows.Forms.Padding(0)
        Me.fC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fC.Size = New System.Drawing.Size(764, 135)
        Me.fC.TabIndex = 1
        Me.fC.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(376, 408)
        Me.TextBox2.MaxLength = 30
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2.Size = New System.Drawing.Size(85, 20)
        Me.TextBox2.TabIndex = 67
        Me.TextBox2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(216, 408)
        Me.TextBox1.MaxLength = 30
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(85, 20)
        Me.TextBox1.TabIndex = 67
        Me.TextBox1.Visible = False
        '
        'btnTercero
        '
        Me.btnTercero.BackColor = System.Drawing.Color.Transparent
        Me.btnTercero.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTercero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTercero.Location = New System.Drawing.Point(444, 20)
        Me.btnTercero.Name = "btnTercero"
        Me.btnTercero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTercero.Size = New System.Drawing.Size(29, 21)
        Me.btnTercero.TabIndex = 5
        Me.btnTercero.Text = "..."
        Me.btnTercero.UseVisualStyleBackColor = False
        '
        'lblT
        '
        Me.lblT.AutoSize = True
        Me.lblT.BackColor = System.Drawing.SystemColors.Control
        Me.lblT.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblT.Location = New System.Drawing.Point(690, 92)
        Me.lblT.Name = "lblT"
        Me.lblT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblT.Size = New System.Drawing.Size(31, 13)
        Me.lblT.TabIndex = 25
        Me.lblT.Text = "Total"
        Me.lblT.Visible = False
        '
        'btnAsignar
        '
        Me.btnAsignar.BackColor = System.Drawing.Color.Transparent
        Me.btnAsignar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAsignar.Location = New System.Drawing.Point(289, 103)
        Me.btnAsignar.Name = "btnAsignar"
        Me.btnAsignar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAsignar.Size = New System.Drawing.Size(90, 28)
        Me.btnAsignar.TabIndex = 10
        Me.btnAsignar.Text = "&Asignar"
        Me.btnAsignar.UseVisualStyleBackColor = False
        '
        'btnQuitar
        '
        Me.btnQuitar.BackColor = System.Drawing.Color.Transparent
        Me.btnQuitar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuitar.Location = New System.Drawing.Point(385, 103)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnQuitar.Size = New System.Drawing.Size(90, 28)
        Me.btnQuitar.TabIndex = 11
        Me.btnQuitar.Text = "&Quitar"
        Me.btnQuitar.UseVisualStyleBackColor = False
        '
        'txtCre
        '
        Me.txtCre.Location = New System.Drawing.Point(320, 75)
        Me.txtCre.MaxLength = 25
        Me.txtCre.Name = "txtCre"
        Me.txtCre.Size = New System.Drawing.Size(152, 20)
        Me.txtCre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCre.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal
        Me.txtCre.SyS.FormatText = Nothing
        Me.txtCre.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtCre.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtCre.SyS.NullValue = "0"
        Me.txtCre.TabIndex = 9
        Me.txtCre.Text = "0"
        Me.txtCre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnArt
        '
        Me.btnArt.BackColor = System.Drawing.Color.Transparent
        Me.btnArt.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnArt.Location = New System.Drawing.Point(224, 20)
        Me.btnArt.Name = "btnArt"
        Me.btnArt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnArt.Size = New System.Drawing.Size(29, 21)
        Me.btnArt.TabIndex = 2
        Me.btnArt.Text = "..."
        Me.btnArt.UseVisualStyleBackColor = False
        '
        'txtDeb
        '
        Me.txtDeb.Location = New System.Drawing.Point(108, 75)
        Me.txtDeb.MaxLength = 25
        Me.txtDeb.Name = "txtDeb"
        Me.txtDeb.Size = New System.Drawing.Size(140, 20)
        Me.txtDeb.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDeb.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDeb.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal
        Me.txtDeb.SyS.FormatText = Nothing
        Me.txtDeb.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtDeb.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtDeb.SyS.NullValue = "0"
        Me.txtDeb.TabIndex = 7
        Me.txtDeb.Text = "0"
        Me.txtDeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDif
        '
        Me.lblDif.BackColor = System.Drawing.SystemColors.Control
        Me.lblDif.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDif.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDif.ForeColor = System.Drawing.Color.Red
        Me.lblDif.Location = New System.Drawing.Point(584, 68)
        Me.lblDif.Name = "lblDif"
        Me.lblDif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDif.Size = New System.Drawing.Size(150, 20)
        Me.lblDif.TabIndex = 17
        Me.lblDif.Text = "0"
        Me.lblDif.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(520, 72)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(58, 13)
        Me._Label1_2.TabIndex = 16
        Me._Label1_2.Text = "Diferencia:"
        '
        'lblCre
        '
        Me.lblCre.BackColor = System.Drawing.SystemColors.Control
        Me.lblCre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCre.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCre.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.lblCre.Location = New System.Drawing.Point(584, 44)
        Me.lblCre.Name = "lblCre"
        Me.lblCre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCre.Size = New System.Drawing.Size(150, 20)
        Me.lblCre.TabIndex = 15
        Me.lblCre.Text = "0"
        Me.lblCre.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(520, 48)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(48, 13)
        Me._Label1_1.TabIndex = 14
        Me._Label1_1.Text = "Créditos:"
        '
        'lblDeb
        '
        Me.lblDeb.BackColor = System.Drawing.SystemColors.Control
        Me.lblDeb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDeb.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeb.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.lblDeb.Location = New System.Drawing.Point(584, 20)
        Me.lblDeb.Name = "lblDeb"
        Me.lblDeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDeb.Size = New System.Drawing.Size(150, 20)
        Me.lblDeb.TabIndex = 13
        Me.lblDeb.Text = "0"
        Me.lblDeb.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(520, 24)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(46, 13)
        Me._Label1_3.TabIndex = 12
        Me._Label1_3.Text = "Débitos:"
        '
        'txtNit
        '
        Me.txtNit.Location = New System.Drawing.Point(320, 20)
        Me.txtNit.MaxLength = 30
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Size = New System.Drawing.Size(117, 20)
        Me.txtNit.SyS.AllowNullValue = True
        Me.txtNit.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNit.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNit.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtNit.SyS.FormatText = Nothing
        Me.txtNit.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtNit.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtNit.TabIndex = 4
        Me.txtNit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCodC
        '
        Me.txtCodC.Location = New System.Drawing.Point(108, 20)
        Me.txtCodC.MaxLength = 16
        Me.txtCodC.Name = "txtCodC"
        Me.txtCodC.Size = New System.Drawing.Size(112, 20)
        Me.txtCodC.SyS.AllowNullValue = True
        Me.txtCodC.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodC.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodC.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtCodC.SyS.FormatText = Nothing
        Me.txtCodC.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodC.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodC.TabIndex = 1
        Me.txtCodC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblTitulo_0
        '
        Me._lblTitulo_0.AutoSize = True
        Me._lblTitulo_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblTitulo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulo_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTitulo_0.Location = New System.Drawing.Point(268, 24)
        Me._lblTitulo_0.Name = "_lblTitulo_0"
        Me._lblTitulo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTitulo_0.Size = New System.Drawing.Size(44, 13)
        Me._lblTitulo_0.TabIndex = 3
        Me._lblTitulo_0.Text = "Tercero"
        '
        '_lblTitulo_3
        '
        Me._lblTitulo_3.AutoSize = True
        Me._lblTitulo_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblTitulo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulo_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTitulo_3.Location = New System.Drawing.Point(8, 24)
        Me._lblTitulo_3.Name = "_lblTitulo_3"
        Me._lblTitulo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTitulo_3.Size = New System.Drawing.Size(101, 13)
        Me._lblTitulo_3.TabIndex = 0
        Me._lblTitulo_3.Text = "Código Contabilidad"
        '
        '_lblTitulo_4
        '
        Me._lblTitulo_4.AutoSize = True
        Me._lblTitulo_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblTitulo_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulo_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTitulo_4.Location = New System.Drawing.Point(8, 79)
        Me._lblTitulo_4.Name = "_lblTitulo_4"
        Me._lblTitulo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTitulo_4.Size = New System.Drawing.Size(38, 13)
        Me._lblTitulo_4.TabIndex = 6
        Me._lblTitulo_4.Text = "Débito"
        '
        '_lblTitulo_8
        '
        Me._lblTitulo_8.AutoSize = True
        Me._lblTitulo_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblTitulo_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulo_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTitulo_8.Location = New System.Drawing.Point(268, 79)
        Me._lblTitulo_8.Name = "_lblTitulo_8"
        Me._lblTitulo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTitulo_8.Size = New System.Drawing.Size(40, 13)
        Me._lblTitulo_8.TabIndex = 8
        Me._lblTitulo_8.Text = "Crédito"
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Transparent
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancelar.Location = New System.Drawing.Point(390, 468)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 23
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnGuardar
        '
        Me.btnGuardar.BackColor = System.Drawing.Color.Transparent
        Me.btnGuardar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGuardar.Location = New System.Drawing.Point(298, 468)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnGuardar.Size = New System.Drawing.Size(90, 28)
        Me.btnGuardar.TabIndex = 22
        Me.btnGuardar.Text = "&Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = False
        '
        'pnlCuotas
        '
        Me.pnlCuotas.Controls.Add(Me.btnAceptar)
        Me.pnlCuotas.Controls.Add(Me.lblCuenta)
        Me.pnlCuotas.Controls.Add(Me.lblCodigo)
        Me.pnlCuotas.Controls.Add(Me.GroupBox4)
        Me.pnlCuotas.Controls.Add(Me.dgvCuotas)
        Me.pnlCuotas.Controls.Add(Me.fp)
        Me.pnlCuotas.Controls.Add(Me.fv)
        Me.pnlCuotas.Controls.Add(Me.dgvCuotas1)
        Me.pnlCuotas.Location = New System.Drawing.Point(4, 504)
        Me.pnlCuotas.Name = "pnlCuotas"
        Me.pnlCuotas.Size = New System.Drawing.Size(408, 452)
        Me.pnlCuotas.TabIndex = 3
        Me.pnlCuotas.TabStop = False
        Me.pnlCuotas.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.Transparent
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(166, 416)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAceptar.Size = New System.Drawing.Size(77, 25)
        Me.btnAceptar.TabIndex = 13
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'lblCuenta
        '
        Me.lblCuenta.AutoSize = True
        Me.lblCuenta.Location = New System.Drawing.Point(8, 432)
        Me.lblCuenta.Name = "lblCuenta"
        Me.lblCuenta.Size = New System.Drawing.Size(41, 13)
        Me.lblCuenta.TabIndex = 7
        Me.lblCuenta.Text = "Cuenta"
        Me.lblCuenta.Visible = False
        '
        'lblCodigo
        '
        Me.lblCodigo.AutoSize = True
        Me.lblCodigo.Location = New System.Drawing.Point(8, 412)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(40, 13)
        Me.lblCodigo.TabIndex = 6
        Me.lblCodigo.Text = "Código"
        Me.lblCodigo.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblTotal)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.lblDiferencia)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 360)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(392, 44)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotal.ForeColor = System.Drawing.Color.Red
        Me.lblTotal.Location = New System.Drawing.Point(228, 20)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotal.Size = New System.Drawing.Size(100, 13)
        Me.lblTotal.TabIndex = 18
        Me.lblTotal.Text = "0"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(188, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Total"
        '
        'lblDiferencia
        '
        Me.lblDiferencia.BackColor = System.Drawing.SystemColors.Control
        Me.lblDiferencia.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDiferencia.ForeColor = System.Drawing.Color.Red
        Me.lblDiferencia.Location = New System.Drawing.Point(76, 20)
        Me.lblDiferencia.Name = "lblDiferencia"
        Me.lblDiferencia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDiferencia.Size = New System.Drawing.Size(100, 13)
        Me.lblDiferencia.TabIndex = 16
        Me.lblDiferencia.Text = "0"
        Me.lblDiferencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Diferencia"
        '
        'dgvCuotas
        '
        Me.dgvCuotas.AllowUserToAddRows = False
        Me.dgvCuotas.AllowUserToDeleteRows = False
        Me.dgvCuotas.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        Me.dgvCuotas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvCuotas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCuotas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cuota, Me.plazo, Me.vence, Me.valor_cuota, Me.tercero_cuotas, Me.codigo_cuotas, Me.cuenta_cuotas})
        Me.dgvCuotas.Location = New System.Drawing.Point(8, 192)
        Me.dgvCuotas.Name = "dgvCuotas"
        Me.dgvCuotas.RowHeadersWidth = 24
        Me.dgvCuotas.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvCuotas.RowTemplate.Height = 18
        Me.dgvCuotas.Size = New System.Drawing.Size(392, 160)
        Me.dgvCuotas.TabIndex = 4
        '
        'fp
        '
        Me.fp.Controls.Add(Me.Label13)
        Me.fp.Controls.Add(Me.txtDias)
        Me.fp.Controls.Add(Me.Label12)
        Me.fp.Controls.Add(Me.txtCuota)
        Me.fp.Controls.Add(Me.rbtOpcion1)
        Me.fp.Controls.Add(Me.rbtOpcion0)
        Me.fp.Location = New System.Drawing.Point(8, 108)
        Me.fp.Name = "fp"
        Me.fp.Size = New System.Drawing.Size(392, 76)
        Me.fp.TabIndex = 1
        Me.fp.TabStop = False
        Me.fp.Text = "Forma de Pago"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(204, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Vence Días"
        '
        'txtDias
        '
        Me.txtDias.Location = New System.Drawing.Point(284, 48)
        Me.txtDias.MaxLength = 15
        Me.txtDias.Name = "txtDias"
        Me.txtDias.Size = New System.Drawing.Size(104, 20)
        Me.txtDias.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDias.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDias.SyS.FormatText = Nothing
        Me.txtDias.SyS.MaxValue = 0.0R
        Me.txtDias.SyS.MinValue = 0.0R
        Me.txtDias.TabIndex = 24
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(204, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "No. Cuotas"
        '
        'txtCuota
        '
        Me.txtCuota.Location = New System.Drawing.Point(284, 20)
        Me.txtCuota.MaxLength = 15
        Me.txtCuota.Name = "txtCuota"
        Me.txtCuota.Size = New System.Drawing.Size(104, 20)
        Me.txtCuota.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuota.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuota.SyS.FormatText = Nothing
        Me.txtCuota.SyS.MaxValue = 0.0R
        Me.txtCuota.SyS.MinValue = 0.0R
        Me.txtCuota.TabIndex = 22
        '
        'rbtOpcion1
        '
        Me.rbtOpcion1.AutoSize = True
        Me.rbtOpcion1.Location = New System.Drawing.Point(120, 30)
        Me.rbtOpcion1.Name = "rbtOpcion1"
        Me.rbtOpcion1.Size = New System.Drawing.Size(72, 17)
        Me.rbtOpcion1.SyS.AutoTab = True
        Me.rbtOpcion1.TabIndex = 1
        Me.rbtOpcion1.TabStop = True
        Me.rbtOpcion1.Text = "Cuota Fija"
        Me.rbtOpcion1.UseVisualStyleBackColor = True
        '
        'rbtOpcion0
        '
        Me.rbtOpcion0.AutoSize = True
        Me.rbtOpcion0.Location = New System.Drawing.Point(12, 30)
        Me.rbtOpcion0.Name = "rbtOpcion0"
        Me.rbtOpcion0.Size = New System.Drawing.Size(94, 17)
        Me.rbtOpcion0.SyS.AutoTab = True
        Me.rbtOpcion0.TabIndex = 0
        Me.rbtOpcion0.TabStop = True
        Me.rbtOpcion0.Text = "Cuota Variable"
        Me.rbtOpcion0.UseVisualStyleBackColor = True
        '
        'fv
        '
        Me.fv.Controls.Add(Me.Label11)
        Me.fv.Controls.Add(Me.Button1)
        Me.fv.Controls.Add(Me.txtVendedor)
        Me.fv.Controls.Add(Me.Label10)
        Me.fv.Controls.Add(Me.txtIdentificacion)
        Me.fv.Location = New System.Drawing.Point(8, 20)
        Me.fv.Name = "fv"
        Me.fv.Size = New System.Drawing.Size(392, 80)
        Me.fv.TabIndex = 0
        Me.fv.TabStop = False
        Me.fv.Text = "Vendedor"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Identificación"
        '
        'Button1
        '
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(232, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 21)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = "..."
        '
        'txtVendedor
        '
        Me.txtVendedor.BackColor = System.Drawing.SystemColors.Control
        Me.txtVendedor.Enabled = False
        Me.txtVendedor.Location = New System.Drawing.Point(88, 52)
        Me.txtVendedor.MaxLength = 25
        Me.txtVendedor.Name = "txtVendedor"
        Me.txtVendedor.Size = New System.Drawing.Size(300, 20)
        Me.txtVendedor.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtVendedor.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtVendedor.SyS.FormatText = Nothing
        Me.txtVendedor.SyS.MaxValue = 0.0R
        Me.txtVendedor.SyS.MinValue = 0.0R
        Me.txtVendedor.TabIndex = 19
        Me.txtVendedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Nombre:"
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.Location = New System.Drawing.Point(88, 24)
        Me.txtIdentificacion.MaxLength = 8
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(140, 20)
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0.0R
        Me.txtIdentificacion.SyS.MinValue = 0.0R
        Me.txtIdentificacion.TabIndex = 17
        '
        'dgvCuotas1
        '
        Me.dgvCuotas1.AllowUserToAddRows = False
        Me.dgvCuotas1.AllowUserToDeleteRows = False
        Me.dgvCuotas1.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        Me.dgvCuotas1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvCuotas1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCuotas1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.couta1, Me.plazo1, Me.vence1, Me.valor_cuota1, Me.tercero1, Me.codigo1, Me.cuenta1})
        Me.dgvCuotas1.Location = New System.Drawing.Point(8, 260)
        Me.dgvCuotas1.Name = "dgvCuotas1"
        Me.dgvCuotas1.ReadOnly = True
        Me.dgvCuotas1.RowHeadersWidth = 24
        Me.dgvCuotas1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvCuotas1.RowTemplate.Height = 18
        Me.dgvCuotas1.Size = New System.Drawing.Size(392, 60)
        Me.dgvCuotas1.TabIndex = 14
        '
        'txtcuenta
        '
        Me.txtcuenta.BackColor = System.Drawing.SystemColors.Control
        Me.txtcuenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcuenta.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtcuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcuenta.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtcuenta.Location = New System.Drawing.Point(11, 47)
        Me.txtcuenta.Name = "txtcuenta"
        Me.txtcuenta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcuenta.Size = New System.Drawing.Size(237, 20)
        Me.txtcuenta.TabIndex = 68
        Me.txtcuenta.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txttercero
        '
        Me.txttercero.BackColor = System.Drawing.SystemColors.Control
        Me.txttercero.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txttercero.Cursor = System.Windows.Forms.Cursors.Default
        Me.txttercero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttercero.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txttercero.Location = New System.Drawing.Point(271, 48)
        Me.txttercero.Name = "txttercero"
        Me.txttercero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttercero.Size = New System.Drawing.Size(201, 20)
        Me.txttercero.TabIndex = 69
        Me.txttercero.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cuenta"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nombre Cuenta"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nit"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Nombre Tercero"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 200
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Débito"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Crédito"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Base Gravable"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Item"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Detalle"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Codigo Tercero"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Dto"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 50
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Nro"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 50
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Cuota"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 90
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Valor Actual"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 150
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Abono Pago"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Nuevo Saldo"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "ide_cxc"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Cod Tercero "
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Cuenta"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Nombre Cuenta"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Dto"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Nro"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "Cuota"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Valor Actual"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "Abono Pago"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Width = 40
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "Nuevo Saldo"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Width = 80
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "ide_cxc"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Width = 40
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "Cod Tercero "
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Width = 80
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "Cuenta"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Width = 80
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "Nombre Cuenta"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Width = 80
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "Cuota"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Width = 50
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "Plazo"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Width = 50
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.HeaderText = "Vence"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.Width = 90
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "Valor Cuota"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Width = 150
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "Tercero"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.Visible = False
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Visible = False
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.HeaderText = "Cuenta"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.Visible = False
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.HeaderText = "Cuota"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "Plazo"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.HeaderText = "Vence"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.HeaderText = "Valor Cuota"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.HeaderText = "Tercero"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.ReadOnly = True
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.ReadOnly = True
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.HeaderText = "Cuenta"
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.ReadOnly = True
        '
        'descuento
        '
        Me.descuento.HeaderText = "Dto"
        Me.descuento.Name = "descuento"
        Me.descuento.ReadOnly = True
        Me.descuento.Width = 40
        '
        'numero
        '
        Me.numero.HeaderText = "Nro"
        Me.numero.Name = "numero"
        Me.numero.ReadOnly = True
        Me.numero.Width = 80
        '
        'cuota_pago
        '
        Me.cuota_pago.HeaderText = "Cuota"
        Me.cuota_pago.Name = "cuota_pago"
        Me.cuota_pago.ReadOnly = True
        Me.cuota_pago.Width = 40
        '
        'valor_actual
        '
        Me.valor_actual.HeaderText = "Valor Actual"
        Me.valor_actual.Name = "valor_actual"
        Me.valor_actual.ReadOnly = True
        Me.valor_actual.Width = 80
        '
        'abono_pago
        '
        Me.abono_pago.HeaderText = "Abono Pago"
        Me.abono_pago.Name = "abono_pago"
        Me.abono_pago.Width = 80
        '
        'nuevo_saldo
        '
        Me.nuevo_saldo.HeaderText = "Nuevo Saldo"
        Me.nuevo_saldo.Name = "nuevo_saldo"
        Me.nuevo_saldo.ReadOnly = True
        Me.nuevo_saldo.Width = 80
        '
        'ide_cxc
        '
        Me.ide_cxc.HeaderText = "ide_cxc"
        Me.ide_cxc.Name = "ide_cxc"
        Me.ide_cxc.ReadOnly = True
        '
        'codigo_tercero_pago
        '
        Me.codigo_tercero_pago.HeaderText = "Cod Tercero "
        Me.codigo_tercero_pago.Name = "codigo_tercero_pago"
        Me.codigo_tercero_pago.ReadOnly = True
        '
        'cuenta_pago
        '
        Me.cuenta_pago.HeaderText = "Cuenta"
        Me.cuenta_pago.Name = "cuenta_pago"
        Me.cuenta_pago.ReadOnly = True
        '
        'nombre_cuenta
        '
        Me.nombre_cuenta.HeaderText = "Nombre Cuenta"
        Me.nombre_cuenta.Name = "nombre_cuenta"
        Me.nombre_cuenta.ReadOnly = True
        '
        'descuento_pago1
        '
        Me.descuento_pago1.HeaderText = "Dto"
        Me.descuento_pago1.Name = "descuento_pago1"
        Me.descuento_pago1.ReadOnly = True
        '
        'numero_pago1
        '
        Me.numero_pago1.HeaderText = "Nro"
        Me.numero_pago1.Name = "numero_pago1"
        Me.numero_pago1.ReadOnly = True
        '
        'cuota_pago1
        '
        Me.cuota_pago1.HeaderText = "Cuota"
        Me.cuota_pago1.Name = "cuota_pago1"
        Me.cuota_pago1.ReadOnly = True
        '
        'valor_actual_pago1
        '
        Me.valor_actual_pago1.HeaderText = "Valor Actual"
        Me.valor_actual_pago1.Name = "valor_actual_pago1"
        Me.valor_actual_pago1.ReadOnly = True
        '
        'abono_pago1
        '
        Me.abono_pago1.HeaderText = "Abono Pago"
        Me.abono_pago1.Name = "abono_pago1"
        Me.abono_pago1.ReadOnly = True
        '
        'nuevo_saldo_pago1
        '
        Me.nuevo_saldo_pago1.HeaderText = "Nuevo Saldo"
        Me.nuevo_saldo_pago1.Name = "nuevo_saldo_pago1"
        Me.nuevo_saldo_pago1.ReadOnly = True
        '
        'ide_cxc_pago1
        '
        Me.ide_cxc_pago1.HeaderText = "ide_cxc"
        Me.ide_cxc_pago1.Name = "ide_cxc_pago1"
        Me.ide_cxc_pago1.ReadOnly = True
        '
        'cod_tercero_pago1
        '
        Me.cod_tercero_pago1.HeaderText = "Cod Tercero "
        Me.cod_tercero_pago1.Name = "cod_tercero_pago1"
        Me.cod_tercero_pago1.ReadOnly = True
        '
        'cuenta_pago1
        '
        Me.cuenta_pago1.HeaderText = "Cuenta"
        Me.cuenta_pago1.Name = "cuenta_pago1"
        Me.cuenta_pago1.ReadOnly = True
        '
        'nombre_cuenta_pago1
        '
        Me.nombre_cuenta_pago1.HeaderText = "Nombre Cuenta"
        Me.nombre_cuenta_pago1.Name = "nombre_cuenta_pago1"
        Me.nombre_cuenta_pago1.ReadOnly = True
        '
        'cuota
        '
        Me.cuota.HeaderText = "Cuota"
        Me.cuota.Name = "cuota"
        Me.cuota.ReadOnly = True
        Me.cuota.Width = 50
        '
        'plazo
        '
        Me.plazo.HeaderText = "Plazo"
        Me.plazo.Name = "plazo"
        Me.plazo.Width = 50
        '
        'vence
        '
        Me.vence.HeaderText = "Vence"
        Me.vence.Name = "vence"
        Me.vence.ReadOnly = True
        Me.vence.Width = 90
        '
        'valor_cuota
        '
        Me.valor_cuota.HeaderText = "Valor Cuota"
        Me.valor_cuota.Name = "valor_cuota"
        Me.valor_cuota.Width = 150
        '
        'tercero_cuotas
        '
        Me.tercero_cuotas.HeaderText = "Tercero"
        Me.tercero_cuotas.Name = "tercero_cuotas"
        Me.tercero_cuotas.ReadOnly = True
        Me.tercero_cuotas.Visible = False
        '
        'codigo_cuotas
        '
        Me.codigo_cuotas.HeaderText = "Código"
        Me.codigo_cuotas.Name = "codigo_cuotas"
        Me.codigo_cuotas.ReadOnly = True
        Me.codigo_cuotas.Visible = False
        '
        'cuenta_cuotas
        '
        Me.cuenta_cuotas.HeaderText = "Cuenta"
        Me.cuenta_cuotas.Name = "cuenta_cuotas"
        Me.cuenta_cuotas.ReadOnly = True
        Me.cuenta_cuotas.Visible = False
        '
        'couta1
        '
        Me.couta1.HeaderText = "Cuota"
        Me.couta1.Name = "couta1"
        Me.couta1.ReadOnly = True
        '
        'plazo1
        '
        Me.plazo1.HeaderText = "Plazo"
        Me.plazo1.Name = "plazo1"
        Me.plazo1.ReadOnly = True
        '
        'vence1
        '
        Me.vence1.HeaderText = "Vence"
        Me.vence1.Name = "vence1"
        Me.vence1.ReadOnly = True
        '
        'valor_cuota1
        '
        Me.valor_cuota1.HeaderText = "Valor Cuota"
        Me.valor_cuota1.Name = "valor_cuota1"
        Me.valor_cuota1.ReadOnly = True
        '
        'tercero1
        '
        Me.tercero1.HeaderText = "Tercero"
        Me.tercero1.Name = "tercero1"
        Me.tercero1.ReadOnly = True
        '
        'codigo1
        '
        Me.codigo1.HeaderText = "Código"
        Me.codigo1.Name = "codigo1"
        Me.codigo1.ReadOnly = True
        '
        'cuenta1
        '
        Me.cuenta1.HeaderText = "Cuenta"
        Me.cuenta1.Name = "cuenta1"
        Me.cuenta1.ReadOnly = True
        '
        'codigo
        '
        Me.codigo.HeaderText = "Cuenta"
        Me.codigo.Name = "codigo"
        Me.codigo.ReadOnly = True
        '
        'cuenta
        '
        Me.cuenta.HeaderText = "Nombre Cuenta"
        Me.cuenta.Name = "cuenta"
        Me.cuenta.ReadOnly = True
        Me.cuenta.Width = 200
        '
        'nit
        '
        Me.nit.HeaderText = "Nit"
        Me.nit.Name = "nit"
        Me.nit.ReadOnly = True
        '
        'tercero
        '
        Me.tercero.HeaderText = "Nombre Tercero"
        Me.tercero.Name = "tercero"
        Me.tercero.ReadOnly = True
        Me.tercero.Width = 200
        '
        'debito
        '
        Me.debito.HeaderText = "Débito"
        Me.debito.Name = "debito"
        Me.debito.ReadOnly = True
        '
        'credito
        '
        Me.credito.HeaderText = "Crédito"
        Me.credito.Name = "credito"
        Me.credito.ReadOnly = True
        '
        'base
        '
        Me.base.HeaderText = "Base Gravable"
        Me.base.Name = "base"
        Me.base.ReadOnly = True
        '
        'item
        '
        Me.item.HeaderText = "Item"
        Me.item.Name = "item"
        Me.item.ReadOnly = True
        '
        'ide_detalle
        '
        Me.ide_detalle.HeaderText = "Detalle"
        Me.ide_detalle.Name = "ide_detalle"
        Me.ide_detalle.ReadOnly = True
        '
        'codigo_tercero
        '
        Me.codigo_tercero.HeaderText = "Codigo Tercero"
        Me.codigo_tercero.Name = "codigo_tercero"
        Me.codigo_tercero.ReadOnly = True
        '
        'frmMovimientoContabilidadSaldoInicialRegistroniif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(779, 505)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Controls.Add(Me.pnlPago)
        Me.Controls.Add(Me.pnlCuotas)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.fC)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.f)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMovimientoContabilidadSaldoInicialRegistroniif"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comprobante Contabilidad"
        Me.f.ResumeLayout(False)
        Me.f.PerformLayout()
        Me.pnlPago.ResumeLayout(False)
        Me.pnlPago.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.dgvPago, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPago1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fC.ResumeLayout(False)
        Me.fC.PerformLayout()
        Me.pnlCuotas.ResumeLayout(False)
        Me.pnlCuotas.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvCuotas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fp.ResumeLayout(False)
        Me.fp.PerformLayout()
        Me.fv.ResumeLayout(False)
        Me.fv.PerformLayout()
        CType(Me.dgvCuotas1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
