<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteFacturacion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReporteFacturacion))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkelectronica = New SySObjects.SySCheckBox()
        Me.rbtfacturaciondiaria = New SySObjects.SySRadioButton()
        Me.chkotra = New SySObjects.SySCheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbtFacturaEstadoTodo = New SySObjects.SySRadioButton()
        Me.rbtFacturaEstadoAnulada = New SySObjects.SySRadioButton()
        Me.rbtFacturaEstadoActiva = New SySObjects.SySRadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtfacturamixto = New SySObjects.SySRadioButton()
        Me.rbtfacturabono = New SySObjects.SySRadioButton()
        Me.rbtfacturacheque = New SySObjects.SySRadioButton()
        Me.rbtfacturatarjetac = New SySObjects.SySRadioButton()
        Me.rbtfacturatarjetad = New SySObjects.SySRadioButton()
        Me.rbtFacturaTodo = New SySObjects.SySRadioButton()
        Me.rbtFacturaCredito = New SySObjects.SySRadioButton()
        Me.rbtFacturaContado = New SySObjects.SySRadioButton()
        Me.rbtFacturacionMarca = New SySObjects.SySRadioButton()
        Me.rbtFacturacionVendedor = New SySObjects.SySRadioButton()
        Me.rbtResumenArticulo = New SySObjects.SySRadioButton()
        Me.rbtFacturacionCliente = New SySObjects.SySRadioButton()
        Me.rbtFacturacion = New SySObjects.SySRadioButton()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpFacturacion = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mskFechafinal = New SySObjects.SySMaskedTextBox()
        Me.mskFechainicial = New SySObjects.SySMaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumeroCotizacionFinal = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumeroCotizacionInicial = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFechaCotizacion = New SySObjects.SySCheckBox()
        Me.chkNumeroFactura = New SySObjects.SySCheckBox()
        Me.tbpArticulo = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSeleccionarArticulo = New System.Windows.Forms.Button()
        Me.txtArticulo = New SySObjects.SySTextBox()
        Me.txtCodigoArticulo = New SySObjects.SySTextBox()
        Me.chkArticulo = New SySObjects.SySCheckBox()
        Me.tbpCliente = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSeleccionarCliente = New System.Windows.Forms.Button()
        Me.txtCliente = New SySObjects.SySTextBox()
        Me.txtIdentificacionCliente = New SySObjects.SySTextBox()
        Me.chkCliente = New SySObjects.SySCheckBox()
        Me.tbpVendedor = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnSeleccionarVendedor = New System.Windows.Forms.Button()
        Me.txtVendedor = New SySObjects.SySTextBox()
        Me.txtIdentificacionVendedor = New SySObjects.SySTextBox()
        Me.chkVendedor = New SySObjects.SySCheckBox()
        Me.tbpMarca = New System.Windows.Forms.TabPage()
        Me.btnRefrescarMarcas = New System.Windows.Forms.Button()
        Me.cboMarca = New SySObjects.SySComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkMarca = New SySObjects.SySCheckBox()
        Me.btnplano = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tbc.SuspendLayout()
        Me.tbpFacturacion.SuspendLayout()
        Me.tbpArticulo.SuspendLayout()
        Me.tbpCliente.SuspendLayout()
        Me.tbpVendedor.SuspendLayout()
        Me.tbpMarca.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkelectronica)
        Me.GroupBox1.Controls.Add(Me.rbtfacturaciondiaria)
        Me.GroupBox1.Controls.Add(Me.chkotra)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.rbtFacturacionMarca)
        Me.GroupBox1.Controls.Add(Me.rbtFacturacionVendedor)
        Me.GroupBox1.Controls.Add(Me.rbtResumenArticulo)
        Me.GroupBox1.Controls.Add(Me.rbtFacturacionCliente)
        Me.GroupBox1.Controls.Add(Me.rbtFacturacion)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(451, 165)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opciones de Impresión"
        '
        'chkelectronica
        '
        Me.chkelectronica.AutoSize = True
        Me.chkelectronica.Location = New System.Drawing.Point(127, 33)
        Me.chkelectronica.Name = "chkelectronica"
        Me.chkelectronica.Size = New System.Drawing.Size(79, 17)
        Me.chkelectronica.TabIndex = 12
        Me.chkelectronica.Text = "Electronica"
        Me.chkelectronica.UseVisualStyleBackColor = True
        Me.chkelectronica.Visible = False
        '
        'rbtfacturaciondiaria
        '
        Me.rbtfacturaciondiaria.AutoSize = True
        Me.rbtfacturaciondiaria.Location = New System.Drawing.Point(23, 145)
        Me.rbtfacturaciondiaria.Name = "rbtfacturaciondiaria"
        Me.rbtfacturaciondiaria.Size = New System.Drawing.Size(111, 17)
        Me.rbtfacturaciondiaria.SyS.AutoTab = True
        Me.rbtfacturaciondiaria.TabIndex = 11
        Me.rbtfacturaciondiaria.Text = "Facturación Diaria"
        Me.rbtfacturaciondiaria.UseVisualStyleBackColor = True
        '
        'chkotra
        '
        Me.chkotra.AutoSize = True
        Me.chkotra.Location = New System.Drawing.Point(101, 32)
        Me.chkotra.Name = "chkotra"
        Me.chkotra.Size = New System.Drawing.Size(32, 17)
        Me.chkotra.TabIndex = 10
        Me.chkotra.Text = "&.."
        Me.chkotra.UseVisualStyleBackColor = True
        Me.chkotra.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbtFacturaEstadoTodo)
        Me.GroupBox3.Controls.Add(Me.rbtFacturaEstadoAnulada)
        Me.GroupBox3.Controls.Add(Me.rbtFacturaEstadoActiva)
        Me.GroupBox3.Location = New System.Drawing.Point(281, 85)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(104, 72)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Estado Factura"
        '
        'rbtFacturaEstadoTodo
        '
        Me.rbtFacturaEstadoTodo.AutoSize = True
        Me.rbtFacturaEstadoTodo.Checked = True
        Me.rbtFacturaEstadoTodo.Location = New System.Drawing.Point(17, 51)
        Me.rbtFacturaEstadoTodo.Name = "rbtFacturaEstadoTodo"
        Me.rbtFacturaEstadoTodo.Size = New System.Drawing.Size(50, 17)
        Me.rbtFacturaEstadoTodo.SyS.AutoTab = True
        Me.rbtFacturaEstadoTodo.TabIndex = 2
        Me.rbtFacturaEstadoTodo.TabStop = True
        Me.rbtFacturaEstadoTodo.Text = "Todo"
        Me.rbtFacturaEstadoTodo.UseVisualStyleBackColor = True
        '
        'rbtFacturaEstadoAnulada
        '
        Me.rbtFacturaEstadoAnulada.AutoSize = True
        Me.rbtFacturaEstadoAnulada.Location = New System.Drawing.Point(17, 34)
        Me.rbtFacturaEstadoAnulada.Name = "rbtFacturaEstadoAnulada"
        Me.rbtFacturaEstadoAnulada.Size = New System.Drawing.Size(64, 17)
        Me.rbtFacturaEstadoAnulada.SyS.AutoTab = True
        Me.rbtFacturaEstadoAnulada.TabIndex = 1
        Me.rbtFacturaEstadoAnulada.Text = "Anulada"
        Me.rbtFacturaEstadoAnulada.UseVisualStyleBackColor = True
        '
        'rbtFacturaEstadoActiva
        '
        Me.rbtFacturaEstadoActiva.AutoSize = True
        Me.rbtFacturaEstadoActiva.Location = New System.Drawing.Point(17, 17)
        Me.rbtFacturaEstadoActiva.Name = "rbtFacturaEstadoActiva"
        Me.rbtFacturaEstadoActiva.Size = New System.Drawing.Size(55, 17)
        Me.rbtFacturaEstadoActiva.SyS.AutoTab = True
        Me.rbtFacturaEstadoActiva.TabIndex = 0
        Me.rbtFacturaEstadoActiva.Text = "&Activa"
        Me.rbtFacturaEstadoActiva.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtfacturamixto)
        Me.GroupBox2.Controls.Add(Me.rbtfacturabono)
        Me.GroupBox2.Controls.Add(Me.rbtfacturacheque)
        Me.GroupBox2.Controls.Add(Me.rbtfacturatarjetac)
        Me.GroupBox2.Controls.Add(Me.rbtfacturatarjetad)
        Me.GroupBox2.Controls.Add(Me.rbtFacturaTodo)
        Me.GroupBox2.Controls.Add(Me.rbtFacturaCredito)
        Me.GroupBox2.Controls.Add(Me.rbtFacturaContado)
        Me.GroupBox2.Location = New System.Drawing.Point(208, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(237, 72)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Forma de Pago"
        '
        'rbtfacturamixto
        '
        Me.rbtfacturamixto.AutoSize = True
        Me.rbtfacturamixto.Location = New System.Drawing.Point(171, 34)
        Me.rbtfacturamixto.Name = "rbtfacturamixto"
        Me.rbtfacturamixto.Size = New System.Drawing.Size(50, 17)
        Me.rbtfacturamixto.SyS.AutoTab = True
        Me.rbtfacturamixto.TabIndex = 7
        Me.rbtfacturamixto.Text = "Mixto"
        Me.rbtfacturamixto.UseVisualStyleBackColor = True
        '
        'rbtfacturabono
        '
        Me.rbtfacturabono.AutoSize = True
        Me.rbtfacturabono.Location = New System.Drawing.Point(171, 17)
        Me.rbtfacturabono.Name = "rbtfacturabono"
        Me.rbtfacturabono.Size = New System.Drawing.Size(50, 17)
        Me.rbtfacturabono.SyS.AutoTab = True
        Me.rbtfacturabono.TabIndex = 6
        Me.rbtfacturabono.Text = "Bono"
        Me.rbtfacturabono.UseVisualStyleBackColor = True
        '
        'rbtfacturacheque
        '
        Me.rbtfacturacheque.AutoSize = True
        Me.rbtfacturacheque.Location = New System.Drawing.Point(78, 52)
        Me.rbtfacturacheque.Name = "rbtfacturacheque"
        Me.rbtfacturacheque.Size = New System.Drawing.Size(62, 17)
        Me.rbtfacturacheque.SyS.AutoTab = True
        Me.rbtfacturacheque.TabIndex = 5
        Me.rbtfacturacheque.Text = "Cheque"
        Me.rbtfacturacheque.UseVisualStyleBackColor = True
        '
        'rbtfacturatarjetac
        '
        Me.rbtfacturatarjetac.AutoSize = True
        Me.rbtfacturatarjetac.Location = New System.Drawing.Point(78, 34)
        Me.rbtfacturatarjetac.Name = "rbtfacturatarjetac"
        Me.rbtfacturatarjetac.Size = New System.Drawing.Size(94, 17)
        Me.rbtfacturatarjetac.SyS.AutoTab = True
        Me.rbtfacturatarjetac.TabIndex = 4
        Me.rbtfacturatarjetac.Text = "Tarjeta Credito"
        Me.rbtfacturatarjetac.UseVisualStyleBackColor = True
        '
        'rbtfacturatarjetad
        '
        Me.rbtfacturatarjetad.AutoSize = True
        Me.rbtfacturatarjetad.Location = New System.Drawing.Point(78, 17)
        Me.rbtfacturatarjetad.Name = "rbtfacturatarjetad"
        Me.rbtfacturatarjetad.Size = New System.Drawing.Size(92, 17)
        Me.rbtfacturatarjetad.SyS.AutoTab = True
        Me.rbtfacturatarjetad.TabIndex = 3
        Me.rbtfacturatarjetad.Text = "Tarjeta Debito"
        Me.rbtfacturatarjetad.UseVisualStyleBackColor = True
        '
        'rbtFacturaTodo
        '
        Me.rbtFacturaTodo.AutoSize = True
        Me.rbtFacturaTodo.Checked = True
        Me.rbtFacturaTodo.Location = New System.Drawing.Point(17, 51)
        Me.rbtFacturaTodo.Name = "rbtFacturaTodo"
        Me.rbtFacturaTodo.Size = New System.Drawing.Size(50, 17)
        Me.rbtFacturaTodo.SyS.AutoTab = True
        Me.rbtFacturaTodo.TabIndex = 2
        Me.rbtFacturaTodo.TabStop = True
        Me.rbtFacturaTodo.Text = "Todo"
        Me.rbtFacturaTodo.UseVisualStyleBackColor = True
        '
        'rbtFacturaCredito
        '
        Me.rbtFacturaCredito.AutoSize = True
        Me.rbtFacturaCredito.Location = New System.Drawing.Point(17, 34)
        Me.rbtFacturaCredito.Name = "rbtFacturaCredito"
        Me.rbtFacturaCredito.Size = New System.Drawing.Size(58, 17)
        Me.rbtFacturaCredito.SyS.AutoTab = True
        Me.rbtFacturaCredito.TabIndex = 1
        Me.rbtFacturaCredito.Text = "Crédito"
        Me.rbtFacturaCredito.UseVisualStyleBackColor = True
        '
        'rbtFacturaContado
        '
        Me.rbtFacturaContado.AutoSize = True
        Me.rbtFacturaContado.Location = New System.Drawing.Point(17, 17)
        Me.rbtFacturaContado.Name = "rbtFacturaContado"
        Me.rbtFacturaContado.Size = New System.Drawing.Size(65, 17)
        Me.rbtFacturaContado.SyS.AutoTab = True
        Me.rbtFacturaContado.TabIndex = 0
        Me.rbtFacturaContado.Text = "Conta&do"
        Me.rbtFacturaContado.UseVisualStyleBackColor = True
        '
        'rbtFacturacionMarca
        '
        Me.rbtFacturacionMarca.AutoSize = True
        Me.rbtFacturacionMarca.Location = New System.Drawing.Point(23, 125)
        Me.rbtFacturacionMarca.Name = "rbtFacturacionMarca"
        Me.rbtFacturacionMarca.Size = New System.Drawing.Size(132, 17)
        Me.rbtFacturacionMarca.SyS.AutoTab = True
        Me.rbtFacturacionMarca.TabIndex = 4
        Me.rbtFacturacionMarca.Text = "Facturación por &Marca"
        Me.rbtFacturacionMarca.UseVisualStyleBackColor = True
        '
        'rbtFacturacionVendedor
        '
        Me.rbtFacturacionVendedor.AutoSize = True
        Me.rbtFacturacionVendedor.Location = New System.Drawing.Point(23, 102)
        Me.rbtFacturacionVendedor.Name = "rbtFacturacionVendedor"
        Me.rbtFacturacionVendedor.Size = New System.Drawing.Size(148, 17)
        Me.rbtFacturacionVendedor.SyS.AutoTab = True
        Me.rbtFacturacionVendedor.TabIndex = 3
        Me.rbtFacturacionVendedor.Text = "Facturación por &Vendedor"
        Me.rbtFacturacionVendedor.UseVisualStyleBackColor = True
        '
        'rbtResumenArticulo
        '
        Me.rbtResumenArticulo.AutoSize = True
        Me.rbtResumenArticulo.Location = New System.Drawing.Point(23, 78)
        Me.rbtResumenArticulo.Name = "rbtResumenArticulo"
        Me.rbtResumenArticulo.Size = New System.Drawing.Size(128, 17)
        Me.rbtResumenArticulo.SyS.AutoTab = True
        Me.rbtResumenArticulo.TabIndex = 2
        Me.rbtResumenArticulo.Text = "&Resumen por Artículo"
        Me.rbtResumenArticulo.UseVisualStyleBackColor = True
        '
        'rbtFacturacionCliente
        '
        Me.rbtFacturacionCliente.AutoSize = True
        Me.rbtFacturacionCliente.Location = New System.Drawing.Point(23, 55)
        Me.rbtFacturacionCliente.Name = "rbtFacturacionCliente"
        Me.rbtFacturacionCliente.Size = New System.Drawing.Size(134, 17)
        Me.rbtFacturacionCliente.SyS.AutoTab = True
        Me.rbtFacturacionCliente.TabIndex = 1
        Me.rbtFacturacionCliente.Text = "Facturació&n por Cliente"
        Me.rbtFacturacionCliente.UseVisualStyleBackColor = True
        '
        'rbtFacturacion
        '
        Me.rbtFacturacion.AutoSize = True
        Me.rbtFacturacion.Checked = True
        Me.rbtFacturacion.Location = New System.Drawing.Point(23, 32)
        Me.rbtFacturacion.Name = "rbtFacturacion"
        Me.rbtFacturacion.Size = New System.Drawing.Size(81, 17)
        Me.rbtFacturacion.SyS.AutoTab = True
        Me.rbtFacturacion.TabIndex = 0
        Me.rbtFacturacion.TabStop = True
        Me.rbtFacturacion.Text = "&Facturación"
        Me.rbtFacturacion.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(299, 343)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cancelar"
        '
        'btnImprimir
        '
        Me.btnImprimir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.Location = New System.Drawing.Point(70, 343)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(98, 28)
        Me.btnImprimir.TabIndex = 2
        Me.btnImprimir.Text = "&Imprimir"
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbpFacturacion)
        Me.tbc.Controls.Add(Me.tbpArticulo)
        Me.tbc.Controls.Add(Me.tbpCliente)
        Me.tbc.Controls.Add(Me.tbpVendedor)
        Me.tbc.Controls.Add(Me.tbpMarca)
        Me.tbc.Location = New System.Drawing.Point(12, 193)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(451, 138)
        Me.tbc.TabIndex = 1
        '
        'tbpFacturacion
        '
        Me.tbpFacturacion.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpFacturacion.Controls.Add(Me.Label9)
        Me.tbpFacturacion.Controls.Add(Me.mskFechafinal)
        Me.tbpFacturacion.Controls.Add(Me.mskFechainicial)
        Me.tbpFacturacion.Controls.Add(Me.Label3)
        Me.tbpFacturacion.Controls.Add(Me.Label4)
        Me.tbpFacturacion.Controls.Add(Me.txtNumeroCotizacionFinal)
        Me.tbpFacturacion.Controls.Add(Me.Label2)
        Me.tbpFacturacion.Controls.Add(Me.txtNumeroCotizacionInicial)
        Me.tbpFacturacion.Controls.Add(Me.Label1)
        Me.tbpFacturacion.Controls.Add(Me.chkFechaCotizacion)
        Me.tbpFacturacion.Controls.Add(Me.chkNumeroFactura)
        Me.tbpFacturacion.Location = New System.Drawing.Point(4, 22)
        Me.tbpFacturacion.Name = "tbpFacturacion"
        Me.tbpFacturacion.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpFacturacion.Size = New System.Drawing.Size(443, 112)
        Me.tbpFacturacion.TabIndex = 0
        Me.tbpFacturacion.Text = "Factura"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(161, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 15)
        Me.Label9.TabIndex = 94
        Me.Label9.Text = "Mes/ dia /año"
        '
        'mskFechafinal
        '
        Me.mskFechafinal.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechafinal.Enabled = False
        Me.mskFechafinal.Location = New System.Drawing.Point(325, 62)
        Me.mskFechafinal.Mask = "##/##/####"
        Me.mskFechafinal.Name = "mskFechafinal"
        Me.mskFechafinal.Size = New System.Drawing.Size(100, 20)
        Me.mskFechafinal.SyS.AllowNullValue = False
        Me.mskFechafinal.SyS.AutoSelect = True
        Me.mskFechafinal.SyS.AutoTab = True
        Me.mskFechafinal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechafinal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechafinal.SyS.MaxValue = ""
        Me.mskFechafinal.SyS.MinValue = ""
        Me.mskFechafinal.SyS.NullValue = ""
        Me.mskFechafinal.TabIndex = 93
        Me.mskFechafinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechafinal.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskFechainicial
        '
        Me.mskFechainicial.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechainicial.Enabled = False
        Me.mskFechainicial.Location = New System.Drawing.Point(160, 62)
        Me.mskFechainicial.Mask = "##/##/####"
        Me.mskFechainicial.Name = "mskFechainicial"
        Me.mskFechainicial.Size = New System.Drawing.Size(100, 20)
        Me.mskFechainicial.SyS.AllowNullValue = False
        Me.mskFechainicial.SyS.AutoSelect = True
        Me.mskFechainicial.SyS.AutoTab = True
        Me.mskFechainicial.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechainicial.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechainicial.SyS.MaxValue = ""
        Me.mskFechainicial.SyS.MinValue = ""
        Me.mskFechainicial.SyS.NullValue = ""
        Me.mskFechainicial.TabIndex = 92
        Me.mskFechainicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechainicial.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(279, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Hasta:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(114, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Desde:"
        '
        'txtNumeroCotizacionFinal
        '
        Me.txtNumeroCotizacionFinal.Enabled = False
        Me.txtNumeroCotizacionFinal.Location = New System.Drawing.Point(325, 25)
        Me.txtNumeroCotizacionFinal.Name = "txtNumeroCotizacionFinal"
        Me.txtNumeroCotizacionFinal.Size = New System.Drawing.Size(100, 20)
        Me.txtNumeroCotizacionFinal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroCotizacionFinal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroCotizacionFinal.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimales
        Me.txtNumeroCotizacionFinal.SyS.FormatText = Nothing
        Me.txtNumeroCotizacionFinal.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtNumeroCotizacionFinal.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtNumeroCotizacionFinal.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(279, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hasta:"
        '
        'txtNumeroCotizacionInicial
        '
        Me.txtNumeroCotizacionInicial.Enabled = False
        Me.txtNumeroCotizacionInicial.Location = New System.Drawing.Point(160, 25)
        Me.txtNumeroCotizacionInicial.Name = "txtNumeroCotizacionInicial"
        Me.txtNumeroCotizacionInicial.Size = New System.Drawing.Size(100, 20)
        Me.txtNumeroCotizacionInicial.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroCotizacionInicial.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroCotizacionInicial.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimales
        Me.txtNumeroCotizacionInicial.SyS.FormatText = Nothing
        Me.txtNumeroCotizacionInicial.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtNumeroCotizacionInicial.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtNumeroCotizacionInicial.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(114, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Desde:"
        '
        'chkFechaCotizacion
        '
        Me.chkFechaCotizacion.AutoSize = True
        Me.chkFechaCotizacion.Location = New System.Drawing.Point(9, 62)
        Me.chkFechaCotizacion.Name = "chkFechaCotizacion"
        Me.chkFechaCotizacion.Size = New System.Drawing.Size(56, 17)
        Me.chkFechaCotizacion.TabIndex = 5
        Me.chkFechaCotizacion.Text = "&Fecha"
        Me.chkFechaCotizacion.UseVisualStyleBackColor = True
        '
        'chkNumeroFactura
        '
        Me.chkNumeroFactura.AutoSize = True
        Me.chkNumeroFactura.Location = New System.Drawing.Point(9, 25)
        Me.chkNumeroFactura.Name = "chkNumeroFactura"
        Me.chkNumeroFactura.Size = New System.Drawing.Size(77, 17)
        Me.chkNumeroFactura.TabIndex = 0
        Me.chkNumeroFactura.Text = "Nº Fact&ura"
        Me.chkNumeroFactura.UseVisualStyleBackColor = True
        '
        'tbpArticulo
        '
        Me.tbpArticulo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpArticulo.Controls.Add(Me.Label5)
        Me.tbpArticulo.Controls.Add(Me.btnSeleccionarArticulo)
        Me.tbpArticulo.Controls.Add(Me.txtArticulo)
        Me.tbpArticulo.Controls.Add(Me.txtCodigoArticulo)
        Me.tbpArticulo.Controls.Add(Me.chkArticulo)
        Me.tbpArticulo.Location = New System.Drawing.Point(4, 22)
        Me.tbpArticulo.Name = "tbpArticulo"
        Me.tbpArticulo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpArticulo.Size = New System.Drawing.Size(443, 112)
        Me.tbpArticulo.TabIndex = 1
        Me.tbpArticulo.Text = "Artículo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Código:"
        '
        'btnSeleccionarArticulo
        '
        Me.btnSeleccionarArticulo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSeleccionarArticulo.Enabled = False
        Me.btnSeleccionarArticulo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarArticulo.Location = New System.Drawing.Point(93, 72)
        Me.btnSeleccionarArticulo.Name = "btnSeleccionarArticulo"
        Me.btnSeleccionarArticulo.Size = New System.Drawing.Size(28, 21)
        Me.btnSeleccionarArticulo.TabIndex = 3
        Me.btnSeleccionarArticulo.TabStop = False
        Me.btnSeleccionarArticulo.Text = "..."
        '
        'txtArticulo
        '
        Me.txtArticulo.AcceptsReturn = True
        Me.txtArticulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticulo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArticulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtArticulo.Location = New System.Drawing.Point(124, 72)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.ReadOnly = True
        Me.txtArticulo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArticulo.Size = New System.Drawing.Size(313, 20)
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.MaxValue = 0.0R
        Me.txtArticulo.SyS.MinValue = 0.0R
        Me.txtArticulo.TabIndex = 4
        Me.txtArticulo.TabStop = False
        '
        'txtCodigoArticulo
        '
        Me.txtCodigoArticulo.AcceptsReturn = True
        Me.txtCodigoArticulo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigoArticulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoArticulo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodigoArticulo.Enabled = False
        Me.txtCodigoArticulo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoArticulo.Location = New System.Drawing.Point(9, 72)
        Me.txtCodigoArticulo.MaxLength = 15
        Me.txtCodigoArticulo.Name = "txtCodigoArticulo"
        Me.txtCodigoArticulo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodigoArticulo.Size = New System.Drawing.Size(82, 20)
        Me.txtCodigoArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoArticulo.SyS.FormatText = Nothing
        Me.txtCodigoArticulo.SyS.MaxValue = 0.0R
        Me.txtCodigoArticulo.SyS.MinValue = 0.0R
        Me.txtCodigoArticulo.TabIndex = 2
        '
        'chkArticulo
        '
        Me.chkArticulo.AutoSize = True
        Me.chkArticulo.Location = New System.Drawing.Point(9, 25)
        Me.chkArticulo.Name = "chkArticulo"
        Me.chkArticulo.Size = New System.Drawing.Size(63, 17)
        Me.chkArticulo.TabIndex = 0
        Me.chkArticulo.Text = "Artícul&o"
        Me.chkArticulo.UseVisualStyleBackColor = True
        '
        'tbpCliente
        '
        Me.tbpCliente.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpCliente.Controls.Add(Me.Label6)
        Me.tbpCliente.Controls.Add(Me.btnSeleccionarCliente)
        Me.tbpCliente.Controls.Add(Me.txtCliente)
        Me.tbpCliente.Controls.Add(Me.txtIdentificacionCliente)
        Me.tbpCliente.Controls.Add(Me.chkCliente)
        Me.tbpCliente.Location = New System.Drawing.Point(4, 22)
        Me.tbpCliente.Name = "tbpCliente"
        Me.tbpCliente.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpCliente.Size = New System.Drawing.Size(443, 112)
        Me.tbpCliente.TabIndex = 2
        Me.tbpCliente.Text = "Cliente"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Identificación:"
        '
        'btnSeleccionarCliente
        '
        Me.btnSeleccionarCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSeleccionarCliente.Enabled = False
        Me.btnSeleccionarCliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCliente.Location = New System.Drawing.Point(93, 72)
        Me.btnSeleccionarCliente.Name = "btnSeleccionarCliente"
        Me.btnSeleccionarCliente.Size = New System.Drawing.Size(28, 21)
        Me.btnSeleccionarCliente.TabIndex = 3
        Me.btnSeleccionarCliente.TabStop = False
        Me.btnSeleccionarCliente.Text = "..."
        '
        'txtCliente
        '
        Me.txtCliente.AcceptsReturn = True
        Me.txtCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCliente.BackColor = System.Drawing.SystemColors.Control
        Me.txtCliente.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCliente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCliente.Location = New System.Drawing.Point(124, 72)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCliente.Size = New System.Drawing.Size(313, 20)
        Me.txtCliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtCliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtCliente.SyS.FormatText = Nothing
        Me.txtCliente.SyS.MaxValue = 0.0R
        Me.txtCliente.SyS.MinValue = 0.0R
        Me.txtCliente.TabIndex = 4
        Me.txtCliente.TabStop = False
        '
        'txtIdentificacionCliente
        '
        Me.txtIdentificacionCliente.AcceptsReturn = True
        Me.txtIdentificacionCliente.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacionCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdentificacionCliente.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIdentificacionCliente.Enabled = False
        Me.txtIdentificacionCliente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdentificacionCliente.Location = New System.Drawing.Point(9, 72)
        Me.txtIdentificacionCliente.MaxLength = 15
        Me.txtIdentificacionCliente.Name = "txtIdentificacionCliente"
        Me.txtIdentificacionCliente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdentificacionCliente.Size = New System.Drawing.Size(82, 20)
        Me.txtIdentificacionCliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacionCliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacionCliente.SyS.FormatText = Nothing
        Me.txtIdentificacionCliente.SyS.MaxValue = 0.0R
        Me.txtIdentificacionCliente.SyS.MinValue = 0.0R
        Me.txtIdentificacionCliente.TabIndex = 2
        '
        'chkCliente
        '
        Me.chkCliente.AutoSize = True
        Me.chkCliente.Location = New System.Drawing.Point(9, 25)
        Me.chkCliente.Name = "chkCliente"
        Me.chkCliente.Size = New System.Drawing.Size(58, 17)
        Me.chkCliente.TabIndex = 0
        Me.chkCliente.Text = "Clien&te"
        Me.chkCliente.UseVisualStyleBackColor = True
        '
        'tbpVendedor
        '
        Me.tbpVendedor.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpVendedor.Controls.Add(Me.Label7)
        Me.tbpVendedor.Controls.Add(Me.btnSeleccionarVendedor)
        Me.tbpVendedor.Controls.Add(Me.txtVendedor)
        Me.tbpVendedor.Controls.Add(Me.txtIdentificacionVendedor)
        Me.tbpVendedor.Controls.Add(Me.chkVendedor)
        Me.tbpVendedor.Location = New System.Drawing.Point(4, 22)
        Me.tbpVendedor.Name = "tbpVendedor"
        Me.tbpVendedor.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpVendedor.Size = New System.Drawing.Size(443, 112)
        Me.tbpVendedor.TabIndex = 3
        Me.tbpVendedor.Text = "Vendedor"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Identificación:"
        '
        'btnSeleccionarVendedor
        '
        Me.btnSeleccionarVendedor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSeleccionarVendedor.Enabled = False
        Me.btnSeleccionarVendedor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarVendedor.Location = New System.Drawing.Point(93, 72)
        Me.btnSeleccionarVendedor.Name = "btnSeleccionarVendedor"
        Me.btnSeleccionarVendedor.Size = New System.Drawing.Size(28, 21)
        Me.btnSeleccionarVendedor.TabIndex = 3
        Me.btnSeleccionarVendedor.TabStop = False
        Me.btnSeleccionarVendedor.Text = "..."
        '
        'txtVendedor
        '
        Me.txtVendedor.AcceptsReturn = True
        Me.txtVendedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVendedor.BackColor = System.Drawing.SystemColors.Control
        Me.txtVendedor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVendedor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVendedor.Location = New System.Drawing.Point(124, 72)
        Me.txtVendedor.Name = "txtVendedor"
        Me.txtVendedor.ReadOnly = True
        Me.txtVendedor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVendedor.Size = New System.Drawing.Size(313, 20)
        Me.txtVendedor.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtVendedor.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtVendedor.SyS.FormatText = Nothing
        Me.txtVendedor.SyS.MaxValue = 0.0R
        Me.txtVendedor.SyS.MinValue = 0.0R
        Me.txtVendedor.TabIndex = 4
        Me.txtVendedor.TabStop = False
        '
        'txtIdentificacionVendedor
        '
        Me.txtIdentificacionVendedor.AcceptsReturn = True
        Me.txtIdentificacionVendedor.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacionVendedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdentificacionVendedor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIdentificacionVendedor.Enabled = False
        Me.txtIdentificacionVendedor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdentificacionVendedor.Location = New System.Drawing.Point(9, 72)
        Me.txtIdentificacionVendedor.MaxLength = 15
        Me.txtIdentificacionVendedor.Name = "txtIdentificacionVendedor"
        Me.txtIdentificacionVendedor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdentificacionVendedor.Size = New System.Drawing.Size(82, 20)
        Me.txtIdentificacionVendedor.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacionVendedor.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacionVendedor.SyS.FormatText = Nothing
        Me.txtIdentificacionVendedor.SyS.MaxValue = 0.0R
        Me.txtIdentificacionVendedor.SyS.MinValue = 0.0R
        Me.txtIdentificacionVendedor.TabIndex = 2
        '
        'chkVendedor
        '
        Me.chkVendedor.AutoSize = True
        Me.chkVendedor.Location = New System.Drawing.Point(9, 25)
        Me.chkVendedor.Name = "chkVendedor"
        Me.chkVendedor.Size = New System.Drawing.Size(72, 17)
        Me.chkVendedor.TabIndex = 0
        Me.chkVendedor.Text = "V&endedor"
        Me.chkVendedor.UseVisualStyleBackColor = True
        '
        'tbpMarca
        '
        Me.tbpMarca.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpMarca.Controls.Add(Me.btnRefrescarMarcas)
        Me.tbpMarca.Controls.Add(Me.cboMarca)
        Me.tbpMarca.Controls.Add(Me.Label8)
        Me.tbpMarca.Controls.Add(Me.chkMarca)
        Me.tbpMarca.Location = New System.Drawing.Point(4, 22)
        Me.tbpMarca.Name = "tbpMarca"
        Me.tbpMarca.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMarca.Size = New System.Drawing.Size(443, 112)
        Me.tbpMarca.TabIndex = 4
        Me.tbpMarca.Text = "Marca"
        '
        'btnRefrescarMarcas
        '
        Me.btnRefrescarMarcas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefrescarMarcas.Image = CType(resources.GetObject("btnRefrescarMarcas.Image"), System.Drawing.Image)
        Me.btnRefrescarMarcas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefrescarMarcas.Location = New System.Drawing.Point(413, 70)
        Me.btnRefrescarMarcas.Name = "btnRefrescarMarcas"
        Me.btnRefrescarMarcas.Size = New System.Drawing.Size(24, 25)
        Me.btnRefrescarMarcas.TabIndex = 3
        Me.btnRefrescarMarcas.TabStop = False
        '
        'cboMarca
        '
        Me.cboMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarca.FormattingEnabled = True
        Me.cboMarca.Location = New System.Drawing.Point(9, 72)
        Me.cboMarca.Name = "cboMarca"
        Me.cboMarca.Size = New System.Drawing.Size(401, 21)
        Me.cboMarca.SyS.AllowNullValue = False
        Me.cboMarca.SyS.AutoTab = True
        Me.cboMarca.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMarca.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMarca.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Marca:"
        '
        'chkMarca
        '
        Me.chkMarca.AutoSize = True
        Me.chkMarca.Location = New System.Drawing.Point(9, 25)
        Me.chkMarca.Name = "chkMarca"
        Me.chkMarca.Size = New System.Drawing.Size(56, 17)
        Me.chkMarca.TabIndex = 0
        Me.chkMarca.Text = "Marca"
        Me.chkMarca.UseVisualStyleBackColor = True
        '
        'btnplano
        '
        Me.btnplano.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnplano.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnplano.Location = New System.Drawing.Point(189, 343)
        Me.btnplano.Name = "btnplano"
        Me.btnplano.Size = New System.Drawing.Size(98, 28)
        Me.btnplano.TabIndex = 4
        Me.btnplano.Text = "&Exportar csv"
        '
        'frmReporteFacturacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(475, 381)
        Me.Controls.Add(Me.btnplano)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReporteFacturacion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir - Facturación"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tbc.ResumeLayout(False)
        Me.tbpFacturacion.ResumeLayout(False)
        Me.tbpFacturacion.PerformLayout()
        Me.tbpArticulo.ResumeLayout(False)
        Me.tbpArticulo.PerformLayout()
        Me.tbpCliente.ResumeLayout(False)
        Me.tbpCliente.PerformLayout()
        Me.tbpVendedor.ResumeLayout(False)
        Me.tbpVendedor.PerformLayout()
        Me.tbpMarca.ResumeLayout(False)
        Me.tbpMarca.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtResumenArticulo As SySObjects.SySRadioButton
    Friend WithEvents rbtFacturacionCliente As SySObjects.SySRadioButton
    Friend WithEvents rbtFacturacion As SySObjects.SySRadioButton
    Friend WithEvents rbtFacturacionVendedor As SySObjects.SySRadioButton
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents tbpFacturacion As System.Windows.Forms.TabPage
    Friend WithEvents tbpArticulo As System.Windows.Forms.TabPage
    Friend WithEvents tbpCliente As System.Windows.Forms.TabPage
    Friend WithEvents tbpVendedor As System.Windows.Forms.TabPage
    Friend WithEvents chkFechaCotizacion As SySObjects.SySCheckBox
    Friend WithEvents chkNumeroFactura As SySObjects.SySCheckBox
    Friend WithEvents txtNumeroCotizacionFinal As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroCotizacionInicial As SySObjects.SySTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkArticulo As SySObjects.SySCheckBox
    Friend WithEvents chkCliente As SySObjects.SySCheckBox
    Friend WithEvents chkVendedor As SySObjects.SySCheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSeleccionarArticulo As System.Windows.Forms.Button
    Public WithEvents txtArticulo As SySObjects.SySTextBox
    Public WithEvents txtCodigoArticulo As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSeleccionarCliente As System.Windows.Forms.Button
    Public WithEvents txtCliente As SySObjects.SySTextBox
    Public WithEvents txtIdentificacionCliente As SySObjects.SySTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnSeleccionarVendedor As System.Windows.Forms.Button
    Public WithEvents txtVendedor As SySObjects.SySTextBox
    Public WithEvents txtIdentificacionVendedor As SySObjects.SySTextBox
    Friend WithEvents tbpMarca As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkMarca As SySObjects.SySCheckBox
    Friend WithEvents btnRefrescarMarcas As System.Windows.Forms.Button
    Friend WithEvents cboMarca As SySObjects.SySComboBox
    Friend WithEvents rbtFacturacionMarca As SySObjects.SySRadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtFacturaTodo As SySObjects.SySRadioButton
    Friend WithEvents rbtFacturaCredito As SySObjects.SySRadioButton
    Friend WithEvents rbtFacturaContado As SySObjects.SySRadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtFacturaEstadoTodo As SySObjects.SySRadioButton
    Friend WithEvents rbtFacturaEstadoAnulada As SySObjects.SySRadioButton
    Friend WithEvents rbtFacturaEstadoActiva As SySObjects.SySRadioButton
    Friend WithEvents rbtfacturacheque As SySObjects.SySRadioButton
    Friend WithEvents rbtfacturatarjetac As SySObjects.SySRadioButton
    Friend WithEvents rbtfacturatarjetad As SySObjects.SySRadioButton
    Friend WithEvents rbtfacturamixto As SySObjects.SySRadioButton
    Friend WithEvents rbtfacturabono As SySObjects.SySRadioButton
    Friend WithEvents chkotra As SySObjects.SySCheckBox
    Friend WithEvents rbtfacturaciondiaria As SySObjects.SySRadioButton
    Friend WithEvents btnplano As System.Windows.Forms.Button
    Friend WithEvents chkelectronica As SySObjects.SySCheckBox
    Friend WithEvents mskFechainicial As SySObjects.SySMaskedTextBox
    Friend WithEvents mskFechafinal As SySObjects.SySMaskedTextBox
    Friend WithEvents Label9 As Label
End Class
