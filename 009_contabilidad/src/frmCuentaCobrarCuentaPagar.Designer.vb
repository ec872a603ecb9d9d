<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCuentaCobrarCuentaPagar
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
        Me.fEstadoCuenta = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtEstadoCuentaCliente = New SySObjects.SySTextBox()
        Me.btnEstadoCuenta = New System.Windows.Forms.Button()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.btnImprimirEstadoCuenta = New System.Windows.Forms.Button()
        Me.grdEstadoCuenta = New System.Windows.Forms.DataGridView()
        Me.cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor_cuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dbgEstadoCuenta = New System.Windows.Forms.DataGridView()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ter_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.fEstadoDetallado = New System.Windows.Forms.GroupBox()
        Me.lblSaldoInicial = New System.Windows.Forms.Label()
        Me.lbl0 = New System.Windows.Forms.Label()
        Me.pnl = New System.Windows.Forms.GroupBox()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.txtEstadoDetallado = New SySObjects.SySTextBox()
        Me.btnBuscarEstadoDetallado = New System.Windows.Forms.Button()
        Me.lblSaldoFinal = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.grdEstadoDetallado = New System.Windows.Forms.DataGridView()
        Me.mes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.factura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.notas_dc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.recibo_caja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dbgEstadoDetallado = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ter_detallado = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.fEstadoCuenta.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdEstadoCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbgEstadoCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fEstadoDetallado.SuspendLayout()
        Me.pnl.SuspendLayout()
        CType(Me.grdEstadoDetallado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbgEstadoDetallado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fEstadoCuenta
        '
        Me.fEstadoCuenta.Controls.Add(Me.Panel2)
        Me.fEstadoCuenta.Controls.Add(Me.GroupBox1)
        Me.fEstadoCuenta.Controls.Add(Me.btnImprimirEstadoCuenta)
        Me.fEstadoCuenta.Controls.Add(Me.grdEstadoCuenta)
        Me.fEstadoCuenta.Controls.Add(Me.dbgEstadoCuenta)
        Me.fEstadoCuenta.Location = New System.Drawing.Point(4, 12)
        Me.fEstadoCuenta.Name = "fEstadoCuenta"
        Me.fEstadoCuenta.Size = New System.Drawing.Size(724, 464)
        Me.fEstadoCuenta.TabIndex = 0
        Me.fEstadoCuenta.TabStop = False
        Me.fEstadoCuenta.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(409, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(50, 10)
        Me.Panel2.TabIndex = 8
        Me.Panel2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(74, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "CONTABILIDAD NIIF"
        '
        'rbtno
        '
        Me.rbtno.AutoSize = True
        Me.rbtno.Checked = True
        Me.rbtno.Location = New System.Drawing.Point(15, 21)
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
        Me.rbtsi.Location = New System.Drawing.Point(15, 2)
        Me.rbtsi.Name = "rbtsi"
        Me.rbtsi.Size = New System.Drawing.Size(35, 17)
        Me.rbtsi.SyS.AutoTab = True
        Me.rbtsi.TabIndex = 0
        Me.rbtsi.Text = "SI"
        Me.rbtsi.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtEstadoCuentaCliente)
        Me.GroupBox1.Controls.Add(Me.btnEstadoCuenta)
        Me.GroupBox1.Controls.Add(Me.lbl4)
        Me.GroupBox1.Location = New System.Drawing.Point(320, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 44)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtEstadoCuentaCliente
        '
        Me.txtEstadoCuentaCliente.Location = New System.Drawing.Point(56, 12)
        Me.txtEstadoCuentaCliente.MaxLength = 30
        Me.txtEstadoCuentaCliente.Name = "txtEstadoCuentaCliente"
        Me.txtEstadoCuentaCliente.Size = New System.Drawing.Size(244, 20)
        Me.txtEstadoCuentaCliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtEstadoCuentaCliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtEstadoCuentaCliente.SyS.FormatText = Nothing
        Me.txtEstadoCuentaCliente.SyS.MaxValue = 0R
        Me.txtEstadoCuentaCliente.SyS.MinValue = 0R
        Me.txtEstadoCuentaCliente.TabIndex = 1
        '
        'btnEstadoCuenta
        '
        Me.btnEstadoCuenta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEstadoCuenta.Location = New System.Drawing.Point(304, 12)
        Me.btnEstadoCuenta.Name = "btnEstadoCuenta"
        Me.btnEstadoCuenta.Size = New System.Drawing.Size(88, 24)
        Me.btnEstadoCuenta.TabIndex = 2
        Me.btnEstadoCuenta.Text = "Buscar"
        Me.btnEstadoCuenta.UseVisualStyleBackColor = True
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.BackColor = System.Drawing.SystemColors.Control
        Me.lbl4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl4.Location = New System.Drawing.Point(4, 16)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl4.Size = New System.Drawing.Size(45, 13)
        Me.lbl4.TabIndex = 0
        Me.lbl4.Text = "Deudor:"
        '
        'btnImprimirEstadoCuenta
        '
        Me.btnImprimirEstadoCuenta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimirEstadoCuenta.Location = New System.Drawing.Point(628, 432)
        Me.btnImprimirEstadoCuenta.Name = "btnImprimirEstadoCuenta"
        Me.btnImprimirEstadoCuenta.Size = New System.Drawing.Size(88, 24)
        Me.btnImprimirEstadoCuenta.TabIndex = 2
        Me.btnImprimirEstadoCuenta.Text = "&Imprmir"
        Me.btnImprimirEstadoCuenta.UseVisualStyleBackColor = True
        '
        'grdEstadoCuenta
        '
        Me.grdEstadoCuenta.AllowUserToAddRows = False
        Me.grdEstadoCuenta.AllowUserToDeleteRows = False
        Me.grdEstadoCuenta.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.grdEstadoCuenta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdEstadoCuenta.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.grdEstadoCuenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdEstadoCuenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cuenta, Me.documento, Me.fecha, Me.cta, Me.vence, Me.dias, Me.valor_cuota})
        Me.grdEstadoCuenta.Location = New System.Drawing.Point(316, 66)
        Me.grdEstadoCuenta.Name = "grdEstadoCuenta"
        Me.grdEstadoCuenta.ReadOnly = True
        Me.grdEstadoCuenta.RowHeadersWidth = 24
        Me.grdEstadoCuenta.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdEstadoCuenta.RowTemplate.Height = 18
        Me.grdEstadoCuenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdEstadoCuenta.Size = New System.Drawing.Size(400, 358)
        Me.grdEstadoCuenta.TabIndex = 1
        '
        'cuenta
        '
        Me.cuenta.HeaderText = "Cuenta"
        Me.cuenta.Name = "cuenta"
        Me.cuenta.ReadOnly = True
        '
        'documento
        '
        Me.documento.HeaderText = "Documento"
        Me.documento.Name = "documento"
        Me.documento.ReadOnly = True
        '
        'fecha
        '
        Me.fecha.HeaderText = "Fecha"
        Me.fecha.Name = "fecha"
        Me.fecha.ReadOnly = True
        '
        'cta
        '
        Me.cta.HeaderText = "Cta"
        Me.cta.Name = "cta"
        Me.cta.ReadOnly = True
        '
        'vence
        '
        Me.vence.HeaderText = "Vence"
        Me.vence.Name = "vence"
        Me.vence.ReadOnly = True
        '
        'dias
        '
        Me.dias.HeaderText = "Dias"
        Me.dias.Name = "dias"
        Me.dias.ReadOnly = True
        '
        'valor_cuota
        '
        Me.valor_cuota.HeaderText = "Valor Cuota"
        Me.valor_cuota.Name = "valor_cuota"
        Me.valor_cuota.ReadOnly = True
        '
        'dbgEstadoCuenta
        '
        Me.dbgEstadoCuenta.AllowUserToAddRows = False
        Me.dbgEstadoCuenta.AllowUserToDeleteRows = False
        Me.dbgEstadoCuenta.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dbgEstadoCuenta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dbgEstadoCuenta.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dbgEstadoCuenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dbgEstadoCuenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nom_ter, Me.cod_ter_cuenta})
        Me.dbgEstadoCuenta.Location = New System.Drawing.Point(12, 16)
        Me.dbgEstadoCuenta.Name = "dbgEstadoCuenta"
        Me.dbgEstadoCuenta.ReadOnly = True
        Me.dbgEstadoCuenta.RowHeadersWidth = 24
        Me.dbgEstadoCuenta.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dbgEstadoCuenta.RowTemplate.Height = 18
        Me.dbgEstadoCuenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbgEstadoCuenta.Size = New System.Drawing.Size(296, 440)
        Me.dbgEstadoCuenta.TabIndex = 2
        '
        'nom_ter
        '
        Me.nom_ter.DataPropertyName = "nom_ter"
        Me.nom_ter.HeaderText = "Terceros"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.Width = 250
        '
        'cod_ter_cuenta
        '
        Me.cod_ter_cuenta.DataPropertyName = "cod_ter"
        Me.cod_ter_cuenta.HeaderText = "cod_ter_cuenta"
        Me.cod_ter_cuenta.Name = "cod_ter_cuenta"
        Me.cod_ter_cuenta.ReadOnly = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(320, 480)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 24)
        Me.btnAceptar.TabIndex = 26
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'fEstadoDetallado
        '
        Me.fEstadoDetallado.Controls.Add(Me.lblSaldoInicial)
        Me.fEstadoDetallado.Controls.Add(Me.lbl0)
        Me.fEstadoDetallado.Controls.Add(Me.pnl)
        Me.fEstadoDetallado.Controls.Add(Me.lblSaldoFinal)
        Me.fEstadoDetallado.Controls.Add(Me.lbl1)
        Me.fEstadoDetallado.Controls.Add(Me.lbl2)
        Me.fEstadoDetallado.Controls.Add(Me.grdEstadoDetallado)
        Me.fEstadoDetallado.Controls.Add(Me.dbgEstadoDetallado)
        Me.fEstadoDetallado.Location = New System.Drawing.Point(4, 12)
        Me.fEstadoDetallado.Name = "fEstadoDetallado"
        Me.fEstadoDetallado.Size = New System.Drawing.Size(724, 464)
        Me.fEstadoDetallado.TabIndex = 27
        Me.fEstadoDetallado.TabStop = False
        Me.fEstadoDetallado.Visible = False
        '
        'lblSaldoInicial
        '
        Me.lblSaldoInicial.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaldoInicial.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaldoInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldoInicial.ForeColor = System.Drawing.Color.Red
        Me.lblSaldoInicial.Location = New System.Drawing.Point(528, 80)
        Me.lblSaldoInicial.Name = "lblSaldoInicial"
        Me.lblSaldoInicial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaldoInicial.Size = New System.Drawing.Size(136, 12)
        Me.lblSaldoInicial.TabIndex = 33
        Me.lblSaldoInicial.Text = "0.00"
        Me.lblSaldoInicial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl0
        '
        Me.lbl0.AutoSize = True
        Me.lbl0.Location = New System.Drawing.Point(456, 80)
        Me.lbl0.Name = "lbl0"
        Me.lbl0.Size = New System.Drawing.Size(67, 13)
        Me.lbl0.TabIndex = 32
        Me.lbl0.Text = "Saldo Inicial:"
        '
        'pnl
        '
        Me.pnl.Controls.Add(Me.lbl3)
        Me.pnl.Controls.Add(Me.txtEstadoDetallado)
        Me.pnl.Controls.Add(Me.btnBuscarEstadoDetallado)
        Me.pnl.Location = New System.Drawing.Point(320, 20)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(396, 48)
        Me.pnl.TabIndex = 0
        Me.pnl.TabStop = False
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.BackColor = System.Drawing.SystemColors.Control
        Me.lbl3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl3.Location = New System.Drawing.Point(8, 24)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl3.Size = New System.Drawing.Size(45, 13)
        Me.lbl3.TabIndex = 33
        Me.lbl3.Text = "Deudor:"
        '
        'txtEstadoDetallado
        '
        Me.txtEstadoDetallado.Location = New System.Drawing.Point(64, 20)
        Me.txtEstadoDetallado.MaxLength = 30
        Me.txtEstadoDetallado.Name = "txtEstadoDetallado"
        Me.txtEstadoDetallado.Size = New System.Drawing.Size(228, 20)
        Me.txtEstadoDetallado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtEstadoDetallado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtEstadoDetallado.SyS.FormatText = Nothing
        Me.txtEstadoDetallado.SyS.MaxValue = 0R
        Me.txtEstadoDetallado.SyS.MinValue = 0R
        Me.txtEstadoDetallado.TabIndex = 0
        '
        'btnBuscarEstadoDetallado
        '
        Me.btnBuscarEstadoDetallado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarEstadoDetallado.Location = New System.Drawing.Point(300, 20)
        Me.btnBuscarEstadoDetallado.Name = "btnBuscarEstadoDetallado"
        Me.btnBuscarEstadoDetallado.Size = New System.Drawing.Size(88, 24)
        Me.btnBuscarEstadoDetallado.TabIndex = 1
        Me.btnBuscarEstadoDetallado.Text = "Buscar"
        Me.btnBuscarEstadoDetallado.UseVisualStyleBackColor = True
        '
        'lblSaldoFinal
        '
        Me.lblSaldoFinal.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaldoFinal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaldoFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldoFinal.ForeColor = System.Drawing.Color.Red
        Me.lblSaldoFinal.Location = New System.Drawing.Point(504, 436)
        Me.lblSaldoFinal.Name = "lblSaldoFinal"
        Me.lblSaldoFinal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaldoFinal.Size = New System.Drawing.Size(136, 12)
        Me.lblSaldoFinal.TabIndex = 29
        Me.lblSaldoFinal.Text = "0.00"
        Me.lblSaldoFinal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Location = New System.Drawing.Point(436, 436)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(62, 13)
        Me.lbl1.TabIndex = 28
        Me.lbl1.Text = "Saldo Final:"
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Location = New System.Drawing.Point(16, 24)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(105, 13)
        Me.lbl2.TabIndex = 27
        Me.lbl2.Text = "Listado de Deudores"
        '
        'grdEstadoDetallado
        '
        Me.grdEstadoDetallado.AllowUserToAddRows = False
        Me.grdEstadoDetallado.AllowUserToDeleteRows = False
        Me.grdEstadoDetallado.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.grdEstadoDetallado.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.grdEstadoDetallado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdEstadoDetallado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.mes, Me.factura, Me.notas_dc, Me.recibo_caja})
        Me.grdEstadoDetallado.Location = New System.Drawing.Point(316, 104)
        Me.grdEstadoDetallado.Name = "grdEstadoDetallado"
        Me.grdEstadoDetallado.ReadOnly = True
        Me.grdEstadoDetallado.RowHeadersWidth = 24
        Me.grdEstadoDetallado.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdEstadoDetallado.RowTemplate.Height = 18
        Me.grdEstadoDetallado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdEstadoDetallado.Size = New System.Drawing.Size(400, 324)
        Me.grdEstadoDetallado.TabIndex = 23
        '
        'mes
        '
        Me.mes.HeaderText = "Mes"
        Me.mes.Name = "mes"
        Me.mes.ReadOnly = True
        Me.mes.Width = 50
        '
        'factura
        '
        Me.factura.HeaderText = "Facturas"
        Me.factura.Name = "factura"
        Me.factura.ReadOnly = True
        '
        'notas_dc
        '
        Me.notas_dc.HeaderText = "Notas (D - C)"
        Me.notas_dc.Name = "notas_dc"
        Me.notas_dc.ReadOnly = True
        '
        'recibo_caja
        '
        Me.recibo_caja.HeaderText = "Recibo de Caja"
        Me.recibo_caja.Name = "recibo_caja"
        Me.recibo_caja.ReadOnly = True
        '
        'dbgEstadoDetallado
        '
        Me.dbgEstadoDetallado.AllowUserToAddRows = False
        Me.dbgEstadoDetallado.AllowUserToDeleteRows = False
        Me.dbgEstadoDetallado.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        Me.dbgEstadoDetallado.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dbgEstadoDetallado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dbgEstadoDetallado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.cod_ter_detallado})
        Me.dbgEstadoDetallado.Location = New System.Drawing.Point(12, 48)
        Me.dbgEstadoDetallado.Name = "dbgEstadoDetallado"
        Me.dbgEstadoDetallado.ReadOnly = True
        Me.dbgEstadoDetallado.RowHeadersWidth = 24
        Me.dbgEstadoDetallado.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dbgEstadoDetallado.RowTemplate.Height = 18
        Me.dbgEstadoDetallado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbgEstadoDetallado.Size = New System.Drawing.Size(296, 404)
        Me.dbgEstadoDetallado.TabIndex = 2
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "nom_ter"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Terceros"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 250
        '
        'cod_ter_detallado
        '
        Me.cod_ter_detallado.DataPropertyName = "cod_ter"
        Me.cod_ter_detallado.HeaderText = "cod_ter_detallado"
        Me.cod_ter_detallado.Name = "cod_ter_detallado"
        Me.cod_ter_detallado.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Mes"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Facturas"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Notas (D - C)"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Recibo de Caja"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "nom_ter"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Terceros"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 250
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "cod_ter"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Cuenta"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Documento"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn8.HeaderText = "Año"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 40
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Código Rte."
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 70
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Cód.Cuenta"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 70
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Cuenta"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 300
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn12.HeaderText = "Por.Base"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "nom_ter"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = "0"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn13.HeaderText = "Lim.Inferior"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 250
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "cod_ter"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn14.HeaderText = "Por.Aplica"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 250
        '
        'frmCuentaCobrarCuentaPagar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(734, 511)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.fEstadoCuenta)
        Me.Controls.Add(Me.fEstadoDetallado)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCuentaCobrarCuentaPagar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.fEstadoCuenta.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdEstadoCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbgEstadoCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fEstadoDetallado.ResumeLayout(False)
        Me.fEstadoDetallado.PerformLayout()
        Me.pnl.ResumeLayout(False)
        Me.pnl.PerformLayout()
        CType(Me.grdEstadoDetallado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbgEstadoDetallado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fEstadoCuenta As System.Windows.Forms.GroupBox
    Friend WithEvents grdEstadoCuenta As System.Windows.Forms.DataGridView
    Friend WithEvents dbgEstadoCuenta As System.Windows.Forms.DataGridView
    Public WithEvents btnImprimirEstadoCuenta As System.Windows.Forms.Button
    Public WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vence As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor_cuota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fEstadoDetallado As System.Windows.Forms.GroupBox
    Friend WithEvents grdEstadoDetallado As System.Windows.Forms.DataGridView
    Friend WithEvents dbgEstadoDetallado As System.Windows.Forms.DataGridView
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Public WithEvents lblSaldoFinal As System.Windows.Forms.Label
    Friend WithEvents pnl As System.Windows.Forms.GroupBox
    Public WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents txtEstadoDetallado As SySObjects.SySTextBox
    Public WithEvents btnBuscarEstadoDetallado As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEstadoCuentaCliente As SySObjects.SySTextBox
    Public WithEvents btnEstadoCuenta As System.Windows.Forms.Button
    Public WithEvents lbl4 As System.Windows.Forms.Label
    Public WithEvents lblSaldoInicial As System.Windows.Forms.Label
    Friend WithEvents lbl0 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter_detallado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents factura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents notas_dc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents recibo_caja As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
End Class
