Partial Class frmDatosGenerales
    Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatosGenerales))
		Me.btnCancelar = New System.Windows.Forms.Button
		Me.btnAceptar = New System.Windows.Forms.Button
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.Compra = New System.Windows.Forms.TabPage
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.cboCargoElaboraOrdenCompra = New SySObjects.SySComboBox
		Me.cboTerceroElaboraOrdenCompra = New SySObjects.SySComboBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.cboCargoPreparaOrdenCompra = New SySObjects.SySComboBox
		Me.cboTerceroPreparaOrdenCompra = New SySObjects.SySComboBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.cboCargoCertificaOrdenCompra = New SySObjects.SySComboBox
		Me.cboTerceroCertificaOrdenCompra = New SySObjects.SySComboBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.txtNumeroOrdenCompra = New SySObjects.SySTextBox
		Me._lblLabels_2 = New System.Windows.Forms.Label
		Me.Ingreso = New System.Windows.Forms.TabPage
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
		Me.cboCargoElaboraOrdenIngreso = New SySObjects.SySComboBox
		Me.cboTerceroElaboraOrdenIngreso = New SySObjects.SySComboBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.GroupBox5 = New System.Windows.Forms.GroupBox
		Me.cboCargoPreparaOrdenIngreso = New SySObjects.SySComboBox
		Me.cboTerceroPreparaOrdenIngreso = New SySObjects.SySComboBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.GroupBox6 = New System.Windows.Forms.GroupBox
		Me.cboCargoCertificaOrdenIngreso = New SySObjects.SySComboBox
		Me.cboTerceroCertificaOrdenIngreso = New SySObjects.SySComboBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.txtNumeroOrdenIngreso = New SySObjects.SySTextBox
		Me.Label11 = New System.Windows.Forms.Label
		Me.Egreso = New System.Windows.Forms.TabPage
		Me.GroupBox7 = New System.Windows.Forms.GroupBox
		Me.cboCargoElaboraOrdenEgreso = New SySObjects.SySComboBox
		Me.cboTerceroElaboraOrdenEgreso = New SySObjects.SySComboBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.GroupBox8 = New System.Windows.Forms.GroupBox
		Me.cboCargoPreparaOrdenEgreso = New SySObjects.SySComboBox
		Me.cboTerceroPreparaOrdenEgreso = New SySObjects.SySComboBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.GroupBox9 = New System.Windows.Forms.GroupBox
		Me.cboCargoCertificaOrdenEgreso = New SySObjects.SySComboBox
		Me.cboTerceroCertificaOrdenEgreso = New SySObjects.SySComboBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.txtNumeroOrdenEgreso = New SySObjects.SySTextBox
		Me.Label20 = New System.Windows.Forms.Label
		Me.Cotizacion = New System.Windows.Forms.TabPage
		Me.txtNumeroCotizacion = New SySObjects.SySTextBox
		Me.Label34 = New System.Windows.Forms.Label
		Me.GroupBox15 = New System.Windows.Forms.GroupBox
		Me.cboCargoElaboraCotizacion = New SySObjects.SySComboBox
		Me.cboTerceroElaboraCotizacion = New SySObjects.SySComboBox
		Me.Label32 = New System.Windows.Forms.Label
		Me.Label33 = New System.Windows.Forms.Label
		Me.GroupBox14 = New System.Windows.Forms.GroupBox
		Me.cboCargoPreparaCotizacion = New SySObjects.SySComboBox
		Me.cboTerceroPreparaCotizacion = New SySObjects.SySComboBox
		Me.Label30 = New System.Windows.Forms.Label
		Me.Label31 = New System.Windows.Forms.Label
		Me.GroupBox13 = New System.Windows.Forms.GroupBox
		Me.cboCargoCertificaCotizacion = New SySObjects.SySComboBox
		Me.cboTerceroCertificaCotizacion = New SySObjects.SySComboBox
		Me.Label28 = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.Remision = New System.Windows.Forms.TabPage
		Me.txtNumeroRemision = New SySObjects.SySTextBox
		Me.Label47 = New System.Windows.Forms.Label
		Me.GroupBox20 = New System.Windows.Forms.GroupBox
		Me.cboCargoElaboraRemision = New SySObjects.SySComboBox
		Me.cboTerceroElaboraRemision = New SySObjects.SySComboBox
		Me.Label43 = New System.Windows.Forms.Label
		Me.Label44 = New System.Windows.Forms.Label
		Me.GroupBox18 = New System.Windows.Forms.GroupBox
		Me.cboCargoPreparaRemision = New SySObjects.SySComboBox
		Me.cboTerceroPreparaRemision = New SySObjects.SySComboBox
		Me.Label39 = New System.Windows.Forms.Label
		Me.Label40 = New System.Windows.Forms.Label
		Me.GroupBox16 = New System.Windows.Forms.GroupBox
		Me.cboCargoCertificaRemision = New SySObjects.SySComboBox
		Me.cboTerceroCertificaRemision = New SySObjects.SySComboBox
		Me.Label35 = New System.Windows.Forms.Label
		Me.Label36 = New System.Windows.Forms.Label
		Me.Factura = New System.Windows.Forms.TabPage
		Me.txtnumeronominanotas = New SySObjects.SySTextBox
		Me.Label54 = New System.Windows.Forms.Label
		Me.txtnumeronomina = New SySObjects.SySTextBox
		Me.Label53 = New System.Windows.Forms.Label
		Me.txtnumerosoporte = New SySObjects.SySTextBox
		Me.Label52 = New System.Windows.Forms.Label
		Me.txtnumerodebito = New SySObjects.SySTextBox
		Me.txtnumerocredito = New SySObjects.SySTextBox
		Me.Label51 = New System.Windows.Forms.Label
		Me.Label50 = New System.Windows.Forms.Label
		Me.Label49 = New System.Windows.Forms.Label
		Me.txtNumeroFacturae = New SySObjects.SySTextBox
		Me.txtNumeroFactura = New SySObjects.SySTextBox
		Me.Label48 = New System.Windows.Forms.Label
		Me.GroupBox21 = New System.Windows.Forms.GroupBox
		Me.cboCargoElaboraFactura = New SySObjects.SySComboBox
		Me.cboTerceroElaboraFactura = New SySObjects.SySComboBox
		Me.Label45 = New System.Windows.Forms.Label
		Me.Label46 = New System.Windows.Forms.Label
		Me.GroupBox19 = New System.Windows.Forms.GroupBox
		Me.cboCargoPreparaFactura = New SySObjects.SySComboBox
		Me.cboTerceroPreparaFactura = New SySObjects.SySComboBox
		Me.Label41 = New System.Windows.Forms.Label
		Me.Label42 = New System.Windows.Forms.Label
		Me.GroupBox17 = New System.Windows.Forms.GroupBox
		Me.cboCargoCertificaFactura = New SySObjects.SySComboBox
		Me.cboTerceroCertificaFactura = New SySObjects.SySComboBox
		Me.Label37 = New System.Windows.Forms.Label
		Me.Label38 = New System.Windows.Forms.Label
		Me.GroupBox10 = New System.Windows.Forms.GroupBox
		Me.SySComboBox1 = New SySObjects.SySComboBox
		Me.SySComboBox2 = New SySObjects.SySComboBox
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.GroupBox11 = New System.Windows.Forms.GroupBox
		Me.SySComboBox3 = New SySObjects.SySComboBox
		Me.SySComboBox4 = New SySObjects.SySComboBox
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.GroupBox12 = New System.Windows.Forms.GroupBox
		Me.SySComboBox5 = New SySObjects.SySComboBox
		Me.SySComboBox6 = New SySObjects.SySComboBox
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.SySTextBox1 = New SySObjects.SySTextBox
		Me.Label27 = New System.Windows.Forms.Label
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.GroupBox22 = New System.Windows.Forms.GroupBox
		Me.btnSeleccionarCodigoICA = New System.Windows.Forms.Button
		Me.txtCuentaICA = New System.Windows.Forms.TextBox
		Me.txtCodigoICA = New SySObjects.SySTextBox
		Me.Label55 = New System.Windows.Forms.Label
		Me.txtCodigoIVA = New SySObjects.SySTextBox
		Me.btnSeleccionarCodigoIVA = New System.Windows.Forms.Button
		Me.txtCuentaIVA = New System.Windows.Forms.TextBox
		Me.Label56 = New System.Windows.Forms.Label
		Me.txtCodigoCredito = New SySObjects.SySTextBox
		Me.txtCodigoDebito = New SySObjects.SySTextBox
		Me.btnSeleccionarCodigoCredito = New System.Windows.Forms.Button
		Me.txtCuentaCredito = New System.Windows.Forms.TextBox
		Me.Label57 = New System.Windows.Forms.Label
		Me.btnSeleccionarCodigoDebito = New System.Windows.Forms.Button
		Me.txtCuentaDebito = New System.Windows.Forms.TextBox
		Me.Label58 = New System.Windows.Forms.Label
		Me.GroupBox23 = New System.Windows.Forms.GroupBox
		Me.Label59 = New System.Windows.Forms.Label
		Me.txtCuentaICA1 = New System.Windows.Forms.TextBox
		Me.Button1 = New System.Windows.Forms.Button
		Me.txtCodigoICA1 = New SySObjects.SySTextBox
		Me.Label60 = New System.Windows.Forms.Label
		Me.Label61 = New System.Windows.Forms.Label
		Me.txtcuentadescuentos = New System.Windows.Forms.TextBox
		Me.txtcuentacosto = New System.Windows.Forms.TextBox
		Me.btnSeleccionarCodigodescuentos = New System.Windows.Forms.Button
		Me.btnSeleccionarCodigocosto = New System.Windows.Forms.Button
		Me.txtcodigodescuentos = New SySObjects.SySTextBox
		Me.txtcodigocosto = New SySObjects.SySTextBox
		Me.txtCodigoIVA1 = New SySObjects.SySTextBox
		Me.Button2 = New System.Windows.Forms.Button
		Me.txtCuentaIVA1 = New System.Windows.Forms.TextBox
		Me.Label62 = New System.Windows.Forms.Label
		Me.txtCodigoCredito1 = New SySObjects.SySTextBox
		Me.txtCodigoDebito1 = New SySObjects.SySTextBox
		Me.Button3 = New System.Windows.Forms.Button
		Me.txtCuentaCredito1 = New System.Windows.Forms.TextBox
		Me.Label63 = New System.Windows.Forms.Label
		Me.Button4 = New System.Windows.Forms.Button
		Me.txtCuentaDebito1 = New System.Windows.Forms.TextBox
		Me.Label64 = New System.Windows.Forms.Label
		Me.TabControl1.SuspendLayout()
		Me.Compra.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.Ingreso.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		Me.Egreso.SuspendLayout()
		Me.GroupBox7.SuspendLayout()
		Me.GroupBox8.SuspendLayout()
		Me.GroupBox9.SuspendLayout()
		Me.Cotizacion.SuspendLayout()
		Me.GroupBox15.SuspendLayout()
		Me.GroupBox14.SuspendLayout()
		Me.GroupBox13.SuspendLayout()
		Me.Remision.SuspendLayout()
		Me.GroupBox20.SuspendLayout()
		Me.GroupBox18.SuspendLayout()
		Me.GroupBox16.SuspendLayout()
		Me.Factura.SuspendLayout()
		Me.GroupBox21.SuspendLayout()
		Me.GroupBox19.SuspendLayout()
		Me.GroupBox17.SuspendLayout()
		Me.GroupBox10.SuspendLayout()
		Me.GroupBox11.SuspendLayout()
		Me.GroupBox12.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.GroupBox22.SuspendLayout()
		Me.GroupBox23.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnCancelar
		'
		Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnCancelar.Location = New System.Drawing.Point(286, 373)
		Me.btnCancelar.Name = "btnCancelar"
		Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
		Me.btnCancelar.TabIndex = 2
		Me.btnCancelar.Text = "&Cancelar"
		Me.btnCancelar.UseCompatibleTextRendering = True
		Me.btnCancelar.UseVisualStyleBackColor = True
		'
		'btnAceptar
		'
		Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnAceptar.Location = New System.Drawing.Point(178, 373)
		Me.btnAceptar.Name = "btnAceptar"
		Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
		Me.btnAceptar.TabIndex = 1
		Me.btnAceptar.Text = "&Aceptar"
		Me.btnAceptar.UseCompatibleTextRendering = True
		Me.btnAceptar.UseVisualStyleBackColor = True
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.Compra)
		Me.TabControl1.Controls.Add(Me.Ingreso)
		Me.TabControl1.Controls.Add(Me.Egreso)
		Me.TabControl1.Controls.Add(Me.Cotizacion)
		Me.TabControl1.Controls.Add(Me.Remision)
		Me.TabControl1.Controls.Add(Me.Factura)
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Location = New System.Drawing.Point(8, 6)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(540, 361)
		Me.TabControl1.TabIndex = 0
		'
		'Compra
		'
		Me.Compra.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.Compra.Controls.Add(Me.GroupBox2)
		Me.Compra.Controls.Add(Me.GroupBox1)
		Me.Compra.Controls.Add(Me.GroupBox3)
		Me.Compra.Controls.Add(Me.txtNumeroOrdenCompra)
		Me.Compra.Controls.Add(Me._lblLabels_2)
		Me.Compra.Location = New System.Drawing.Point(4, 22)
		Me.Compra.Name = "Compra"
		Me.Compra.Padding = New System.Windows.Forms.Padding(3)
		Me.Compra.Size = New System.Drawing.Size(532, 335)
		Me.Compra.TabIndex = 1
		Me.Compra.Text = "Orden compra"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.cboCargoElaboraOrdenCompra)
		Me.GroupBox2.Controls.Add(Me.cboTerceroElaboraOrdenCompra)
		Me.GroupBox2.Controls.Add(Me.Label3)
		Me.GroupBox2.Controls.Add(Me.Label4)
		Me.GroupBox2.Location = New System.Drawing.Point(7, 200)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox2.TabIndex = 19
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Elabora orden de compra"
		'
		'cboCargoElaboraOrdenCompra
		'
		Me.cboCargoElaboraOrdenCompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoElaboraOrdenCompra.FormattingEnabled = True
		Me.cboCargoElaboraOrdenCompra.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoElaboraOrdenCompra.Name = "cboCargoElaboraOrdenCompra"
		Me.cboCargoElaboraOrdenCompra.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoElaboraOrdenCompra.SyS.AllowNullValue = False
		Me.cboCargoElaboraOrdenCompra.SyS.AutoTab = True
		Me.cboCargoElaboraOrdenCompra.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoElaboraOrdenCompra.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoElaboraOrdenCompra.TabIndex = 3
		'
		'cboTerceroElaboraOrdenCompra
		'
		Me.cboTerceroElaboraOrdenCompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroElaboraOrdenCompra.FormattingEnabled = True
		Me.cboTerceroElaboraOrdenCompra.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroElaboraOrdenCompra.Name = "cboTerceroElaboraOrdenCompra"
		Me.cboTerceroElaboraOrdenCompra.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroElaboraOrdenCompra.SyS.AllowNullValue = False
		Me.cboTerceroElaboraOrdenCompra.SyS.AutoTab = True
		Me.cboTerceroElaboraOrdenCompra.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroElaboraOrdenCompra.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroElaboraOrdenCompra.TabIndex = 1
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(12, 52)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(38, 13)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "Cargo:"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(12, 25)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(72, 13)
		Me.Label4.TabIndex = 0
		Me.Label4.Text = "Responsable:"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.cboCargoPreparaOrdenCompra)
		Me.GroupBox1.Controls.Add(Me.cboTerceroPreparaOrdenCompra)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Location = New System.Drawing.Point(7, 118)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox1.TabIndex = 18
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Prepara orden de compra"
		'
		'cboCargoPreparaOrdenCompra
		'
		Me.cboCargoPreparaOrdenCompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoPreparaOrdenCompra.FormattingEnabled = True
		Me.cboCargoPreparaOrdenCompra.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoPreparaOrdenCompra.Name = "cboCargoPreparaOrdenCompra"
		Me.cboCargoPreparaOrdenCompra.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoPreparaOrdenCompra.SyS.AllowNullValue = False
		Me.cboCargoPreparaOrdenCompra.SyS.AutoTab = True
		Me.cboCargoPreparaOrdenCompra.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoPreparaOrdenCompra.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoPreparaOrdenCompra.TabIndex = 3
		'
		'cboTerceroPreparaOrdenCompra
		'
		Me.cboTerceroPreparaOrdenCompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroPreparaOrdenCompra.FormattingEnabled = True
		Me.cboTerceroPreparaOrdenCompra.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroPreparaOrdenCompra.Name = "cboTerceroPreparaOrdenCompra"
		Me.cboTerceroPreparaOrdenCompra.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroPreparaOrdenCompra.SyS.AllowNullValue = False
		Me.cboTerceroPreparaOrdenCompra.SyS.AutoTab = True
		Me.cboTerceroPreparaOrdenCompra.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroPreparaOrdenCompra.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroPreparaOrdenCompra.TabIndex = 1
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 52)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(38, 13)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Cargo:"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(12, 25)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(72, 13)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "Responsable:"
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.cboCargoCertificaOrdenCompra)
		Me.GroupBox3.Controls.Add(Me.cboTerceroCertificaOrdenCompra)
		Me.GroupBox3.Controls.Add(Me.Label13)
		Me.GroupBox3.Controls.Add(Me.Label14)
		Me.GroupBox3.Location = New System.Drawing.Point(7, 35)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox3.TabIndex = 17
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Certifica orden de compra"
		'
		'cboCargoCertificaOrdenCompra
		'
		Me.cboCargoCertificaOrdenCompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoCertificaOrdenCompra.FormattingEnabled = True
		Me.cboCargoCertificaOrdenCompra.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoCertificaOrdenCompra.Name = "cboCargoCertificaOrdenCompra"
		Me.cboCargoCertificaOrdenCompra.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoCertificaOrdenCompra.SyS.AllowNullValue = False
		Me.cboCargoCertificaOrdenCompra.SyS.AutoTab = True
		Me.cboCargoCertificaOrdenCompra.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoCertificaOrdenCompra.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoCertificaOrdenCompra.TabIndex = 3
		'
		'cboTerceroCertificaOrdenCompra
		'
		Me.cboTerceroCertificaOrdenCompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroCertificaOrdenCompra.FormattingEnabled = True
		Me.cboTerceroCertificaOrdenCompra.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroCertificaOrdenCompra.Name = "cboTerceroCertificaOrdenCompra"
		Me.cboTerceroCertificaOrdenCompra.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroCertificaOrdenCompra.SyS.AllowNullValue = False
		Me.cboTerceroCertificaOrdenCompra.SyS.AutoTab = True
		Me.cboTerceroCertificaOrdenCompra.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroCertificaOrdenCompra.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroCertificaOrdenCompra.TabIndex = 1
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(12, 52)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(38, 13)
		Me.Label13.TabIndex = 2
		Me.Label13.Text = "Cargo:"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(12, 25)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(72, 13)
		Me.Label14.TabIndex = 0
		Me.Label14.Text = "Responsable:"
		'
		'txtNumeroOrdenCompra
		'
		Me.txtNumeroOrdenCompra.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumeroOrdenCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumeroOrdenCompra.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtNumeroOrdenCompra.Location = New System.Drawing.Point(99, 9)
		Me.txtNumeroOrdenCompra.MaxLength = 10
		Me.txtNumeroOrdenCompra.Name = "txtNumeroOrdenCompra"
		Me.txtNumeroOrdenCompra.Size = New System.Drawing.Size(308, 20)
		Me.txtNumeroOrdenCompra.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtNumeroOrdenCompra.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtNumeroOrdenCompra.SyS.FormatText = Nothing
		Me.txtNumeroOrdenCompra.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtNumeroOrdenCompra.SyS.MaxValue = 0
		Me.txtNumeroOrdenCompra.SyS.MinValue = 0
		Me.txtNumeroOrdenCompra.TabIndex = 16
		Me.txtNumeroOrdenCompra.Text = "0"
		'
		'_lblLabels_2
		'
		Me._lblLabels_2.AutoSize = True
		Me._lblLabels_2.BackColor = System.Drawing.Color.Transparent
		Me._lblLabels_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabels_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._lblLabels_2.Location = New System.Drawing.Point(11, 12)
		Me._lblLabels_2.Name = "_lblLabels_2"
		Me._lblLabels_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabels_2.Size = New System.Drawing.Size(80, 13)
		Me._lblLabels_2.TabIndex = 13
		Me._lblLabels_2.Text = "O. Compra No.:"
		'
		'Ingreso
		'
		Me.Ingreso.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.Ingreso.Controls.Add(Me.GroupBox4)
		Me.Ingreso.Controls.Add(Me.GroupBox5)
		Me.Ingreso.Controls.Add(Me.GroupBox6)
		Me.Ingreso.Controls.Add(Me.txtNumeroOrdenIngreso)
		Me.Ingreso.Controls.Add(Me.Label11)
		Me.Ingreso.Location = New System.Drawing.Point(4, 22)
		Me.Ingreso.Name = "Ingreso"
		Me.Ingreso.Size = New System.Drawing.Size(532, 335)
		Me.Ingreso.TabIndex = 2
		Me.Ingreso.Text = "Orden ingreso"
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.cboCargoElaboraOrdenIngreso)
		Me.GroupBox4.Controls.Add(Me.cboTerceroElaboraOrdenIngreso)
		Me.GroupBox4.Controls.Add(Me.Label5)
		Me.GroupBox4.Controls.Add(Me.Label6)
		Me.GroupBox4.Location = New System.Drawing.Point(7, 200)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox4.TabIndex = 24
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "Elabora orden de ingreso"
		'
		'cboCargoElaboraOrdenIngreso
		'
		Me.cboCargoElaboraOrdenIngreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoElaboraOrdenIngreso.FormattingEnabled = True
		Me.cboCargoElaboraOrdenIngreso.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoElaboraOrdenIngreso.Name = "cboCargoElaboraOrdenIngreso"
		Me.cboCargoElaboraOrdenIngreso.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoElaboraOrdenIngreso.SyS.AllowNullValue = False
		Me.cboCargoElaboraOrdenIngreso.SyS.AutoTab = True
		Me.cboCargoElaboraOrdenIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoElaboraOrdenIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoElaboraOrdenIngreso.TabIndex = 3
		'
		'cboTerceroElaboraOrdenIngreso
		'
		Me.cboTerceroElaboraOrdenIngreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroElaboraOrdenIngreso.FormattingEnabled = True
		Me.cboTerceroElaboraOrdenIngreso.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroElaboraOrdenIngreso.Name = "cboTerceroElaboraOrdenIngreso"
		Me.cboTerceroElaboraOrdenIngreso.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroElaboraOrdenIngreso.SyS.AllowNullValue = False
		Me.cboTerceroElaboraOrdenIngreso.SyS.AutoTab = True
		Me.cboTerceroElaboraOrdenIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroElaboraOrdenIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroElaboraOrdenIngreso.TabIndex = 1
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(12, 52)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(38, 13)
		Me.Label5.TabIndex = 2
		Me.Label5.Text = "Cargo:"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(12, 25)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(72, 13)
		Me.Label6.TabIndex = 0
		Me.Label6.Text = "Responsable:"
		'
		'GroupBox5
		'
		Me.GroupBox5.Controls.Add(Me.cboCargoPreparaOrdenIngreso)
		Me.GroupBox5.Controls.Add(Me.cboTerceroPreparaOrdenIngreso)
		Me.GroupBox5.Controls.Add(Me.Label7)
		Me.GroupBox5.Controls.Add(Me.Label8)
		Me.GroupBox5.Location = New System.Drawing.Point(7, 118)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox5.TabIndex = 23
		Me.GroupBox5.TabStop = False
		Me.GroupBox5.Text = "Prepara orden de ingreso"
		'
		'cboCargoPreparaOrdenIngreso
		'
		Me.cboCargoPreparaOrdenIngreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoPreparaOrdenIngreso.FormattingEnabled = True
		Me.cboCargoPreparaOrdenIngreso.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoPreparaOrdenIngreso.Name = "cboCargoPreparaOrdenIngreso"
		Me.cboCargoPreparaOrdenIngreso.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoPreparaOrdenIngreso.SyS.AllowNullValue = False
		Me.cboCargoPreparaOrdenIngreso.SyS.AutoTab = True
		Me.cboCargoPreparaOrdenIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoPreparaOrdenIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoPreparaOrdenIngreso.TabIndex = 3
		'
		'cboTerceroPreparaOrdenIngreso
		'
		Me.cboTerceroPreparaOrdenIngreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroPreparaOrdenIngreso.FormattingEnabled = True
		Me.cboTerceroPreparaOrdenIngreso.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroPreparaOrdenIngreso.Name = "cboTerceroPreparaOrdenIngreso"
		Me.cboTerceroPreparaOrdenIngreso.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroPreparaOrdenIngreso.SyS.AllowNullValue = False
		Me.cboTerceroPreparaOrdenIngreso.SyS.AutoTab = True
		Me.cboTerceroPreparaOrdenIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroPreparaOrdenIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroPreparaOrdenIngreso.TabIndex = 1
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(12, 52)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(38, 13)
		Me.Label7.TabIndex = 2
		Me.Label7.Text = "Cargo:"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(12, 25)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(72, 13)
		Me.Label8.TabIndex = 0
		Me.Label8.Text = "Responsable:"
		'
		'GroupBox6
		'
		Me.GroupBox6.Controls.Add(Me.cboCargoCertificaOrdenIngreso)
		Me.GroupBox6.Controls.Add(Me.cboTerceroCertificaOrdenIngreso)
		Me.GroupBox6.Controls.Add(Me.Label9)
		Me.GroupBox6.Controls.Add(Me.Label10)
		Me.GroupBox6.Location = New System.Drawing.Point(7, 35)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox6.TabIndex = 22
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "Certifica orden de ingreso"
		'
		'cboCargoCertificaOrdenIngreso
		'
		Me.cboCargoCertificaOrdenIngreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoCertificaOrdenIngreso.FormattingEnabled = True
		Me.cboCargoCertificaOrdenIngreso.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoCertificaOrdenIngreso.Name = "cboCargoCertificaOrdenIngreso"
		Me.cboCargoCertificaOrdenIngreso.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoCertificaOrdenIngreso.SyS.AllowNullValue = False
		Me.cboCargoCertificaOrdenIngreso.SyS.AutoTab = True
		Me.cboCargoCertificaOrdenIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoCertificaOrdenIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoCertificaOrdenIngreso.TabIndex = 3
		'
		'cboTerceroCertificaOrdenIngreso
		'
		Me.cboTerceroCertificaOrdenIngreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroCertificaOrdenIngreso.FormattingEnabled = True
		Me.cboTerceroCertificaOrdenIngreso.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroCertificaOrdenIngreso.Name = "cboTerceroCertificaOrdenIngreso"
		Me.cboTerceroCertificaOrdenIngreso.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroCertificaOrdenIngreso.SyS.AllowNullValue = False
		Me.cboTerceroCertificaOrdenIngreso.SyS.AutoTab = True
		Me.cboTerceroCertificaOrdenIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroCertificaOrdenIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroCertificaOrdenIngreso.TabIndex = 1
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(12, 52)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(38, 13)
		Me.Label9.TabIndex = 2
		Me.Label9.Text = "Cargo:"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(12, 25)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(72, 13)
		Me.Label10.TabIndex = 0
		Me.Label10.Text = "Responsable:"
		'
		'txtNumeroOrdenIngreso
		'
		Me.txtNumeroOrdenIngreso.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumeroOrdenIngreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumeroOrdenIngreso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtNumeroOrdenIngreso.Location = New System.Drawing.Point(99, 9)
		Me.txtNumeroOrdenIngreso.MaxLength = 10
		Me.txtNumeroOrdenIngreso.Name = "txtNumeroOrdenIngreso"
		Me.txtNumeroOrdenIngreso.Size = New System.Drawing.Size(308, 20)
		Me.txtNumeroOrdenIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtNumeroOrdenIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtNumeroOrdenIngreso.SyS.FormatText = Nothing
		Me.txtNumeroOrdenIngreso.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtNumeroOrdenIngreso.SyS.MaxValue = 0
		Me.txtNumeroOrdenIngreso.SyS.MinValue = 0
		Me.txtNumeroOrdenIngreso.TabIndex = 21
		Me.txtNumeroOrdenIngreso.Text = "0"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label11.Location = New System.Drawing.Point(11, 12)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(79, 13)
		Me.Label11.TabIndex = 20
		Me.Label11.Text = "O. Ingreso No.:"
		'
		'Egreso
		'
		Me.Egreso.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.Egreso.Controls.Add(Me.GroupBox7)
		Me.Egreso.Controls.Add(Me.GroupBox8)
		Me.Egreso.Controls.Add(Me.GroupBox9)
		Me.Egreso.Controls.Add(Me.txtNumeroOrdenEgreso)
		Me.Egreso.Controls.Add(Me.Label20)
		Me.Egreso.Location = New System.Drawing.Point(4, 22)
		Me.Egreso.Name = "Egreso"
		Me.Egreso.Size = New System.Drawing.Size(532, 335)
		Me.Egreso.TabIndex = 3
		Me.Egreso.Text = "Orden egreso"
		'
		'GroupBox7
		'
		Me.GroupBox7.Controls.Add(Me.cboCargoElaboraOrdenEgreso)
		Me.GroupBox7.Controls.Add(Me.cboTerceroElaboraOrdenEgreso)
		Me.GroupBox7.Controls.Add(Me.Label12)
		Me.GroupBox7.Controls.Add(Me.Label15)
		Me.GroupBox7.Location = New System.Drawing.Point(7, 200)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox7.TabIndex = 24
		Me.GroupBox7.TabStop = False
		Me.GroupBox7.Text = "Elabora orden de egreso"
		'
		'cboCargoElaboraOrdenEgreso
		'
		Me.cboCargoElaboraOrdenEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoElaboraOrdenEgreso.FormattingEnabled = True
		Me.cboCargoElaboraOrdenEgreso.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoElaboraOrdenEgreso.Name = "cboCargoElaboraOrdenEgreso"
		Me.cboCargoElaboraOrdenEgreso.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoElaboraOrdenEgreso.SyS.AllowNullValue = False
		Me.cboCargoElaboraOrdenEgreso.SyS.AutoTab = True
		Me.cboCargoElaboraOrdenEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoElaboraOrdenEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoElaboraOrdenEgreso.TabIndex = 3
		'
		'cboTerceroElaboraOrdenEgreso
		'
		Me.cboTerceroElaboraOrdenEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroElaboraOrdenEgreso.FormattingEnabled = True
		Me.cboTerceroElaboraOrdenEgreso.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroElaboraOrdenEgreso.Name = "cboTerceroElaboraOrdenEgreso"
		Me.cboTerceroElaboraOrdenEgreso.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroElaboraOrdenEgreso.SyS.AllowNullValue = False
		Me.cboTerceroElaboraOrdenEgreso.SyS.AutoTab = True
		Me.cboTerceroElaboraOrdenEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroElaboraOrdenEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroElaboraOrdenEgreso.TabIndex = 1
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(12, 52)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(38, 13)
		Me.Label12.TabIndex = 2
		Me.Label12.Text = "Cargo:"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.Color.Transparent
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(12, 25)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(72, 13)
		Me.Label15.TabIndex = 0
		Me.Label15.Text = "Responsable:"
		'
		'GroupBox8
		'
		Me.GroupBox8.Controls.Add(Me.cboCargoPreparaOrdenEgreso)
		Me.GroupBox8.Controls.Add(Me.cboTerceroPreparaOrdenEgreso)
		Me.GroupBox8.Controls.Add(Me.Label16)
		Me.GroupBox8.Controls.Add(Me.Label17)
		Me.GroupBox8.Location = New System.Drawing.Point(7, 118)
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox8.TabIndex = 23
		Me.GroupBox8.TabStop = False
		Me.GroupBox8.Text = "Prepara orden de egreso"
		'
		'cboCargoPreparaOrdenEgreso
		'
		Me.cboCargoPreparaOrdenEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoPreparaOrdenEgreso.FormattingEnabled = True
		Me.cboCargoPreparaOrdenEgreso.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoPreparaOrdenEgreso.Name = "cboCargoPreparaOrdenEgreso"
		Me.cboCargoPreparaOrdenEgreso.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoPreparaOrdenEgreso.SyS.AllowNullValue = False
		Me.cboCargoPreparaOrdenEgreso.SyS.AutoTab = True
		Me.cboCargoPreparaOrdenEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoPreparaOrdenEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoPreparaOrdenEgreso.TabIndex = 3
		'
		'cboTerceroPreparaOrdenEgreso
		'
		Me.cboTerceroPreparaOrdenEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroPreparaOrdenEgreso.FormattingEnabled = True
		Me.cboTerceroPreparaOrdenEgreso.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroPreparaOrdenEgreso.Name = "cboTerceroPreparaOrdenEgreso"
		Me.cboTerceroPreparaOrdenEgreso.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroPreparaOrdenEgreso.SyS.AllowNullValue = False
		Me.cboTerceroPreparaOrdenEgreso.SyS.AutoTab = True
		Me.cboTerceroPreparaOrdenEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroPreparaOrdenEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroPreparaOrdenEgreso.TabIndex = 1
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(12, 52)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(38, 13)
		Me.Label16.TabIndex = 2
		Me.Label16.Text = "Cargo:"
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(12, 25)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(72, 13)
		Me.Label17.TabIndex = 0
		Me.Label17.Text = "Responsable:"
		'
		'GroupBox9
		'
		Me.GroupBox9.Controls.Add(Me.cboCargoCertificaOrdenEgreso)
		Me.GroupBox9.Controls.Add(Me.cboTerceroCertificaOrdenEgreso)
		Me.GroupBox9.Controls.Add(Me.Label18)
		Me.GroupBox9.Controls.Add(Me.Label19)
		Me.GroupBox9.Location = New System.Drawing.Point(7, 35)
		Me.GroupBox9.Name = "GroupBox9"
		Me.GroupBox9.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox9.TabIndex = 22
		Me.GroupBox9.TabStop = False
		Me.GroupBox9.Text = "Certifica orden de egreso"
		'
		'cboCargoCertificaOrdenEgreso
		'
		Me.cboCargoCertificaOrdenEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoCertificaOrdenEgreso.FormattingEnabled = True
		Me.cboCargoCertificaOrdenEgreso.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoCertificaOrdenEgreso.Name = "cboCargoCertificaOrdenEgreso"
		Me.cboCargoCertificaOrdenEgreso.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoCertificaOrdenEgreso.SyS.AllowNullValue = False
		Me.cboCargoCertificaOrdenEgreso.SyS.AutoTab = True
		Me.cboCargoCertificaOrdenEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoCertificaOrdenEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoCertificaOrdenEgreso.TabIndex = 3
		'
		'cboTerceroCertificaOrdenEgreso
		'
		Me.cboTerceroCertificaOrdenEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroCertificaOrdenEgreso.FormattingEnabled = True
		Me.cboTerceroCertificaOrdenEgreso.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroCertificaOrdenEgreso.Name = "cboTerceroCertificaOrdenEgreso"
		Me.cboTerceroCertificaOrdenEgreso.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroCertificaOrdenEgreso.SyS.AllowNullValue = False
		Me.cboTerceroCertificaOrdenEgreso.SyS.AutoTab = True
		Me.cboTerceroCertificaOrdenEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroCertificaOrdenEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroCertificaOrdenEgreso.TabIndex = 1
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.BackColor = System.Drawing.Color.Transparent
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(12, 52)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(38, 13)
		Me.Label18.TabIndex = 2
		Me.Label18.Text = "Cargo:"
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.BackColor = System.Drawing.Color.Transparent
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(12, 25)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(72, 13)
		Me.Label19.TabIndex = 0
		Me.Label19.Text = "Responsable:"
		'
		'txtNumeroOrdenEgreso
		'
		Me.txtNumeroOrdenEgreso.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumeroOrdenEgreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumeroOrdenEgreso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtNumeroOrdenEgreso.Location = New System.Drawing.Point(99, 9)
		Me.txtNumeroOrdenEgreso.MaxLength = 10
		Me.txtNumeroOrdenEgreso.Name = "txtNumeroOrdenEgreso"
		Me.txtNumeroOrdenEgreso.Size = New System.Drawing.Size(308, 20)
		Me.txtNumeroOrdenEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtNumeroOrdenEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtNumeroOrdenEgreso.SyS.FormatText = Nothing
		Me.txtNumeroOrdenEgreso.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtNumeroOrdenEgreso.SyS.MaxValue = 0
		Me.txtNumeroOrdenEgreso.SyS.MinValue = 0
		Me.txtNumeroOrdenEgreso.TabIndex = 21
		Me.txtNumeroOrdenEgreso.Text = "0"
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.BackColor = System.Drawing.Color.Transparent
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label20.Location = New System.Drawing.Point(11, 12)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(77, 13)
		Me.Label20.TabIndex = 20
		Me.Label20.Text = "O. Egreso No.:"
		'
		'Cotizacion
		'
		Me.Cotizacion.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.Cotizacion.Controls.Add(Me.txtNumeroCotizacion)
		Me.Cotizacion.Controls.Add(Me.Label34)
		Me.Cotizacion.Controls.Add(Me.GroupBox15)
		Me.Cotizacion.Controls.Add(Me.GroupBox14)
		Me.Cotizacion.Controls.Add(Me.GroupBox13)
		Me.Cotizacion.Location = New System.Drawing.Point(4, 22)
		Me.Cotizacion.Name = "Cotizacion"
		Me.Cotizacion.Padding = New System.Windows.Forms.Padding(3)
		Me.Cotizacion.Size = New System.Drawing.Size(532, 335)
		Me.Cotizacion.TabIndex = 4
		Me.Cotizacion.Text = "Cotizacion"
		'
		'txtNumeroCotizacion
		'
		Me.txtNumeroCotizacion.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumeroCotizacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumeroCotizacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtNumeroCotizacion.Location = New System.Drawing.Point(98, 9)
		Me.txtNumeroCotizacion.MaxLength = 10
		Me.txtNumeroCotizacion.Name = "txtNumeroCotizacion"
		Me.txtNumeroCotizacion.Size = New System.Drawing.Size(161, 20)
		Me.txtNumeroCotizacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtNumeroCotizacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtNumeroCotizacion.SyS.FormatText = Nothing
		Me.txtNumeroCotizacion.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtNumeroCotizacion.SyS.MaxValue = 0
		Me.txtNumeroCotizacion.SyS.MinValue = 0
		Me.txtNumeroCotizacion.TabIndex = 27
		Me.txtNumeroCotizacion.Text = "0"
		'
		'Label34
		'
		Me.Label34.AutoSize = True
		Me.Label34.BackColor = System.Drawing.Color.Transparent
		Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label34.Location = New System.Drawing.Point(7, 9)
		Me.Label34.Name = "Label34"
		Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label34.Size = New System.Drawing.Size(93, 13)
		Me.Label34.TabIndex = 26
		Me.Label34.Text = "O. Cotizacion No.:"
		'
		'GroupBox15
		'
		Me.GroupBox15.Controls.Add(Me.cboCargoElaboraCotizacion)
		Me.GroupBox15.Controls.Add(Me.cboTerceroElaboraCotizacion)
		Me.GroupBox15.Controls.Add(Me.Label32)
		Me.GroupBox15.Controls.Add(Me.Label33)
		Me.GroupBox15.Location = New System.Drawing.Point(6, 202)
		Me.GroupBox15.Name = "GroupBox15"
		Me.GroupBox15.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox15.TabIndex = 25
		Me.GroupBox15.TabStop = False
		Me.GroupBox15.Text = "Elabora Cotizacion"
		'
		'cboCargoElaboraCotizacion
		'
		Me.cboCargoElaboraCotizacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoElaboraCotizacion.FormattingEnabled = True
		Me.cboCargoElaboraCotizacion.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoElaboraCotizacion.Name = "cboCargoElaboraCotizacion"
		Me.cboCargoElaboraCotizacion.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoElaboraCotizacion.SyS.AllowNullValue = False
		Me.cboCargoElaboraCotizacion.SyS.AutoTab = True
		Me.cboCargoElaboraCotizacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoElaboraCotizacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoElaboraCotizacion.TabIndex = 3
		'
		'cboTerceroElaboraCotizacion
		'
		Me.cboTerceroElaboraCotizacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroElaboraCotizacion.FormattingEnabled = True
		Me.cboTerceroElaboraCotizacion.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroElaboraCotizacion.Name = "cboTerceroElaboraCotizacion"
		Me.cboTerceroElaboraCotizacion.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroElaboraCotizacion.SyS.AllowNullValue = False
		Me.cboTerceroElaboraCotizacion.SyS.AutoTab = True
		Me.cboTerceroElaboraCotizacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroElaboraCotizacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroElaboraCotizacion.TabIndex = 1
		'
		'Label32
		'
		Me.Label32.AutoSize = True
		Me.Label32.BackColor = System.Drawing.Color.Transparent
		Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label32.Location = New System.Drawing.Point(12, 52)
		Me.Label32.Name = "Label32"
		Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label32.Size = New System.Drawing.Size(38, 13)
		Me.Label32.TabIndex = 2
		Me.Label32.Text = "Cargo:"
		'
		'Label33
		'
		Me.Label33.AutoSize = True
		Me.Label33.BackColor = System.Drawing.Color.Transparent
		Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label33.Location = New System.Drawing.Point(12, 25)
		Me.Label33.Name = "Label33"
		Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label33.Size = New System.Drawing.Size(72, 13)
		Me.Label33.TabIndex = 0
		Me.Label33.Text = "Responsable:"
		'
		'GroupBox14
		'
		Me.GroupBox14.Controls.Add(Me.cboCargoPreparaCotizacion)
		Me.GroupBox14.Controls.Add(Me.cboTerceroPreparaCotizacion)
		Me.GroupBox14.Controls.Add(Me.Label30)
		Me.GroupBox14.Controls.Add(Me.Label31)
		Me.GroupBox14.Location = New System.Drawing.Point(7, 112)
		Me.GroupBox14.Name = "GroupBox14"
		Me.GroupBox14.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox14.TabIndex = 24
		Me.GroupBox14.TabStop = False
		Me.GroupBox14.Text = "Prepara Cotizacion"
		'
		'cboCargoPreparaCotizacion
		'
		Me.cboCargoPreparaCotizacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoPreparaCotizacion.FormattingEnabled = True
		Me.cboCargoPreparaCotizacion.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoPreparaCotizacion.Name = "cboCargoPreparaCotizacion"
		Me.cboCargoPreparaCotizacion.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoPreparaCotizacion.SyS.AllowNullValue = False
		Me.cboCargoPreparaCotizacion.SyS.AutoTab = True
		Me.cboCargoPreparaCotizacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoPreparaCotizacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoPreparaCotizacion.TabIndex = 3
		'
		'cboTerceroPreparaCotizacion
		'
		Me.cboTerceroPreparaCotizacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroPreparaCotizacion.FormattingEnabled = True
		Me.cboTerceroPreparaCotizacion.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroPreparaCotizacion.Name = "cboTerceroPreparaCotizacion"
		Me.cboTerceroPreparaCotizacion.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroPreparaCotizacion.SyS.AllowNullValue = False
		Me.cboTerceroPreparaCotizacion.SyS.AutoTab = True
		Me.cboTerceroPreparaCotizacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroPreparaCotizacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroPreparaCotizacion.TabIndex = 1
		'
		'Label30
		'
		Me.Label30.AutoSize = True
		Me.Label30.BackColor = System.Drawing.Color.Transparent
		Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label30.Location = New System.Drawing.Point(12, 52)
		Me.Label30.Name = "Label30"
		Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label30.Size = New System.Drawing.Size(38, 13)
		Me.Label30.TabIndex = 2
		Me.Label30.Text = "Cargo:"
		'
		'Label31
		'
		Me.Label31.AutoSize = True
		Me.Label31.BackColor = System.Drawing.Color.Transparent
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(12, 25)
		Me.Label31.Name = "Label31"
		Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label31.Size = New System.Drawing.Size(72, 13)
		Me.Label31.TabIndex = 0
		Me.Label31.Text = "Responsable:"
		'
		'GroupBox13
		'
		Me.GroupBox13.Controls.Add(Me.cboCargoCertificaCotizacion)
		Me.GroupBox13.Controls.Add(Me.cboTerceroCertificaCotizacion)
		Me.GroupBox13.Controls.Add(Me.Label28)
		Me.GroupBox13.Controls.Add(Me.Label29)
		Me.GroupBox13.Location = New System.Drawing.Point(7, 31)
		Me.GroupBox13.Name = "GroupBox13"
		Me.GroupBox13.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox13.TabIndex = 23
		Me.GroupBox13.TabStop = False
		Me.GroupBox13.Text = "Certifica Cotizacion"
		'
		'cboCargoCertificaCotizacion
		'
		Me.cboCargoCertificaCotizacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoCertificaCotizacion.FormattingEnabled = True
		Me.cboCargoCertificaCotizacion.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoCertificaCotizacion.Name = "cboCargoCertificaCotizacion"
		Me.cboCargoCertificaCotizacion.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoCertificaCotizacion.SyS.AllowNullValue = False
		Me.cboCargoCertificaCotizacion.SyS.AutoTab = True
		Me.cboCargoCertificaCotizacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoCertificaCotizacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoCertificaCotizacion.TabIndex = 3
		'
		'cboTerceroCertificaCotizacion
		'
		Me.cboTerceroCertificaCotizacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroCertificaCotizacion.FormattingEnabled = True
		Me.cboTerceroCertificaCotizacion.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroCertificaCotizacion.Name = "cboTerceroCertificaCotizacion"
		Me.cboTerceroCertificaCotizacion.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroCertificaCotizacion.SyS.AllowNullValue = False
		Me.cboTerceroCertificaCotizacion.SyS.AutoTab = True
		Me.cboTerceroCertificaCotizacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroCertificaCotizacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroCertificaCotizacion.TabIndex = 1
		'
		'Label28
		'
		Me.Label28.AutoSize = True
		Me.Label28.BackColor = System.Drawing.Color.Transparent
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(12, 52)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(38, 13)
		Me.Label28.TabIndex = 2
		Me.Label28.Text = "Cargo:"
		'
		'Label29
		'
		Me.Label29.AutoSize = True
		Me.Label29.BackColor = System.Drawing.Color.Transparent
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(12, 25)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(72, 13)
		Me.Label29.TabIndex = 0
		Me.Label29.Text = "Responsable:"
		'
		'Remision
		'
		Me.Remision.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.Remision.Controls.Add(Me.txtNumeroRemision)
		Me.Remision.Controls.Add(Me.Label47)
		Me.Remision.Controls.Add(Me.GroupBox20)
		Me.Remision.Controls.Add(Me.GroupBox18)
		Me.Remision.Controls.Add(Me.GroupBox16)
		Me.Remision.Location = New System.Drawing.Point(4, 22)
		Me.Remision.Name = "Remision"
		Me.Remision.Size = New System.Drawing.Size(532, 335)
		Me.Remision.TabIndex = 5
		Me.Remision.Text = "Remision"
		'
		'txtNumeroRemision
		'
		Me.txtNumeroRemision.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumeroRemision.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumeroRemision.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtNumeroRemision.Location = New System.Drawing.Point(102, 11)
		Me.txtNumeroRemision.MaxLength = 10
		Me.txtNumeroRemision.Name = "txtNumeroRemision"
		Me.txtNumeroRemision.Size = New System.Drawing.Size(161, 20)
		Me.txtNumeroRemision.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtNumeroRemision.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtNumeroRemision.SyS.FormatText = Nothing
		Me.txtNumeroRemision.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtNumeroRemision.SyS.MaxValue = 0
		Me.txtNumeroRemision.SyS.MinValue = 0
		Me.txtNumeroRemision.TabIndex = 29
		Me.txtNumeroRemision.Text = "0"
		'
		'Label47
		'
		Me.Label47.AutoSize = True
		Me.Label47.BackColor = System.Drawing.Color.Transparent
		Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label47.Location = New System.Drawing.Point(11, 12)
		Me.Label47.Name = "Label47"
		Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label47.Size = New System.Drawing.Size(87, 13)
		Me.Label47.TabIndex = 28
		Me.Label47.Text = "O. Remision No.:"
		'
		'GroupBox20
		'
		Me.GroupBox20.Controls.Add(Me.cboCargoElaboraRemision)
		Me.GroupBox20.Controls.Add(Me.cboTerceroElaboraRemision)
		Me.GroupBox20.Controls.Add(Me.Label43)
		Me.GroupBox20.Controls.Add(Me.Label44)
		Me.GroupBox20.Location = New System.Drawing.Point(10, 212)
		Me.GroupBox20.Name = "GroupBox20"
		Me.GroupBox20.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox20.TabIndex = 26
		Me.GroupBox20.TabStop = False
		Me.GroupBox20.Text = "Elabora Cotizacion"
		'
		'cboCargoElaboraRemision
		'
		Me.cboCargoElaboraRemision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoElaboraRemision.FormattingEnabled = True
		Me.cboCargoElaboraRemision.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoElaboraRemision.Name = "cboCargoElaboraRemision"
		Me.cboCargoElaboraRemision.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoElaboraRemision.SyS.AllowNullValue = False
		Me.cboCargoElaboraRemision.SyS.AutoTab = True
		Me.cboCargoElaboraRemision.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoElaboraRemision.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoElaboraRemision.TabIndex = 3
		'
		'cboTerceroElaboraRemision
		'
		Me.cboTerceroElaboraRemision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroElaboraRemision.FormattingEnabled = True
		Me.cboTerceroElaboraRemision.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroElaboraRemision.Name = "cboTerceroElaboraRemision"
		Me.cboTerceroElaboraRemision.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroElaboraRemision.SyS.AllowNullValue = False
		Me.cboTerceroElaboraRemision.SyS.AutoTab = True
		Me.cboTerceroElaboraRemision.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroElaboraRemision.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroElaboraRemision.TabIndex = 1
		'
		'Label43
		'
		Me.Label43.AutoSize = True
		Me.Label43.BackColor = System.Drawing.Color.Transparent
		Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label43.Location = New System.Drawing.Point(12, 52)
		Me.Label43.Name = "Label43"
		Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label43.Size = New System.Drawing.Size(38, 13)
		Me.Label43.TabIndex = 2
		Me.Label43.Text = "Cargo:"
		'
		'Label44
		'
		Me.Label44.AutoSize = True
		Me.Label44.BackColor = System.Drawing.Color.Transparent
		Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label44.Location = New System.Drawing.Point(12, 25)
		Me.Label44.Name = "Label44"
		Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label44.Size = New System.Drawing.Size(72, 13)
		Me.Label44.TabIndex = 0
		Me.Label44.Text = "Responsable:"
		'
		'GroupBox18
		'
		Me.GroupBox18.Controls.Add(Me.cboCargoPreparaRemision)
		Me.GroupBox18.Controls.Add(Me.cboTerceroPreparaRemision)
		Me.GroupBox18.Controls.Add(Me.Label39)
		Me.GroupBox18.Controls.Add(Me.Label40)
		Me.GroupBox18.Location = New System.Drawing.Point(10, 123)
		Me.GroupBox18.Name = "GroupBox18"
		Me.GroupBox18.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox18.TabIndex = 25
		Me.GroupBox18.TabStop = False
		Me.GroupBox18.Text = "Prepara Cotizacion"
		'
		'cboCargoPreparaRemision
		'
		Me.cboCargoPreparaRemision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoPreparaRemision.FormattingEnabled = True
		Me.cboCargoPreparaRemision.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoPreparaRemision.Name = "cboCargoPreparaRemision"
		Me.cboCargoPreparaRemision.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoPreparaRemision.SyS.AllowNullValue = False
		Me.cboCargoPreparaRemision.SyS.AutoTab = True
		Me.cboCargoPreparaRemision.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoPreparaRemision.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoPreparaRemision.TabIndex = 3
		'
		'cboTerceroPreparaRemision
		'
		Me.cboTerceroPreparaRemision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroPreparaRemision.FormattingEnabled = True
		Me.cboTerceroPreparaRemision.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroPreparaRemision.Name = "cboTerceroPreparaRemision"
		Me.cboTerceroPreparaRemision.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroPreparaRemision.SyS.AllowNullValue = False
		Me.cboTerceroPreparaRemision.SyS.AutoTab = True
		Me.cboTerceroPreparaRemision.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroPreparaRemision.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroPreparaRemision.TabIndex = 1
		'
		'Label39
		'
		Me.Label39.AutoSize = True
		Me.Label39.BackColor = System.Drawing.Color.Transparent
		Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label39.Location = New System.Drawing.Point(12, 52)
		Me.Label39.Name = "Label39"
		Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label39.Size = New System.Drawing.Size(38, 13)
		Me.Label39.TabIndex = 2
		Me.Label39.Text = "Cargo:"
		'
		'Label40
		'
		Me.Label40.AutoSize = True
		Me.Label40.BackColor = System.Drawing.Color.Transparent
		Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label40.Location = New System.Drawing.Point(12, 25)
		Me.Label40.Name = "Label40"
		Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label40.Size = New System.Drawing.Size(72, 13)
		Me.Label40.TabIndex = 0
		Me.Label40.Text = "Responsable:"
		'
		'GroupBox16
		'
		Me.GroupBox16.Controls.Add(Me.cboCargoCertificaRemision)
		Me.GroupBox16.Controls.Add(Me.cboTerceroCertificaRemision)
		Me.GroupBox16.Controls.Add(Me.Label35)
		Me.GroupBox16.Controls.Add(Me.Label36)
		Me.GroupBox16.Location = New System.Drawing.Point(10, 35)
		Me.GroupBox16.Name = "GroupBox16"
		Me.GroupBox16.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox16.TabIndex = 24
		Me.GroupBox16.TabStop = False
		Me.GroupBox16.Text = "Certifica Cotizacion"
		'
		'cboCargoCertificaRemision
		'
		Me.cboCargoCertificaRemision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoCertificaRemision.FormattingEnabled = True
		Me.cboCargoCertificaRemision.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoCertificaRemision.Name = "cboCargoCertificaRemision"
		Me.cboCargoCertificaRemision.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoCertificaRemision.SyS.AllowNullValue = False
		Me.cboCargoCertificaRemision.SyS.AutoTab = True
		Me.cboCargoCertificaRemision.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoCertificaRemision.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoCertificaRemision.TabIndex = 3
		'
		'cboTerceroCertificaRemision
		'
		Me.cboTerceroCertificaRemision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroCertificaRemision.FormattingEnabled = True
		Me.cboTerceroCertificaRemision.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroCertificaRemision.Name = "cboTerceroCertificaRemision"
		Me.cboTerceroCertificaRemision.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroCertificaRemision.SyS.AllowNullValue = False
		Me.cboTerceroCertificaRemision.SyS.AutoTab = True
		Me.cboTerceroCertificaRemision.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroCertificaRemision.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroCertificaRemision.TabIndex = 1
		'
		'Label35
		'
		Me.Label35.AutoSize = True
		Me.Label35.BackColor = System.Drawing.Color.Transparent
		Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label35.Location = New System.Drawing.Point(12, 52)
		Me.Label35.Name = "Label35"
		Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label35.Size = New System.Drawing.Size(38, 13)
		Me.Label35.TabIndex = 2
		Me.Label35.Text = "Cargo:"
		'
		'Label36
		'
		Me.Label36.AutoSize = True
		Me.Label36.BackColor = System.Drawing.Color.Transparent
		Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label36.Location = New System.Drawing.Point(12, 25)
		Me.Label36.Name = "Label36"
		Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label36.Size = New System.Drawing.Size(72, 13)
		Me.Label36.TabIndex = 0
		Me.Label36.Text = "Responsable:"
		'
		'Factura
		'
		Me.Factura.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.Factura.Controls.Add(Me.txtnumeronominanotas)
		Me.Factura.Controls.Add(Me.Label54)
		Me.Factura.Controls.Add(Me.txtnumeronomina)
		Me.Factura.Controls.Add(Me.Label53)
		Me.Factura.Controls.Add(Me.txtnumerosoporte)
		Me.Factura.Controls.Add(Me.Label52)
		Me.Factura.Controls.Add(Me.txtnumerodebito)
		Me.Factura.Controls.Add(Me.txtnumerocredito)
		Me.Factura.Controls.Add(Me.Label51)
		Me.Factura.Controls.Add(Me.Label50)
		Me.Factura.Controls.Add(Me.Label49)
		Me.Factura.Controls.Add(Me.txtNumeroFacturae)
		Me.Factura.Controls.Add(Me.txtNumeroFactura)
		Me.Factura.Controls.Add(Me.Label48)
		Me.Factura.Controls.Add(Me.GroupBox21)
		Me.Factura.Controls.Add(Me.GroupBox19)
		Me.Factura.Controls.Add(Me.GroupBox17)
		Me.Factura.Location = New System.Drawing.Point(4, 22)
		Me.Factura.Name = "Factura"
		Me.Factura.Size = New System.Drawing.Size(532, 335)
		Me.Factura.TabIndex = 6
		Me.Factura.Text = "Factura"
		'
		'txtnumeronominanotas
		'
		Me.txtnumeronominanotas.BackColor = System.Drawing.SystemColors.Window
		Me.txtnumeronominanotas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtnumeronominanotas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtnumeronominanotas.Location = New System.Drawing.Point(451, 62)
		Me.txtnumeronominanotas.MaxLength = 10
		Me.txtnumeronominanotas.Name = "txtnumeronominanotas"
		Me.txtnumeronominanotas.Size = New System.Drawing.Size(72, 20)
		Me.txtnumeronominanotas.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtnumeronominanotas.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtnumeronominanotas.SyS.FormatText = Nothing
		Me.txtnumeronominanotas.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtnumeronominanotas.SyS.MaxValue = 0
		Me.txtnumeronominanotas.SyS.MinValue = 0
		Me.txtnumeronominanotas.TabIndex = 42
		Me.txtnumeronominanotas.Text = "0"
		'
		'Label54
		'
		Me.Label54.AutoSize = True
		Me.Label54.BackColor = System.Drawing.Color.Transparent
		Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label54.Location = New System.Drawing.Point(359, 66)
		Me.Label54.Name = "Label54"
		Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label54.Size = New System.Drawing.Size(80, 13)
		Me.Label54.TabIndex = 41
		Me.Label54.Text = "Nomina Notas.:"
		'
		'txtnumeronomina
		'
		Me.txtnumeronomina.BackColor = System.Drawing.SystemColors.Window
		Me.txtnumeronomina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtnumeronomina.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtnumeronomina.Location = New System.Drawing.Point(276, 61)
		Me.txtnumeronomina.MaxLength = 10
		Me.txtnumeronomina.Name = "txtnumeronomina"
		Me.txtnumeronomina.Size = New System.Drawing.Size(72, 20)
		Me.txtnumeronomina.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtnumeronomina.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtnumeronomina.SyS.FormatText = Nothing
		Me.txtnumeronomina.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtnumeronomina.SyS.MaxValue = 0
		Me.txtnumeronomina.SyS.MinValue = 0
		Me.txtnumeronomina.TabIndex = 40
		Me.txtnumeronomina.Text = "0"
		'
		'Label53
		'
		Me.Label53.AutoSize = True
		Me.Label53.BackColor = System.Drawing.Color.Transparent
		Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label53.Location = New System.Drawing.Point(221, 66)
		Me.Label53.Name = "Label53"
		Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label53.Size = New System.Drawing.Size(49, 13)
		Me.Label53.TabIndex = 39
		Me.Label53.Text = "Nomina.:"
		'
		'txtnumerosoporte
		'
		Me.txtnumerosoporte.BackColor = System.Drawing.SystemColors.Window
		Me.txtnumerosoporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtnumerosoporte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtnumerosoporte.Location = New System.Drawing.Point(132, 59)
		Me.txtnumerosoporte.MaxLength = 10
		Me.txtnumerosoporte.Name = "txtnumerosoporte"
		Me.txtnumerosoporte.Size = New System.Drawing.Size(72, 20)
		Me.txtnumerosoporte.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtnumerosoporte.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtnumerosoporte.SyS.FormatText = Nothing
		Me.txtnumerosoporte.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtnumerosoporte.SyS.MaxValue = 0
		Me.txtnumerosoporte.SyS.MinValue = 0
		Me.txtnumerosoporte.TabIndex = 38
		Me.txtnumerosoporte.Text = "0"
		'
		'Label52
		'
		Me.Label52.AutoSize = True
		Me.Label52.BackColor = System.Drawing.Color.Transparent
		Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label52.Location = New System.Drawing.Point(18, 61)
		Me.Label52.Name = "Label52"
		Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label52.Size = New System.Drawing.Size(108, 13)
		Me.Label52.TabIndex = 37
		Me.Label52.Text = "Documento Soporte.:"
		'
		'txtnumerodebito
		'
		Me.txtnumerodebito.BackColor = System.Drawing.SystemColors.Window
		Me.txtnumerodebito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtnumerodebito.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtnumerodebito.Location = New System.Drawing.Point(362, 36)
		Me.txtnumerodebito.MaxLength = 10
		Me.txtnumerodebito.Name = "txtnumerodebito"
		Me.txtnumerodebito.Size = New System.Drawing.Size(161, 20)
		Me.txtnumerodebito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtnumerodebito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtnumerodebito.SyS.FormatText = Nothing
		Me.txtnumerodebito.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtnumerodebito.SyS.MaxValue = 0
		Me.txtnumerodebito.SyS.MinValue = 0
		Me.txtnumerodebito.TabIndex = 36
		Me.txtnumerodebito.Text = "0"
		'
		'txtnumerocredito
		'
		Me.txtnumerocredito.BackColor = System.Drawing.SystemColors.Window
		Me.txtnumerocredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtnumerocredito.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtnumerocredito.Location = New System.Drawing.Point(109, 31)
		Me.txtnumerocredito.MaxLength = 10
		Me.txtnumerocredito.Name = "txtnumerocredito"
		Me.txtnumerocredito.Size = New System.Drawing.Size(161, 20)
		Me.txtnumerocredito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtnumerocredito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtnumerocredito.SyS.FormatText = Nothing
		Me.txtnumerocredito.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtnumerocredito.SyS.MaxValue = 0
		Me.txtnumerocredito.SyS.MinValue = 0
		Me.txtnumerocredito.TabIndex = 35
		Me.txtnumerocredito.Text = "0"
		'
		'Label51
		'
		Me.Label51.AutoSize = True
		Me.Label51.BackColor = System.Drawing.Color.Transparent
		Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label51.Location = New System.Drawing.Point(271, 43)
		Me.Label51.Name = "Label51"
		Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label51.Size = New System.Drawing.Size(75, 13)
		Me.Label51.TabIndex = 34
		Me.Label51.Text = "Notas Debito.:"
		'
		'Label50
		'
		Me.Label50.AutoSize = True
		Me.Label50.BackColor = System.Drawing.Color.Transparent
		Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label50.Location = New System.Drawing.Point(18, 31)
		Me.Label50.Name = "Label50"
		Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label50.Size = New System.Drawing.Size(77, 13)
		Me.Label50.TabIndex = 33
		Me.Label50.Text = "Notas Credito.:"
		'
		'Label49
		'
		Me.Label49.AutoSize = True
		Me.Label49.BackColor = System.Drawing.Color.Transparent
		Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label49.Location = New System.Drawing.Point(271, 10)
		Me.Label49.Name = "Label49"
		Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label49.Size = New System.Drawing.Size(91, 13)
		Me.Label49.TabIndex = 32
		Me.Label49.Text = "Factura POS No.:"
		'
		'txtNumeroFacturae
		'
		Me.txtNumeroFacturae.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumeroFacturae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumeroFacturae.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtNumeroFacturae.Location = New System.Drawing.Point(362, 8)
		Me.txtNumeroFacturae.MaxLength = 10
		Me.txtNumeroFacturae.Name = "txtNumeroFacturae"
		Me.txtNumeroFacturae.Size = New System.Drawing.Size(161, 20)
		Me.txtNumeroFacturae.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtNumeroFacturae.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtNumeroFacturae.SyS.FormatText = Nothing
		Me.txtNumeroFacturae.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtNumeroFacturae.SyS.MaxValue = 0
		Me.txtNumeroFacturae.SyS.MinValue = 0
		Me.txtNumeroFacturae.TabIndex = 30
		Me.txtNumeroFacturae.Text = "0"
		'
		'txtNumeroFactura
		'
		Me.txtNumeroFactura.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumeroFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNumeroFactura.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.txtNumeroFactura.Location = New System.Drawing.Point(109, 8)
		Me.txtNumeroFactura.MaxLength = 10
		Me.txtNumeroFactura.Name = "txtNumeroFactura"
		Me.txtNumeroFactura.Size = New System.Drawing.Size(161, 20)
		Me.txtNumeroFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtNumeroFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtNumeroFactura.SyS.FormatText = Nothing
		Me.txtNumeroFactura.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.txtNumeroFactura.SyS.MaxValue = 0
		Me.txtNumeroFactura.SyS.MinValue = 0
		Me.txtNumeroFactura.TabIndex = 29
		Me.txtNumeroFactura.Text = "0"
		'
		'Label48
		'
		Me.Label48.AutoSize = True
		Me.Label48.BackColor = System.Drawing.Color.Transparent
		Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label48.Location = New System.Drawing.Point(18, 8)
		Me.Label48.Name = "Label48"
		Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label48.Size = New System.Drawing.Size(76, 13)
		Me.Label48.TabIndex = 28
		Me.Label48.Text = "Factura E No.:"
		'
		'GroupBox21
		'
		Me.GroupBox21.Controls.Add(Me.cboCargoElaboraFactura)
		Me.GroupBox21.Controls.Add(Me.cboTerceroElaboraFactura)
		Me.GroupBox21.Controls.Add(Me.Label45)
		Me.GroupBox21.Controls.Add(Me.Label46)
		Me.GroupBox21.Location = New System.Drawing.Point(17, 256)
		Me.GroupBox21.Name = "GroupBox21"
		Me.GroupBox21.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox21.TabIndex = 26
		Me.GroupBox21.TabStop = False
		Me.GroupBox21.Text = "Elabora Cotizacion"
		'
		'cboCargoElaboraFactura
		'
		Me.cboCargoElaboraFactura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoElaboraFactura.FormattingEnabled = True
		Me.cboCargoElaboraFactura.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoElaboraFactura.Name = "cboCargoElaboraFactura"
		Me.cboCargoElaboraFactura.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoElaboraFactura.SyS.AllowNullValue = False
		Me.cboCargoElaboraFactura.SyS.AutoTab = True
		Me.cboCargoElaboraFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoElaboraFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoElaboraFactura.TabIndex = 3
		'
		'cboTerceroElaboraFactura
		'
		Me.cboTerceroElaboraFactura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroElaboraFactura.FormattingEnabled = True
		Me.cboTerceroElaboraFactura.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroElaboraFactura.Name = "cboTerceroElaboraFactura"
		Me.cboTerceroElaboraFactura.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroElaboraFactura.SyS.AllowNullValue = False
		Me.cboTerceroElaboraFactura.SyS.AutoTab = True
		Me.cboTerceroElaboraFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroElaboraFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroElaboraFactura.TabIndex = 1
		'
		'Label45
		'
		Me.Label45.AutoSize = True
		Me.Label45.BackColor = System.Drawing.Color.Transparent
		Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label45.Location = New System.Drawing.Point(12, 52)
		Me.Label45.Name = "Label45"
		Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label45.Size = New System.Drawing.Size(38, 13)
		Me.Label45.TabIndex = 2
		Me.Label45.Text = "Cargo:"
		'
		'Label46
		'
		Me.Label46.AutoSize = True
		Me.Label46.BackColor = System.Drawing.Color.Transparent
		Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label46.Location = New System.Drawing.Point(12, 25)
		Me.Label46.Name = "Label46"
		Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label46.Size = New System.Drawing.Size(72, 13)
		Me.Label46.TabIndex = 0
		Me.Label46.Text = "Responsable:"
		'
		'GroupBox19
		'
		Me.GroupBox19.Controls.Add(Me.cboCargoPreparaFactura)
		Me.GroupBox19.Controls.Add(Me.cboTerceroPreparaFactura)
		Me.GroupBox19.Controls.Add(Me.Label41)
		Me.GroupBox19.Controls.Add(Me.Label42)
		Me.GroupBox19.Location = New System.Drawing.Point(17, 174)
		Me.GroupBox19.Name = "GroupBox19"
		Me.GroupBox19.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox19.TabIndex = 25
		Me.GroupBox19.TabStop = False
		Me.GroupBox19.Text = "Prepara Cotizacion"
		'
		'cboCargoPreparaFactura
		'
		Me.cboCargoPreparaFactura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoPreparaFactura.FormattingEnabled = True
		Me.cboCargoPreparaFactura.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoPreparaFactura.Name = "cboCargoPreparaFactura"
		Me.cboCargoPreparaFactura.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoPreparaFactura.SyS.AllowNullValue = False
		Me.cboCargoPreparaFactura.SyS.AutoTab = True
		Me.cboCargoPreparaFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoPreparaFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoPreparaFactura.TabIndex = 3
		'
		'cboTerceroPreparaFactura
		'
		Me.cboTerceroPreparaFactura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroPreparaFactura.FormattingEnabled = True
		Me.cboTerceroPreparaFactura.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroPreparaFactura.Name = "cboTerceroPreparaFactura"
		Me.cboTerceroPreparaFactura.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroPreparaFactura.SyS.AllowNullValue = False
		Me.cboTerceroPreparaFactura.SyS.AutoTab = True
		Me.cboTerceroPreparaFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroPreparaFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroPreparaFactura.TabIndex = 1
		'
		'Label41
		'
		Me.Label41.AutoSize = True
		Me.Label41.BackColor = System.Drawing.Color.Transparent
		Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label41.Location = New System.Drawing.Point(12, 52)
		Me.Label41.Name = "Label41"
		Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label41.Size = New System.Drawing.Size(38, 13)
		Me.Label41.TabIndex = 2
		Me.Label41.Text = "Cargo:"
		'
		'Label42
		'
		Me.Label42.AutoSize = True
		Me.Label42.BackColor = System.Drawing.Color.Transparent
		Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label42.Location = New System.Drawing.Point(12, 25)
		Me.Label42.Name = "Label42"
		Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label42.Size = New System.Drawing.Size(72, 13)
		Me.Label42.TabIndex = 0
		Me.Label42.Text = "Responsable:"
		'
		'GroupBox17
		'
		Me.GroupBox17.Controls.Add(Me.cboCargoCertificaFactura)
		Me.GroupBox17.Controls.Add(Me.cboTerceroCertificaFactura)
		Me.GroupBox17.Controls.Add(Me.Label37)
		Me.GroupBox17.Controls.Add(Me.Label38)
		Me.GroupBox17.Location = New System.Drawing.Point(17, 82)
		Me.GroupBox17.Name = "GroupBox17"
		Me.GroupBox17.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox17.TabIndex = 24
		Me.GroupBox17.TabStop = False
		Me.GroupBox17.Text = "Certifica Cotizacion"
		'
		'cboCargoCertificaFactura
		'
		Me.cboCargoCertificaFactura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCargoCertificaFactura.FormattingEnabled = True
		Me.cboCargoCertificaFactura.Location = New System.Drawing.Point(92, 46)
		Me.cboCargoCertificaFactura.Name = "cboCargoCertificaFactura"
		Me.cboCargoCertificaFactura.Size = New System.Drawing.Size(416, 21)
		Me.cboCargoCertificaFactura.SyS.AllowNullValue = False
		Me.cboCargoCertificaFactura.SyS.AutoTab = True
		Me.cboCargoCertificaFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboCargoCertificaFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboCargoCertificaFactura.TabIndex = 3
		'
		'cboTerceroCertificaFactura
		'
		Me.cboTerceroCertificaFactura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTerceroCertificaFactura.FormattingEnabled = True
		Me.cboTerceroCertificaFactura.Location = New System.Drawing.Point(92, 20)
		Me.cboTerceroCertificaFactura.Name = "cboTerceroCertificaFactura"
		Me.cboTerceroCertificaFactura.Size = New System.Drawing.Size(416, 21)
		Me.cboTerceroCertificaFactura.SyS.AllowNullValue = False
		Me.cboTerceroCertificaFactura.SyS.AutoTab = True
		Me.cboTerceroCertificaFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.cboTerceroCertificaFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.cboTerceroCertificaFactura.TabIndex = 1
		'
		'Label37
		'
		Me.Label37.AutoSize = True
		Me.Label37.BackColor = System.Drawing.Color.Transparent
		Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label37.Location = New System.Drawing.Point(12, 52)
		Me.Label37.Name = "Label37"
		Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label37.Size = New System.Drawing.Size(38, 13)
		Me.Label37.TabIndex = 2
		Me.Label37.Text = "Cargo:"
		'
		'Label38
		'
		Me.Label38.AutoSize = True
		Me.Label38.BackColor = System.Drawing.Color.Transparent
		Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label38.Location = New System.Drawing.Point(12, 25)
		Me.Label38.Name = "Label38"
		Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label38.Size = New System.Drawing.Size(72, 13)
		Me.Label38.TabIndex = 0
		Me.Label38.Text = "Responsable:"
		'
		'GroupBox10
		'
		Me.GroupBox10.Controls.Add(Me.SySComboBox1)
		Me.GroupBox10.Controls.Add(Me.SySComboBox2)
		Me.GroupBox10.Controls.Add(Me.Label21)
		Me.GroupBox10.Controls.Add(Me.Label22)
		Me.GroupBox10.Location = New System.Drawing.Point(7, 200)
		Me.GroupBox10.Name = "GroupBox10"
		Me.GroupBox10.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox10.TabIndex = 24
		Me.GroupBox10.TabStop = False
		Me.GroupBox10.Text = "Elabora orden de egreso"
		'
		'SySComboBox1
		'
		Me.SySComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.SySComboBox1.FormattingEnabled = True
		Me.SySComboBox1.Location = New System.Drawing.Point(92, 46)
		Me.SySComboBox1.Name = "SySComboBox1"
		Me.SySComboBox1.Size = New System.Drawing.Size(416, 21)
		Me.SySComboBox1.SyS.AllowNullValue = False
		Me.SySComboBox1.SyS.AutoTab = True
		Me.SySComboBox1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.SySComboBox1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.SySComboBox1.TabIndex = 3
		'
		'SySComboBox2
		'
		Me.SySComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.SySComboBox2.FormattingEnabled = True
		Me.SySComboBox2.Location = New System.Drawing.Point(92, 20)
		Me.SySComboBox2.Name = "SySComboBox2"
		Me.SySComboBox2.Size = New System.Drawing.Size(416, 21)
		Me.SySComboBox2.SyS.AllowNullValue = False
		Me.SySComboBox2.SyS.AutoTab = True
		Me.SySComboBox2.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.SySComboBox2.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.SySComboBox2.TabIndex = 1
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(12, 52)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(38, 13)
		Me.Label21.TabIndex = 2
		Me.Label21.Text = "Cargo:"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.Color.Transparent
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(12, 25)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(72, 13)
		Me.Label22.TabIndex = 0
		Me.Label22.Text = "Responsable:"
		'
		'GroupBox11
		'
		Me.GroupBox11.Controls.Add(Me.SySComboBox3)
		Me.GroupBox11.Controls.Add(Me.SySComboBox4)
		Me.GroupBox11.Controls.Add(Me.Label23)
		Me.GroupBox11.Controls.Add(Me.Label24)
		Me.GroupBox11.Location = New System.Drawing.Point(7, 118)
		Me.GroupBox11.Name = "GroupBox11"
		Me.GroupBox11.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox11.TabIndex = 23
		Me.GroupBox11.TabStop = False
		Me.GroupBox11.Text = "Prepara orden de egreso"
		'
		'SySComboBox3
		'
		Me.SySComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.SySComboBox3.FormattingEnabled = True
		Me.SySComboBox3.Location = New System.Drawing.Point(92, 46)
		Me.SySComboBox3.Name = "SySComboBox3"
		Me.SySComboBox3.Size = New System.Drawing.Size(416, 21)
		Me.SySComboBox3.SyS.AllowNullValue = False
		Me.SySComboBox3.SyS.AutoTab = True
		Me.SySComboBox3.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.SySComboBox3.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.SySComboBox3.TabIndex = 3
		'
		'SySComboBox4
		'
		Me.SySComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.SySComboBox4.FormattingEnabled = True
		Me.SySComboBox4.Location = New System.Drawing.Point(92, 20)
		Me.SySComboBox4.Name = "SySComboBox4"
		Me.SySComboBox4.Size = New System.Drawing.Size(416, 21)
		Me.SySComboBox4.SyS.AllowNullValue = False
		Me.SySComboBox4.SyS.AutoTab = True
		Me.SySComboBox4.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.SySComboBox4.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.SySComboBox4.TabIndex = 1
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.BackColor = System.Drawing.Color.Transparent
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(12, 52)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(38, 13)
		Me.Label23.TabIndex = 2
		Me.Label23.Text = "Cargo:"
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.BackColor = System.Drawing.Color.Transparent
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(12, 25)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(72, 13)
		Me.Label24.TabIndex = 0
		Me.Label24.Text = "Responsable:"
		'
		'GroupBox12
		'
		Me.GroupBox12.Controls.Add(Me.SySComboBox5)
		Me.GroupBox12.Controls.Add(Me.SySComboBox6)
		Me.GroupBox12.Controls.Add(Me.Label25)
		Me.GroupBox12.Controls.Add(Me.Label26)
		Me.GroupBox12.Location = New System.Drawing.Point(7, 35)
		Me.GroupBox12.Name = "GroupBox12"
		Me.GroupBox12.Size = New System.Drawing.Size(519, 76)
		Me.GroupBox12.TabIndex = 22
		Me.GroupBox12.TabStop = False
		Me.GroupBox12.Text = "Certifica orden de egreso"
		'
		'SySComboBox5
		'
		Me.SySComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.SySComboBox5.FormattingEnabled = True
		Me.SySComboBox5.Location = New System.Drawing.Point(92, 46)
		Me.SySComboBox5.Name = "SySComboBox5"
		Me.SySComboBox5.Size = New System.Drawing.Size(416, 21)
		Me.SySComboBox5.SyS.AllowNullValue = False
		Me.SySComboBox5.SyS.AutoTab = True
		Me.SySComboBox5.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.SySComboBox5.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.SySComboBox5.TabIndex = 3
		'
		'SySComboBox6
		'
		Me.SySComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.SySComboBox6.FormattingEnabled = True
		Me.SySComboBox6.Location = New System.Drawing.Point(92, 20)
		Me.SySComboBox6.Name = "SySComboBox6"
		Me.SySComboBox6.Size = New System.Drawing.Size(416, 21)
		Me.SySComboBox6.SyS.AllowNullValue = False
		Me.SySComboBox6.SyS.AutoTab = True
		Me.SySComboBox6.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.SySComboBox6.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.SySComboBox6.TabIndex = 1
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(12, 52)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(38, 13)
		Me.Label25.TabIndex = 2
		Me.Label25.Text = "Cargo:"
		'
		'Label26
		'
		Me.Label26.AutoSize = True
		Me.Label26.BackColor = System.Drawing.Color.Transparent
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(12, 25)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(72, 13)
		Me.Label26.TabIndex = 0
		Me.Label26.Text = "Responsable:"
		'
		'SySTextBox1
		'
		Me.SySTextBox1.BackColor = System.Drawing.SystemColors.Window
		Me.SySTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SySTextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.SySTextBox1.Location = New System.Drawing.Point(99, 9)
		Me.SySTextBox1.MaxLength = 10
		Me.SySTextBox1.Name = "SySTextBox1"
		Me.SySTextBox1.Size = New System.Drawing.Size(308, 20)
		Me.SySTextBox1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.SySTextBox1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.SySTextBox1.SyS.FormatText = Nothing
		Me.SySTextBox1.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Entero
		Me.SySTextBox1.SyS.MaxValue = 0
		Me.SySTextBox1.SyS.MinValue = 0
		Me.SySTextBox1.TabIndex = 21
		Me.SySTextBox1.Text = "0"
		'
		'Label27
		'
		Me.Label27.AutoSize = True
		Me.Label27.BackColor = System.Drawing.Color.Transparent
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label27.Location = New System.Drawing.Point(11, 12)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(77, 13)
		Me.Label27.TabIndex = 20
		Me.Label27.Text = "O. Egreso No.:"
		'
		'TabPage1
		'
		Me.TabPage1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.TabPage1.Controls.Add(Me.GroupBox23)
		Me.TabPage1.Controls.Add(Me.GroupBox22)
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(532, 335)
		Me.TabPage1.TabIndex = 7
		Me.TabPage1.Text = "Cuentas Contables"
		'
		'GroupBox22
		'
		Me.GroupBox22.Controls.Add(Me.btnSeleccionarCodigoICA)
		Me.GroupBox22.Controls.Add(Me.txtCuentaICA)
		Me.GroupBox22.Controls.Add(Me.txtCodigoICA)
		Me.GroupBox22.Controls.Add(Me.Label55)
		Me.GroupBox22.Controls.Add(Me.txtCodigoIVA)
		Me.GroupBox22.Controls.Add(Me.btnSeleccionarCodigoIVA)
		Me.GroupBox22.Controls.Add(Me.txtCuentaIVA)
		Me.GroupBox22.Controls.Add(Me.Label56)
		Me.GroupBox22.Controls.Add(Me.txtCodigoCredito)
		Me.GroupBox22.Controls.Add(Me.txtCodigoDebito)
		Me.GroupBox22.Controls.Add(Me.btnSeleccionarCodigoCredito)
		Me.GroupBox22.Controls.Add(Me.txtCuentaCredito)
		Me.GroupBox22.Controls.Add(Me.Label57)
		Me.GroupBox22.Controls.Add(Me.btnSeleccionarCodigoDebito)
		Me.GroupBox22.Controls.Add(Me.txtCuentaDebito)
		Me.GroupBox22.Controls.Add(Me.Label58)
		Me.GroupBox22.Location = New System.Drawing.Point(6, 7)
		Me.GroupBox22.Name = "GroupBox22"
		Me.GroupBox22.Size = New System.Drawing.Size(500, 126)
		Me.GroupBox22.TabIndex = 5
		Me.GroupBox22.TabStop = False
		Me.GroupBox22.Text = "Enlace contabilidad Ingreso"
		'
		'btnSeleccionarCodigoICA
		'
		Me.btnSeleccionarCodigoICA.BackColor = System.Drawing.Color.Transparent
		Me.btnSeleccionarCodigoICA.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnSeleccionarCodigoICA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnSeleccionarCodigoICA.Location = New System.Drawing.Point(175, 100)
		Me.btnSeleccionarCodigoICA.Name = "btnSeleccionarCodigoICA"
		Me.btnSeleccionarCodigoICA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnSeleccionarCodigoICA.Size = New System.Drawing.Size(28, 26)
		Me.btnSeleccionarCodigoICA.TabIndex = 28
		Me.btnSeleccionarCodigoICA.Text = "..."
		Me.btnSeleccionarCodigoICA.UseVisualStyleBackColor = False
		'
		'txtCuentaICA
		'
		Me.txtCuentaICA.AcceptsReturn = True
		Me.txtCuentaICA.BackColor = System.Drawing.SystemColors.Control
		Me.txtCuentaICA.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCuentaICA.Enabled = False
		Me.txtCuentaICA.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCuentaICA.Location = New System.Drawing.Point(206, 104)
		Me.txtCuentaICA.Name = "txtCuentaICA"
		Me.txtCuentaICA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCuentaICA.Size = New System.Drawing.Size(277, 20)
		Me.txtCuentaICA.TabIndex = 27
		'
		'txtCodigoICA
		'
		Me.txtCodigoICA.BackColor = System.Drawing.SystemColors.Control
		Me.txtCodigoICA.Location = New System.Drawing.Point(76, 102)
		Me.txtCodigoICA.MaxLength = 20
		Me.txtCodigoICA.Name = "txtCodigoICA"
		Me.txtCodigoICA.Size = New System.Drawing.Size(95, 20)
		Me.txtCodigoICA.SyS.AutoTab = False
		Me.txtCodigoICA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtCodigoICA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtCodigoICA.SyS.FormatText = Nothing
		Me.txtCodigoICA.SyS.MaxValue = 0
		Me.txtCodigoICA.SyS.MinValue = 0
		Me.txtCodigoICA.TabIndex = 26
		Me.txtCodigoICA.Text = "236805"
		'
		'Label55
		'
		Me.Label55.AutoSize = True
		Me.Label55.BackColor = System.Drawing.SystemColors.Control
		Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label55.Location = New System.Drawing.Point(9, 102)
		Me.Label55.Name = "Label55"
		Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label55.Size = New System.Drawing.Size(27, 13)
		Me.Label55.TabIndex = 25
		Me.Label55.Text = "ICA:"
		'
		'txtCodigoIVA
		'
		Me.txtCodigoIVA.BackColor = System.Drawing.SystemColors.Control
		Me.txtCodigoIVA.Location = New System.Drawing.Point(76, 73)
		Me.txtCodigoIVA.MaxLength = 20
		Me.txtCodigoIVA.Name = "txtCodigoIVA"
		Me.txtCodigoIVA.Size = New System.Drawing.Size(95, 20)
		Me.txtCodigoIVA.SyS.AutoTab = False
		Me.txtCodigoIVA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtCodigoIVA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtCodigoIVA.SyS.FormatText = Nothing
		Me.txtCodigoIVA.SyS.MaxValue = 0
		Me.txtCodigoIVA.SyS.MinValue = 0
		Me.txtCodigoIVA.TabIndex = 10
		Me.txtCodigoIVA.Text = "240801"
		'
		'btnSeleccionarCodigoIVA
		'
		Me.btnSeleccionarCodigoIVA.BackColor = System.Drawing.Color.Transparent
		Me.btnSeleccionarCodigoIVA.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnSeleccionarCodigoIVA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnSeleccionarCodigoIVA.Location = New System.Drawing.Point(175, 72)
		Me.btnSeleccionarCodigoIVA.Name = "btnSeleccionarCodigoIVA"
		Me.btnSeleccionarCodigoIVA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnSeleccionarCodigoIVA.Size = New System.Drawing.Size(28, 26)
		Me.btnSeleccionarCodigoIVA.TabIndex = 11
		Me.btnSeleccionarCodigoIVA.Text = "..."
		Me.btnSeleccionarCodigoIVA.UseVisualStyleBackColor = False
		'
		'txtCuentaIVA
		'
		Me.txtCuentaIVA.AcceptsReturn = True
		Me.txtCuentaIVA.BackColor = System.Drawing.SystemColors.Control
		Me.txtCuentaIVA.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCuentaIVA.Enabled = False
		Me.txtCuentaIVA.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCuentaIVA.Location = New System.Drawing.Point(206, 73)
		Me.txtCuentaIVA.Name = "txtCuentaIVA"
		Me.txtCuentaIVA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCuentaIVA.Size = New System.Drawing.Size(277, 20)
		Me.txtCuentaIVA.TabIndex = 12
		'
		'Label56
		'
		Me.Label56.AutoSize = True
		Me.Label56.BackColor = System.Drawing.SystemColors.Control
		Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label56.Location = New System.Drawing.Point(9, 77)
		Me.Label56.Name = "Label56"
		Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label56.Size = New System.Drawing.Size(27, 13)
		Me.Label56.TabIndex = 9
		Me.Label56.Text = "IVA:"
		'
		'txtCodigoCredito
		'
		Me.txtCodigoCredito.BackColor = System.Drawing.SystemColors.Control
		Me.txtCodigoCredito.Location = New System.Drawing.Point(76, 48)
		Me.txtCodigoCredito.MaxLength = 20
		Me.txtCodigoCredito.Name = "txtCodigoCredito"
		Me.txtCodigoCredito.Size = New System.Drawing.Size(95, 20)
		Me.txtCodigoCredito.SyS.AutoTab = False
		Me.txtCodigoCredito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtCodigoCredito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtCodigoCredito.SyS.FormatText = Nothing
		Me.txtCodigoCredito.SyS.MaxValue = 0
		Me.txtCodigoCredito.SyS.MinValue = 0
		Me.txtCodigoCredito.TabIndex = 5
		Me.txtCodigoCredito.Text = "220598"
		'
		'txtCodigoDebito
		'
		Me.txtCodigoDebito.AutoCompleteCustomSource.AddRange(New String() {"14350101"})
		Me.txtCodigoDebito.BackColor = System.Drawing.SystemColors.Control
		Me.txtCodigoDebito.Location = New System.Drawing.Point(76, 21)
		Me.txtCodigoDebito.MaxLength = 20
		Me.txtCodigoDebito.Name = "txtCodigoDebito"
		Me.txtCodigoDebito.Size = New System.Drawing.Size(95, 20)
		Me.txtCodigoDebito.SyS.AutoTab = False
		Me.txtCodigoDebito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtCodigoDebito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtCodigoDebito.SyS.FormatText = Nothing
		Me.txtCodigoDebito.SyS.MaxValue = 0
		Me.txtCodigoDebito.SyS.MinValue = 0
		Me.txtCodigoDebito.TabIndex = 1
		Me.txtCodigoDebito.Text = "14350101"
		'
		'btnSeleccionarCodigoCredito
		'
		Me.btnSeleccionarCodigoCredito.BackColor = System.Drawing.Color.Transparent
		Me.btnSeleccionarCodigoCredito.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnSeleccionarCodigoCredito.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnSeleccionarCodigoCredito.Location = New System.Drawing.Point(175, 47)
		Me.btnSeleccionarCodigoCredito.Name = "btnSeleccionarCodigoCredito"
		Me.btnSeleccionarCodigoCredito.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnSeleccionarCodigoCredito.Size = New System.Drawing.Size(28, 26)
		Me.btnSeleccionarCodigoCredito.TabIndex = 6
		Me.btnSeleccionarCodigoCredito.Text = "..."
		Me.btnSeleccionarCodigoCredito.UseVisualStyleBackColor = False
		'
		'txtCuentaCredito
		'
		Me.txtCuentaCredito.AcceptsReturn = True
		Me.txtCuentaCredito.BackColor = System.Drawing.SystemColors.Control
		Me.txtCuentaCredito.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCuentaCredito.Enabled = False
		Me.txtCuentaCredito.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCuentaCredito.Location = New System.Drawing.Point(206, 48)
		Me.txtCuentaCredito.Name = "txtCuentaCredito"
		Me.txtCuentaCredito.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCuentaCredito.Size = New System.Drawing.Size(277, 20)
		Me.txtCuentaCredito.TabIndex = 7
		'
		'Label57
		'
		Me.Label57.AutoSize = True
		Me.Label57.BackColor = System.Drawing.SystemColors.Control
		Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label57.Location = New System.Drawing.Point(9, 52)
		Me.Label57.Name = "Label57"
		Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label57.Size = New System.Drawing.Size(56, 13)
		Me.Label57.TabIndex = 4
		Me.Label57.Text = "C. Crédito:"
		'
		'btnSeleccionarCodigoDebito
		'
		Me.btnSeleccionarCodigoDebito.BackColor = System.Drawing.Color.Transparent
		Me.btnSeleccionarCodigoDebito.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnSeleccionarCodigoDebito.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnSeleccionarCodigoDebito.Location = New System.Drawing.Point(175, 19)
		Me.btnSeleccionarCodigoDebito.Name = "btnSeleccionarCodigoDebito"
		Me.btnSeleccionarCodigoDebito.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnSeleccionarCodigoDebito.Size = New System.Drawing.Size(28, 26)
		Me.btnSeleccionarCodigoDebito.TabIndex = 2
		Me.btnSeleccionarCodigoDebito.Text = "..."
		Me.btnSeleccionarCodigoDebito.UseVisualStyleBackColor = False
		'
		'txtCuentaDebito
		'
		Me.txtCuentaDebito.AcceptsReturn = True
		Me.txtCuentaDebito.BackColor = System.Drawing.SystemColors.Control
		Me.txtCuentaDebito.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCuentaDebito.Enabled = False
		Me.txtCuentaDebito.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCuentaDebito.Location = New System.Drawing.Point(206, 21)
		Me.txtCuentaDebito.Name = "txtCuentaDebito"
		Me.txtCuentaDebito.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCuentaDebito.Size = New System.Drawing.Size(277, 20)
		Me.txtCuentaDebito.TabIndex = 3
		'
		'Label58
		'
		Me.Label58.AutoSize = True
		Me.Label58.BackColor = System.Drawing.SystemColors.Control
		Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label58.Location = New System.Drawing.Point(9, 25)
		Me.Label58.Name = "Label58"
		Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label58.Size = New System.Drawing.Size(54, 13)
		Me.Label58.TabIndex = 0
		Me.Label58.Text = "C. Debito:"
		'
		'GroupBox23
		'
		Me.GroupBox23.Controls.Add(Me.Label59)
		Me.GroupBox23.Controls.Add(Me.txtCuentaICA1)
		Me.GroupBox23.Controls.Add(Me.Button1)
		Me.GroupBox23.Controls.Add(Me.txtCodigoICA1)
		Me.GroupBox23.Controls.Add(Me.Label60)
		Me.GroupBox23.Controls.Add(Me.Label61)
		Me.GroupBox23.Controls.Add(Me.txtcuentadescuentos)
		Me.GroupBox23.Controls.Add(Me.txtcuentacosto)
		Me.GroupBox23.Controls.Add(Me.btnSeleccionarCodigodescuentos)
		Me.GroupBox23.Controls.Add(Me.btnSeleccionarCodigocosto)
		Me.GroupBox23.Controls.Add(Me.txtcodigodescuentos)
		Me.GroupBox23.Controls.Add(Me.txtcodigocosto)
		Me.GroupBox23.Controls.Add(Me.txtCodigoIVA1)
		Me.GroupBox23.Controls.Add(Me.Button2)
		Me.GroupBox23.Controls.Add(Me.txtCuentaIVA1)
		Me.GroupBox23.Controls.Add(Me.Label62)
		Me.GroupBox23.Controls.Add(Me.txtCodigoCredito1)
		Me.GroupBox23.Controls.Add(Me.txtCodigoDebito1)
		Me.GroupBox23.Controls.Add(Me.Button3)
		Me.GroupBox23.Controls.Add(Me.txtCuentaCredito1)
		Me.GroupBox23.Controls.Add(Me.Label63)
		Me.GroupBox23.Controls.Add(Me.Button4)
		Me.GroupBox23.Controls.Add(Me.txtCuentaDebito1)
		Me.GroupBox23.Controls.Add(Me.Label64)
		Me.GroupBox23.Location = New System.Drawing.Point(6, 137)
		Me.GroupBox23.Name = "GroupBox23"
		Me.GroupBox23.Size = New System.Drawing.Size(500, 192)
		Me.GroupBox23.TabIndex = 6
		Me.GroupBox23.TabStop = False
		Me.GroupBox23.Text = "Enlace contabilidad Egreso"
		'
		'Label59
		'
		Me.Label59.AutoSize = True
		Me.Label59.BackColor = System.Drawing.SystemColors.Control
		Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label59.Location = New System.Drawing.Point(9, 110)
		Me.Label59.Name = "Label59"
		Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label59.Size = New System.Drawing.Size(27, 13)
		Me.Label59.TabIndex = 42
		Me.Label59.Text = "ICA:"
		'
		'txtCuentaICA1
		'
		Me.txtCuentaICA1.AcceptsReturn = True
		Me.txtCuentaICA1.BackColor = System.Drawing.SystemColors.Control
		Me.txtCuentaICA1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCuentaICA1.Enabled = False
		Me.txtCuentaICA1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCuentaICA1.Location = New System.Drawing.Point(211, 107)
		Me.txtCuentaICA1.Name = "txtCuentaICA1"
		Me.txtCuentaICA1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCuentaICA1.Size = New System.Drawing.Size(285, 20)
		Me.txtCuentaICA1.TabIndex = 41
		'
		'Button1
		'
		Me.Button1.BackColor = System.Drawing.Color.Transparent
		Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button1.Location = New System.Drawing.Point(177, 103)
		Me.Button1.Name = "Button1"
		Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button1.Size = New System.Drawing.Size(28, 26)
		Me.Button1.TabIndex = 40
		Me.Button1.Text = "..."
		Me.Button1.UseVisualStyleBackColor = False
		'
		'txtCodigoICA1
		'
		Me.txtCodigoICA1.BackColor = System.Drawing.SystemColors.Control
		Me.txtCodigoICA1.Location = New System.Drawing.Point(76, 105)
		Me.txtCodigoICA1.MaxLength = 20
		Me.txtCodigoICA1.Name = "txtCodigoICA1"
		Me.txtCodigoICA1.Size = New System.Drawing.Size(97, 20)
		Me.txtCodigoICA1.SyS.AutoTab = False
		Me.txtCodigoICA1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtCodigoICA1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtCodigoICA1.SyS.FormatText = Nothing
		Me.txtCodigoICA1.SyS.MaxValue = 0
		Me.txtCodigoICA1.SyS.MinValue = 0
		Me.txtCodigoICA1.TabIndex = 39
		Me.txtCodigoICA1.Text = "236805"
		'
		'Label60
		'
		Me.Label60.AutoSize = True
		Me.Label60.BackColor = System.Drawing.SystemColors.Control
		Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label60.Location = New System.Drawing.Point(3, 170)
		Me.Label60.Name = "Label60"
		Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label60.Size = New System.Drawing.Size(72, 13)
		Me.Label60.TabIndex = 20
		Me.Label60.Text = "C Descuento:"
		'
		'Label61
		'
		Me.Label61.AutoSize = True
		Me.Label61.BackColor = System.Drawing.SystemColors.Control
		Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label61.Location = New System.Drawing.Point(9, 138)
		Me.Label61.Name = "Label61"
		Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label61.Size = New System.Drawing.Size(47, 13)
		Me.Label61.TabIndex = 19
		Me.Label61.Text = "C Costo:"
		'
		'txtcuentadescuentos
		'
		Me.txtcuentadescuentos.AcceptsReturn = True
		Me.txtcuentadescuentos.BackColor = System.Drawing.SystemColors.Control
		Me.txtcuentadescuentos.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtcuentadescuentos.Enabled = False
		Me.txtcuentadescuentos.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtcuentadescuentos.Location = New System.Drawing.Point(208, 167)
		Me.txtcuentadescuentos.Name = "txtcuentadescuentos"
		Me.txtcuentadescuentos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtcuentadescuentos.Size = New System.Drawing.Size(285, 20)
		Me.txtcuentadescuentos.TabIndex = 18
		'
		'txtcuentacosto
		'
		Me.txtcuentacosto.AcceptsReturn = True
		Me.txtcuentacosto.BackColor = System.Drawing.SystemColors.Control
		Me.txtcuentacosto.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtcuentacosto.Enabled = False
		Me.txtcuentacosto.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtcuentacosto.Location = New System.Drawing.Point(208, 137)
		Me.txtcuentacosto.Name = "txtcuentacosto"
		Me.txtcuentacosto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtcuentacosto.Size = New System.Drawing.Size(285, 20)
		Me.txtcuentacosto.TabIndex = 17
		'
		'btnSeleccionarCodigodescuentos
		'
		Me.btnSeleccionarCodigodescuentos.BackColor = System.Drawing.Color.Transparent
		Me.btnSeleccionarCodigodescuentos.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnSeleccionarCodigodescuentos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnSeleccionarCodigodescuentos.Location = New System.Drawing.Point(177, 163)
		Me.btnSeleccionarCodigodescuentos.Name = "btnSeleccionarCodigodescuentos"
		Me.btnSeleccionarCodigodescuentos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnSeleccionarCodigodescuentos.Size = New System.Drawing.Size(28, 26)
		Me.btnSeleccionarCodigodescuentos.TabIndex = 16
		Me.btnSeleccionarCodigodescuentos.Text = "..."
		Me.btnSeleccionarCodigodescuentos.UseVisualStyleBackColor = False
		'
		'btnSeleccionarCodigocosto
		'
		Me.btnSeleccionarCodigocosto.BackColor = System.Drawing.Color.Transparent
		Me.btnSeleccionarCodigocosto.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnSeleccionarCodigocosto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnSeleccionarCodigocosto.Location = New System.Drawing.Point(177, 131)
		Me.btnSeleccionarCodigocosto.Name = "btnSeleccionarCodigocosto"
		Me.btnSeleccionarCodigocosto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnSeleccionarCodigocosto.Size = New System.Drawing.Size(28, 26)
		Me.btnSeleccionarCodigocosto.TabIndex = 15
		Me.btnSeleccionarCodigocosto.Text = "..."
		Me.btnSeleccionarCodigocosto.UseVisualStyleBackColor = False
		'
		'txtcodigodescuentos
		'
		Me.txtcodigodescuentos.BackColor = System.Drawing.SystemColors.Control
		Me.txtcodigodescuentos.Location = New System.Drawing.Point(76, 167)
		Me.txtcodigodescuentos.MaxLength = 20
		Me.txtcodigodescuentos.Name = "txtcodigodescuentos"
		Me.txtcodigodescuentos.Size = New System.Drawing.Size(97, 20)
		Me.txtcodigodescuentos.SyS.AutoTab = False
		Me.txtcodigodescuentos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtcodigodescuentos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtcodigodescuentos.SyS.FormatText = Nothing
		Me.txtcodigodescuentos.SyS.MaxValue = 0
		Me.txtcodigodescuentos.SyS.MinValue = 0
		Me.txtcodigodescuentos.TabIndex = 14
		Me.txtcodigodescuentos.Text = "530535"
		'
		'txtcodigocosto
		'
		Me.txtcodigocosto.BackColor = System.Drawing.SystemColors.Control
		Me.txtcodigocosto.Location = New System.Drawing.Point(76, 135)
		Me.txtcodigocosto.MaxLength = 20
		Me.txtcodigocosto.Name = "txtcodigocosto"
		Me.txtcodigocosto.Size = New System.Drawing.Size(97, 20)
		Me.txtcodigocosto.SyS.AutoTab = False
		Me.txtcodigocosto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtcodigocosto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtcodigocosto.SyS.FormatText = Nothing
		Me.txtcodigocosto.SyS.MaxValue = 0
		Me.txtcodigocosto.SyS.MinValue = 0
		Me.txtcodigocosto.TabIndex = 13
		Me.txtcodigocosto.Text = "613514"
		'
		'txtCodigoIVA1
		'
		Me.txtCodigoIVA1.BackColor = System.Drawing.SystemColors.Control
		Me.txtCodigoIVA1.Location = New System.Drawing.Point(76, 76)
		Me.txtCodigoIVA1.MaxLength = 20
		Me.txtCodigoIVA1.Name = "txtCodigoIVA1"
		Me.txtCodigoIVA1.Size = New System.Drawing.Size(97, 20)
		Me.txtCodigoIVA1.SyS.AutoTab = False
		Me.txtCodigoIVA1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtCodigoIVA1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtCodigoIVA1.SyS.FormatText = Nothing
		Me.txtCodigoIVA1.SyS.MaxValue = 0
		Me.txtCodigoIVA1.SyS.MinValue = 0
		Me.txtCodigoIVA1.TabIndex = 9
		Me.txtCodigoIVA1.Text = "240801"
		'
		'Button2
		'
		Me.Button2.BackColor = System.Drawing.Color.Transparent
		Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button2.Location = New System.Drawing.Point(177, 76)
		Me.Button2.Name = "Button2"
		Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button2.Size = New System.Drawing.Size(28, 26)
		Me.Button2.TabIndex = 10
		Me.Button2.Text = "..."
		Me.Button2.UseVisualStyleBackColor = False
		'
		'txtCuentaIVA1
		'
		Me.txtCuentaIVA1.AcceptsReturn = True
		Me.txtCuentaIVA1.BackColor = System.Drawing.SystemColors.Control
		Me.txtCuentaIVA1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCuentaIVA1.Enabled = False
		Me.txtCuentaIVA1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCuentaIVA1.Location = New System.Drawing.Point(208, 76)
		Me.txtCuentaIVA1.Name = "txtCuentaIVA1"
		Me.txtCuentaIVA1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCuentaIVA1.Size = New System.Drawing.Size(285, 20)
		Me.txtCuentaIVA1.TabIndex = 11
		'
		'Label62
		'
		Me.Label62.AutoSize = True
		Me.Label62.BackColor = System.Drawing.SystemColors.Control
		Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label62.Location = New System.Drawing.Point(9, 80)
		Me.Label62.Name = "Label62"
		Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label62.Size = New System.Drawing.Size(27, 13)
		Me.Label62.TabIndex = 8
		Me.Label62.Text = "IVA:"
		'
		'txtCodigoCredito1
		'
		Me.txtCodigoCredito1.BackColor = System.Drawing.SystemColors.Control
		Me.txtCodigoCredito1.Location = New System.Drawing.Point(76, 48)
		Me.txtCodigoCredito1.MaxLength = 20
		Me.txtCodigoCredito1.Name = "txtCodigoCredito1"
		Me.txtCodigoCredito1.Size = New System.Drawing.Size(97, 20)
		Me.txtCodigoCredito1.SyS.AutoTab = False
		Me.txtCodigoCredito1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtCodigoCredito1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtCodigoCredito1.SyS.FormatText = Nothing
		Me.txtCodigoCredito1.SyS.MaxValue = 0
		Me.txtCodigoCredito1.SyS.MinValue = 0
		Me.txtCodigoCredito1.TabIndex = 5
		Me.txtCodigoCredito1.Text = "413514"
		'
		'txtCodigoDebito1
		'
		Me.txtCodigoDebito1.BackColor = System.Drawing.SystemColors.Control
		Me.txtCodigoDebito1.Location = New System.Drawing.Point(76, 21)
		Me.txtCodigoDebito1.MaxLength = 20
		Me.txtCodigoDebito1.Name = "txtCodigoDebito1"
		Me.txtCodigoDebito1.Size = New System.Drawing.Size(97, 20)
		Me.txtCodigoDebito1.SyS.AutoTab = False
		Me.txtCodigoDebito1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
		Me.txtCodigoDebito1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
		Me.txtCodigoDebito1.SyS.FormatText = Nothing
		Me.txtCodigoDebito1.SyS.MaxValue = 0
		Me.txtCodigoDebito1.SyS.MinValue = 0
		Me.txtCodigoDebito1.TabIndex = 1
		Me.txtCodigoDebito1.Text = "110505"
		'
		'Button3
		'
		Me.Button3.BackColor = System.Drawing.Color.Transparent
		Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button3.Location = New System.Drawing.Point(177, 47)
		Me.Button3.Name = "Button3"
		Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button3.Size = New System.Drawing.Size(28, 26)
		Me.Button3.TabIndex = 6
		Me.Button3.Text = "..."
		Me.Button3.UseVisualStyleBackColor = False
		'
		'txtCuentaCredito1
		'
		Me.txtCuentaCredito1.AcceptsReturn = True
		Me.txtCuentaCredito1.BackColor = System.Drawing.SystemColors.Control
		Me.txtCuentaCredito1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCuentaCredito1.Enabled = False
		Me.txtCuentaCredito1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCuentaCredito1.Location = New System.Drawing.Point(208, 48)
		Me.txtCuentaCredito1.Name = "txtCuentaCredito1"
		Me.txtCuentaCredito1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCuentaCredito1.Size = New System.Drawing.Size(285, 20)
		Me.txtCuentaCredito1.TabIndex = 7
		'
		'Label63
		'
		Me.Label63.AutoSize = True
		Me.Label63.BackColor = System.Drawing.SystemColors.Control
		Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label63.Location = New System.Drawing.Point(9, 52)
		Me.Label63.Name = "Label63"
		Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label63.Size = New System.Drawing.Size(56, 13)
		Me.Label63.TabIndex = 4
		Me.Label63.Text = "C. Crédito:"
		'
		'Button4
		'
		Me.Button4.BackColor = System.Drawing.Color.Transparent
		Me.Button4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button4.Location = New System.Drawing.Point(177, 19)
		Me.Button4.Name = "Button4"
		Me.Button4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button4.Size = New System.Drawing.Size(28, 26)
		Me.Button4.TabIndex = 2
		Me.Button4.Text = "..."
		Me.Button4.UseVisualStyleBackColor = False
		'
		'txtCuentaDebito1
		'
		Me.txtCuentaDebito1.AcceptsReturn = True
		Me.txtCuentaDebito1.BackColor = System.Drawing.SystemColors.Control
		Me.txtCuentaDebito1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCuentaDebito1.Enabled = False
		Me.txtCuentaDebito1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCuentaDebito1.Location = New System.Drawing.Point(208, 21)
		Me.txtCuentaDebito1.Name = "txtCuentaDebito1"
		Me.txtCuentaDebito1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCuentaDebito1.Size = New System.Drawing.Size(285, 20)
		Me.txtCuentaDebito1.TabIndex = 3
		'
		'Label64
		'
		Me.Label64.AutoSize = True
		Me.Label64.BackColor = System.Drawing.SystemColors.Control
		Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label64.Location = New System.Drawing.Point(9, 25)
		Me.Label64.Name = "Label64"
		Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label64.Size = New System.Drawing.Size(54, 13)
		Me.Label64.TabIndex = 0
		Me.Label64.Text = "C. Debito:"
		'
		'frmDatosGenerales
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.CancelButton = Me.btnCancelar
		Me.ClientSize = New System.Drawing.Size(555, 411)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.btnCancelar)
		Me.Controls.Add(Me.btnAceptar)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDatosGenerales"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Datos generales"
		Me.TabControl1.ResumeLayout(False)
		Me.Compra.ResumeLayout(False)
		Me.Compra.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.Ingreso.ResumeLayout(False)
		Me.Ingreso.PerformLayout()
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		Me.GroupBox5.ResumeLayout(False)
		Me.GroupBox5.PerformLayout()
		Me.GroupBox6.ResumeLayout(False)
		Me.GroupBox6.PerformLayout()
		Me.Egreso.ResumeLayout(False)
		Me.Egreso.PerformLayout()
		Me.GroupBox7.ResumeLayout(False)
		Me.GroupBox7.PerformLayout()
		Me.GroupBox8.ResumeLayout(False)
		Me.GroupBox8.PerformLayout()
		Me.GroupBox9.ResumeLayout(False)
		Me.GroupBox9.PerformLayout()
		Me.Cotizacion.ResumeLayout(False)
		Me.Cotizacion.PerformLayout()
		Me.GroupBox15.ResumeLayout(False)
		Me.GroupBox15.PerformLayout()
		Me.GroupBox14.ResumeLayout(False)
		Me.GroupBox14.PerformLayout()
		Me.GroupBox13.ResumeLayout(False)
		Me.GroupBox13.PerformLayout()
		Me.Remision.ResumeLayout(False)
		Me.Remision.PerformLayout()
		Me.GroupBox20.ResumeLayout(False)
		Me.GroupBox20.PerformLayout()
		Me.GroupBox18.ResumeLayout(False)
		Me.GroupBox18.PerformLayout()
		Me.GroupBox16.ResumeLayout(False)
		Me.GroupBox16.PerformLayout()
		Me.Factura.ResumeLayout(False)
		Me.Factura.PerformLayout()
		Me.GroupBox21.ResumeLayout(False)
		Me.GroupBox21.PerformLayout()
		Me.GroupBox19.ResumeLayout(False)
		Me.GroupBox19.PerformLayout()
		Me.GroupBox17.ResumeLayout(False)
		Me.GroupBox17.PerformLayout()
		Me.GroupBox10.ResumeLayout(False)
		Me.GroupBox10.PerformLayout()
		Me.GroupBox11.ResumeLayout(False)
		Me.GroupBox11.PerformLayout()
		Me.GroupBox12.ResumeLayout(False)
		Me.GroupBox12.PerformLayout()
		Me.TabPage1.ResumeLayout(False)
		Me.GroupBox22.ResumeLayout(False)
		Me.GroupBox22.PerformLayout()
		Me.GroupBox23.ResumeLayout(False)
		Me.GroupBox23.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
