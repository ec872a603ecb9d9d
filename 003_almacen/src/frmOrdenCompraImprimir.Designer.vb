<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdenCompraImprimir
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtTodos = New SySObjects.SySRadioButton()
        Me.rbtDevolutivo = New SySObjects.SySRadioButton()
        Me.rbtConsumo = New SySObjects.SySRadioButton()
        Me.rbtResumenArticulo = New SySObjects.SySRadioButton()
        Me.rbtResumenProveedor = New SySObjects.SySRadioButton()
        Me.rbtResumen = New SySObjects.SySRadioButton()
        Me.rbtOrdenCompra = New SySObjects.SySRadioButton()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpOrdenCompra = New System.Windows.Forms.TabPage()
        Me.txtHasta = New SySObjects.SySTextBox()
        Me.txtDesde = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskFechaHasta = New SySObjects.SySMaskedTextBox()
        Me.mskFechaDesde = New SySObjects.SySMaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFechaOrden = New SySObjects.SySCheckBox()
        Me.chkNumOrden = New SySObjects.SySCheckBox()
        Me.tbpArticulo = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtArticulo = New SySObjects.SySTextBox()
        Me.btnSeleccionarArticulo = New System.Windows.Forms.Button()
        Me.txtCodigoArticulo = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkArticulo = New SySObjects.SySCheckBox()
        Me.tbpProveedor = New System.Windows.Forms.TabPage()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtTercero = New SySObjects.SySTextBox()
        Me.btnSeleccionarTercero = New System.Windows.Forms.Button()
        Me.txtIdentificacionTercero = New SySObjects.SySTextBox()
        Me.lblIdentificacion = New System.Windows.Forms.Label()
        Me.chkProveedor = New SySObjects.SySCheckBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tbc.SuspendLayout()
        Me.tbpOrdenCompra.SuspendLayout()
        Me.tbpArticulo.SuspendLayout()
        Me.tbpProveedor.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.rbtResumenArticulo)
        Me.GroupBox1.Controls.Add(Me.rbtResumenProveedor)
        Me.GroupBox1.Controls.Add(Me.rbtResumen)
        Me.GroupBox1.Controls.Add(Me.rbtOrdenCompra)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(416, 124)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtTodos)
        Me.GroupBox2.Controls.Add(Me.rbtDevolutivo)
        Me.GroupBox2.Controls.Add(Me.rbtConsumo)
        Me.GroupBox2.Location = New System.Drawing.Point(288, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(120, 92)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo de artículo"
        '
        'rbtTodos
        '
        Me.rbtTodos.AutoSize = True
        Me.rbtTodos.SyS.AutoTab = True
        Me.rbtTodos.Checked = True
        Me.rbtTodos.Location = New System.Drawing.Point(31, 68)
        Me.rbtTodos.Name = "rbtTodos"
        Me.rbtTodos.Size = New System.Drawing.Size(55, 17)
        Me.rbtTodos.TabIndex = 2
        Me.rbtTodos.TabStop = True
        Me.rbtTodos.Text = "Todos"
        Me.rbtTodos.UseVisualStyleBackColor = True
        '
        'rbtDevolutivo
        '
        Me.rbtDevolutivo.AutoSize = True
        Me.rbtDevolutivo.SyS.AutoTab = True
        Me.rbtDevolutivo.Location = New System.Drawing.Point(31, 42)
        Me.rbtDevolutivo.Name = "rbtDevolutivo"
        Me.rbtDevolutivo.Size = New System.Drawing.Size(76, 17)
        Me.rbtDevolutivo.TabIndex = 1
        Me.rbtDevolutivo.TabStop = True
        Me.rbtDevolutivo.Text = "Devolutivo"
        Me.rbtDevolutivo.UseVisualStyleBackColor = True
        '
        'rbtConsumo
        '
        Me.rbtConsumo.AutoSize = True
        Me.rbtConsumo.SyS.AutoTab = True
        Me.rbtConsumo.Location = New System.Drawing.Point(31, 20)
        Me.rbtConsumo.Name = "rbtConsumo"
        Me.rbtConsumo.Size = New System.Drawing.Size(69, 17)
        Me.rbtConsumo.TabIndex = 0
        Me.rbtConsumo.TabStop = True
        Me.rbtConsumo.Text = "Consumo"
        Me.rbtConsumo.UseVisualStyleBackColor = True
        '
        'rbtResumenArticulo
        '
        Me.rbtResumenArticulo.AutoSize = True
        Me.rbtResumenArticulo.SyS.AutoTab = True
        Me.rbtResumenArticulo.Location = New System.Drawing.Point(72, 93)
        Me.rbtResumenArticulo.Name = "rbtResumenArticulo"
        Me.rbtResumenArticulo.Size = New System.Drawing.Size(132, 17)
        Me.rbtResumenArticulo.TabIndex = 3
        Me.rbtResumenArticulo.TabStop = True
        Me.rbtResumenArticulo.Text = "Resumen por artículos"
        Me.rbtResumenArticulo.UseVisualStyleBackColor = True
        '
        'rbtResumenProveedor
        '
        Me.rbtResumenProveedor.AutoSize = True
        Me.rbtResumenProveedor.SyS.AutoTab = True
        Me.rbtResumenProveedor.Location = New System.Drawing.Point(72, 69)
        Me.rbtResumenProveedor.Name = "rbtResumenProveedor"
        Me.rbtResumenProveedor.Size = New System.Drawing.Size(139, 17)
        Me.rbtResumenProveedor.TabIndex = 2
        Me.rbtResumenProveedor.TabStop = True
        Me.rbtResumenProveedor.Text = "Resumen por proveedor"
        Me.rbtResumenProveedor.UseVisualStyleBackColor = True
        '
        'rbtResumen
        '
        Me.rbtResumen.AutoSize = True
        Me.rbtResumen.SyS.AutoTab = True
        Me.rbtResumen.Location = New System.Drawing.Point(72, 45)
        Me.rbtResumen.Name = "rbtResumen"
        Me.rbtResumen.Size = New System.Drawing.Size(70, 17)
        Me.rbtResumen.TabIndex = 1
        Me.rbtResumen.TabStop = True
        Me.rbtResumen.Text = "Resumen"
        Me.rbtResumen.UseVisualStyleBackColor = True
        '
        'rbtOrdenCompra
        '
        Me.rbtOrdenCompra.AutoSize = True
        Me.rbtOrdenCompra.SyS.AutoTab = True
        Me.rbtOrdenCompra.Checked = True
        Me.rbtOrdenCompra.Location = New System.Drawing.Point(72, 20)
        Me.rbtOrdenCompra.Name = "rbtOrdenCompra"
        Me.rbtOrdenCompra.Size = New System.Drawing.Size(157, 17)
        Me.rbtOrdenCompra.TabIndex = 0
        Me.rbtOrdenCompra.TabStop = True
        Me.rbtOrdenCompra.Text = "Ordenes de Pedido/Compra"
        Me.rbtOrdenCompra.UseVisualStyleBackColor = True
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbpOrdenCompra)
        Me.tbc.Controls.Add(Me.tbpArticulo)
        Me.tbc.Controls.Add(Me.tbpProveedor)
        Me.tbc.Location = New System.Drawing.Point(8, 136)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(420, 120)
        Me.tbc.TabIndex = 1
        '
        'tbpOrdenCompra
        '
        Me.tbpOrdenCompra.Controls.Add(Me.txtHasta)
        Me.tbpOrdenCompra.Controls.Add(Me.txtDesde)
        Me.tbpOrdenCompra.Controls.Add(Me.Label4)
        Me.tbpOrdenCompra.Controls.Add(Me.Label3)
        Me.tbpOrdenCompra.Controls.Add(Me.mskFechaHasta)
        Me.tbpOrdenCompra.Controls.Add(Me.mskFechaDesde)
        Me.tbpOrdenCompra.Controls.Add(Me.Label2)
        Me.tbpOrdenCompra.Controls.Add(Me.Label1)
        Me.tbpOrdenCompra.Controls.Add(Me.chkFechaOrden)
        Me.tbpOrdenCompra.Controls.Add(Me.chkNumOrden)
        Me.tbpOrdenCompra.Location = New System.Drawing.Point(4, 22)
        Me.tbpOrdenCompra.Name = "tbpOrdenCompra"
        Me.tbpOrdenCompra.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpOrdenCompra.Size = New System.Drawing.Size(412, 94)
        Me.tbpOrdenCompra.TabIndex = 0
        Me.tbpOrdenCompra.Text = "Orden de compra"
        Me.tbpOrdenCompra.UseVisualStyleBackColor = True
        '
        'txtHasta
        '
        Me.txtHasta.SyS.AdditionalChar = ""
        Me.txtHasta.SyS.AllowNegative = False
        Me.txtHasta.SyS.AllowNullValue = False
        Me.txtHasta.SyS.AutoSelect = True
        Me.txtHasta.SyS.AutoTab = True
        Me.txtHasta.BackColor = System.Drawing.SystemColors.Control
        Me.txtHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtHasta.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Texto
        Me.txtHasta.Enabled = False
        Me.txtHasta.SyS.FormatText = Nothing
        Me.txtHasta.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.UsarAdicionalChar
        Me.txtHasta.Location = New System.Drawing.Point(308, 21)
        Me.txtHasta.Name = "txtHasta"
        Me.txtHasta.SyS.NullValue = ""
        Me.txtHasta.SyS.OmitChar = ""
        Me.txtHasta.SyS.PadLeft = ""
        Me.txtHasta.SyS.PadRight = ""
        Me.txtHasta.Size = New System.Drawing.Size(92, 20)
        Me.txtHasta.TabIndex = 4
        Me.txtHasta.SyS.TotalWidthLeft = 0
        Me.txtHasta.SyS.TotalWidthRight = 0
        Me.txtHasta.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        '
        'txtDesde
        '
        Me.txtDesde.SyS.AdditionalChar = ""
        Me.txtDesde.SyS.AllowNegative = False
        Me.txtDesde.SyS.AllowNullValue = False
        Me.txtDesde.SyS.AutoSelect = True
        Me.txtDesde.SyS.AutoTab = True
        Me.txtDesde.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDesde.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Texto
        Me.txtDesde.Enabled = False
        Me.txtDesde.SyS.FormatText = Nothing
        Me.txtDesde.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.UsarAdicionalChar
        Me.txtDesde.Location = New System.Drawing.Point(164, 21)
        Me.txtDesde.Name = "txtDesde"
        Me.txtDesde.SyS.NullValue = ""
        Me.txtDesde.SyS.OmitChar = ""
        Me.txtDesde.SyS.PadLeft = ""
        Me.txtDesde.SyS.PadRight = ""
        Me.txtDesde.Size = New System.Drawing.Size(92, 20)
        Me.txtDesde.TabIndex = 2
        Me.txtDesde.SyS.TotalWidthLeft = 0
        Me.txtDesde.SyS.TotalWidthRight = 0
        Me.txtDesde.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(268, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Hasta"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(120, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Desde:"
        '
        'mskFechaHasta
        '
        Me.mskFechaHasta.SyS.AllowNullValue = False
        Me.mskFechaHasta.SyS.AutoSelect = True
        Me.mskFechaHasta.SyS.AutoTab = False
        Me.mskFechaHasta.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaHasta.Enabled = False
        Me.mskFechaHasta.Location = New System.Drawing.Point(308, 48)
        Me.mskFechaHasta.Mask = "##/##/####"
        Me.mskFechaHasta.SyS.MaxValue = ""
        Me.mskFechaHasta.SyS.MaxValue = ""
        Me.mskFechaHasta.Name = "mskFechaHasta"
        Me.mskFechaHasta.SyS.NullValue = ""
        Me.mskFechaHasta.Size = New System.Drawing.Size(92, 20)
        Me.mskFechaHasta.TabIndex = 9
        Me.mskFechaHasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaHasta.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskFechaDesde
        '
        Me.mskFechaDesde.SyS.AllowNullValue = False
        Me.mskFechaDesde.SyS.AutoSelect = True
        Me.mskFechaDesde.SyS.AutoTab = True
        Me.mskFechaDesde.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaDesde.Enabled = False
        Me.mskFechaDesde.Location = New System.Drawing.Point(164, 48)
        Me.mskFechaDesde.Mask = "##/##/####"
        Me.mskFechaDesde.SyS.MaxValue = ""
        Me.mskFechaDesde.SyS.MaxValue = ""
        Me.mskFechaDesde.Name = "mskFechaDesde"
        Me.mskFechaDesde.SyS.NullValue = ""
        Me.mskFechaDesde.Size = New System.Drawing.Size(92, 20)
        Me.mskFechaDesde.TabIndex = 7
        Me.mskFechaDesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaDesde.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hasta"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(120, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Desde:"
        '
        'chkFechaOrden
        '
        Me.chkFechaOrden.AutoSize = True
        Me.chkFechaOrden.SyS.AutoTab = True
        Me.chkFechaOrden.Location = New System.Drawing.Point(8, 52)
        Me.chkFechaOrden.Name = "chkFechaOrden"
        Me.chkFechaOrden.Size = New System.Drawing.Size(56, 17)
        Me.chkFechaOrden.TabIndex = 5
        Me.chkFechaOrden.Text = "Fecha"
        Me.chkFechaOrden.UseVisualStyleBackColor = True
        '
        'chkNumOrden
        '
        Me.chkNumOrden.AutoSize = True
        Me.chkNumOrden.SyS.AutoTab = True
        Me.chkNumOrden.Location = New System.Drawing.Point(8, 25)
        Me.chkNumOrden.Name = "chkNumOrden"
        Me.chkNumOrden.Size = New System.Drawing.Size(108, 17)
        Me.chkNumOrden.TabIndex = 0
        Me.chkNumOrden.Text = "Numero de orden"
        Me.chkNumOrden.UseVisualStyleBackColor = True
        '
        'tbpArticulo
        '
        Me.tbpArticulo.Controls.Add(Me.Label5)
        Me.tbpArticulo.Controls.Add(Me.txtArticulo)
        Me.tbpArticulo.Controls.Add(Me.btnSeleccionarArticulo)
        Me.tbpArticulo.Controls.Add(Me.txtCodigoArticulo)
        Me.tbpArticulo.Controls.Add(Me.Label9)
        Me.tbpArticulo.Controls.Add(Me.chkArticulo)
        Me.tbpArticulo.Location = New System.Drawing.Point(4, 22)
        Me.tbpArticulo.Name = "tbpArticulo"
        Me.tbpArticulo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpArticulo.Size = New System.Drawing.Size(412, 94)
        Me.tbpArticulo.TabIndex = 1
        Me.tbpArticulo.Text = "Artículo"
        Me.tbpArticulo.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(144, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Artículo"
        '
        'txtArticulo
        '
        Me.txtArticulo.SyS.AdditionalChar = ""
        Me.txtArticulo.SyS.AllowNegative = False
        Me.txtArticulo.SyS.AllowNullValue = False
        Me.txtArticulo.SyS.AutoSelect = True
        Me.txtArticulo.SyS.AutoTab = True
        Me.txtArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticulo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Texto
        Me.txtArticulo.Enabled = False
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.UsarAdicionalChar
        Me.txtArticulo.Location = New System.Drawing.Point(144, 60)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.SyS.NullValue = ""
        Me.txtArticulo.SyS.OmitChar = ""
        Me.txtArticulo.SyS.PadLeft = ""
        Me.txtArticulo.SyS.PadRight = ""
        Me.txtArticulo.Size = New System.Drawing.Size(256, 20)
        Me.txtArticulo.TabIndex = 5
        Me.txtArticulo.SyS.TotalWidthLeft = 0
        Me.txtArticulo.SyS.TotalWidthRight = 0
        Me.txtArticulo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        '
        'btnSeleccionarArticulo
        '
        Me.btnSeleccionarArticulo.Enabled = False
        Me.btnSeleccionarArticulo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarArticulo.Location = New System.Drawing.Point(108, 56)
        Me.btnSeleccionarArticulo.Name = "btnSeleccionarArticulo"
        Me.btnSeleccionarArticulo.Size = New System.Drawing.Size(32, 26)
        Me.btnSeleccionarArticulo.TabIndex = 3
        Me.btnSeleccionarArticulo.Text = "..."
        Me.btnSeleccionarArticulo.UseVisualStyleBackColor = True
        '
        'txtCodigoArticulo
        '
        Me.txtCodigoArticulo.SyS.AdditionalChar = ""
        Me.txtCodigoArticulo.SyS.AllowNegative = False
        Me.txtCodigoArticulo.SyS.AllowNullValue = False
        Me.txtCodigoArticulo.SyS.AutoSelect = True
        Me.txtCodigoArticulo.SyS.AutoTab = False
        Me.txtCodigoArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoArticulo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Texto
        Me.txtCodigoArticulo.Enabled = False
        Me.txtCodigoArticulo.SyS.FormatText = Nothing
        Me.txtCodigoArticulo.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.UsarAdicionalChar
        Me.txtCodigoArticulo.Location = New System.Drawing.Point(8, 60)
        Me.txtCodigoArticulo.MaxLength = 15
        Me.txtCodigoArticulo.Name = "txtCodigoArticulo"
        Me.txtCodigoArticulo.SyS.NullValue = ""
        Me.txtCodigoArticulo.SyS.OmitChar = ""
        Me.txtCodigoArticulo.SyS.PadLeft = ""
        Me.txtCodigoArticulo.SyS.PadRight = ""
        Me.txtCodigoArticulo.Size = New System.Drawing.Size(92, 20)
        Me.txtCodigoArticulo.TabIndex = 2
        Me.txtCodigoArticulo.SyS.TotalWidthLeft = 0
        Me.txtCodigoArticulo.SyS.TotalWidthRight = 0
        Me.txtCodigoArticulo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Código:"
        '
        'chkArticulo
        '
        Me.chkArticulo.AutoSize = True
        Me.chkArticulo.SyS.AutoTab = True
        Me.chkArticulo.Location = New System.Drawing.Point(8, 12)
        Me.chkArticulo.Name = "chkArticulo"
        Me.chkArticulo.Size = New System.Drawing.Size(63, 17)
        Me.chkArticulo.TabIndex = 0
        Me.chkArticulo.Text = "Artículo"
        Me.chkArticulo.UseVisualStyleBackColor = True
        '
        'tbpProveedor
        '
        Me.tbpProveedor.Controls.Add(Me.lblNombre)
        Me.tbpProveedor.Controls.Add(Me.txtTercero)
        Me.tbpProveedor.Controls.Add(Me.btnSeleccionarTercero)
        Me.tbpProveedor.Controls.Add(Me.txtIdentificacionTercero)
        Me.tbpProveedor.Controls.Add(Me.lblIdentificacion)
        Me.tbpProveedor.Controls.Add(Me.chkProveedor)
        Me.tbpProveedor.Location = New System.Drawing.Point(4, 22)
        Me.tbpProveedor.Name = "tbpProveedor"
        Me.tbpProveedor.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpProveedor.Size = New System.Drawing.Size(412, 94)
        Me.tbpProveedor.TabIndex = 2
        Me.tbpProveedor.Text = "Proveedor"
        Me.tbpProveedor.UseVisualStyleBackColor = True
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Location = New System.Drawing.Point(144, 36)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(59, 13)
        Me.lblNombre.TabIndex = 4
        Me.lblNombre.Text = "Proveedor:"
        '
        'txtTercero
        '
        Me.txtTercero.SyS.AdditionalChar = ""
        Me.txtTercero.SyS.AllowNegative = False
        Me.txtTercero.SyS.AllowNullValue = False
        Me.txtTercero.SyS.AutoSelect = True
        Me.txtTercero.SyS.AutoTab = True
        Me.txtTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTercero.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Texto
        Me.txtTercero.Enabled = False
        Me.txtTercero.SyS.FormatText = Nothing
        Me.txtTercero.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.UsarAdicionalChar
        Me.txtTercero.Location = New System.Drawing.Point(144, 60)
        Me.txtTercero.Name = "txtTercero"
        Me.txtTercero.SyS.NullValue = ""
        Me.txtTercero.SyS.OmitChar = ""
        Me.txtTercero.SyS.PadLeft = ""
        Me.txtTercero.SyS.PadRight = ""
        Me.txtTercero.Size = New System.Drawing.Size(256, 20)
        Me.txtTercero.TabIndex = 5
        Me.txtTercero.SyS.TotalWidthLeft = 0
        Me.txtTercero.SyS.TotalWidthRight = 0
        Me.txtTercero.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        '
        'btnSeleccionarTercero
        '
        Me.btnSeleccionarTercero.Enabled = False
        Me.btnSeleccionarTercero.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarTercero.Location = New System.Drawing.Point(108, 56)
        Me.btnSeleccionarTercero.Name = "btnSeleccionarTercero"
        Me.btnSeleccionarTercero.Size = New System.Drawing.Size(32, 26)
        Me.btnSeleccionarTercero.TabIndex = 3
        Me.btnSeleccionarTercero.Text = "..."
        Me.btnSeleccionarTercero.UseVisualStyleBackColor = True
        '
        'txtIdentificacionTercero
        '
        Me.txtIdentificacionTercero.SyS.AdditionalChar = ""
        Me.txtIdentificacionTercero.SyS.AllowNegative = False
        Me.txtIdentificacionTercero.SyS.AllowNullValue = False
        Me.txtIdentificacionTercero.SyS.AutoSelect = True
        Me.txtIdentificacionTercero.SyS.AutoTab = False
        Me.txtIdentificacionTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtIdentificacionTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacionTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacionTercero.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Texto
        Me.txtIdentificacionTercero.Enabled = False
        Me.txtIdentificacionTercero.SyS.FormatText = Nothing
        Me.txtIdentificacionTercero.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.UsarAdicionalChar
        Me.txtIdentificacionTercero.Location = New System.Drawing.Point(8, 60)
        Me.txtIdentificacionTercero.MaxLength = 15
        Me.txtIdentificacionTercero.Name = "txtIdentificacionTercero"
        Me.txtIdentificacionTercero.SyS.NullValue = ""
        Me.txtIdentificacionTercero.SyS.OmitChar = ""
        Me.txtIdentificacionTercero.SyS.PadLeft = ""
        Me.txtIdentificacionTercero.SyS.PadRight = ""
        Me.txtIdentificacionTercero.Size = New System.Drawing.Size(92, 20)
        Me.txtIdentificacionTercero.TabIndex = 2
        Me.txtIdentificacionTercero.SyS.TotalWidthLeft = 0
        Me.txtIdentificacionTercero.SyS.TotalWidthRight = 0
        Me.txtIdentificacionTercero.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        '
        'lblIdentificacion
        '
        Me.lblIdentificacion.AutoSize = True
        Me.lblIdentificacion.Location = New System.Drawing.Point(8, 36)
        Me.lblIdentificacion.Name = "lblIdentificacion"
        Me.lblIdentificacion.Size = New System.Drawing.Size(73, 13)
        Me.lblIdentificacion.TabIndex = 1
        Me.lblIdentificacion.Text = "Identificación:"
        '
        'chkProveedor
        '
        Me.chkProveedor.AutoSize = True
        Me.chkProveedor.SyS.AutoTab = True
        Me.chkProveedor.Location = New System.Drawing.Point(8, 12)
        Me.chkProveedor.Name = "chkProveedor"
        Me.chkProveedor.Size = New System.Drawing.Size(75, 17)
        Me.chkProveedor.TabIndex = 0
        Me.chkProveedor.Text = "Proveedor"
        Me.chkProveedor.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(223, 267)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(127, 267)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 2
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmOrdenCompraImprimir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(436, 308)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrdenCompraImprimir"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir - Ordenes de pedido/compra"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tbc.ResumeLayout(False)
        Me.tbpOrdenCompra.ResumeLayout(False)
        Me.tbpOrdenCompra.PerformLayout()
        Me.tbpArticulo.ResumeLayout(False)
        Me.tbpArticulo.PerformLayout()
        Me.tbpProveedor.ResumeLayout(False)
        Me.tbpProveedor.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtResumenArticulo As SySObjects.SySRadioButton
    Friend WithEvents rbtResumenProveedor As SySObjects.SySRadioButton
    Friend WithEvents rbtResumen As SySObjects.SySRadioButton
    Friend WithEvents rbtOrdenCompra As SySObjects.SySRadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtTodos As SySObjects.SySRadioButton
    Friend WithEvents rbtDevolutivo As SySObjects.SySRadioButton
    Friend WithEvents rbtConsumo As SySObjects.SySRadioButton
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents tbpOrdenCompra As System.Windows.Forms.TabPage
    Friend WithEvents mskFechaDesde As SySObjects.SySMaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkFechaOrden As SySObjects.SySCheckBox
    Friend WithEvents chkNumOrden As SySObjects.SySCheckBox
    Friend WithEvents tbpArticulo As System.Windows.Forms.TabPage
    Friend WithEvents txtHasta As SySObjects.SySTextBox
    Friend WithEvents txtDesde As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskFechaHasta As SySObjects.SySMaskedTextBox
    Friend WithEvents chkArticulo As SySObjects.SySCheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtArticulo As SySObjects.SySTextBox
    Friend WithEvents btnSeleccionarArticulo As System.Windows.Forms.Button
    Friend WithEvents txtCodigoArticulo As SySObjects.SySTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbpProveedor As System.Windows.Forms.TabPage
    Friend WithEvents chkProveedor As SySObjects.SySCheckBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtTercero As SySObjects.SySTextBox
    Friend WithEvents btnSeleccionarTercero As System.Windows.Forms.Button
    Friend WithEvents txtIdentificacionTercero As SySObjects.SySTextBox
    Friend WithEvents lblIdentificacion As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
End Class
