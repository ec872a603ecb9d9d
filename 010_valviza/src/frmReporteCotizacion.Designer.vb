<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteCotizacion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReporteCotizacion))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtCotizacionVendedor = New SySObjects.SySRadioButton()
        Me.rbtArticuloCotizacion = New SySObjects.SySRadioButton()
        Me.rbtResumenArticulo = New SySObjects.SySRadioButton()
        Me.rbtCotizacionCliente = New SySObjects.SySRadioButton()
        Me.rbtCotizacion = New SySObjects.SySRadioButton()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpCotizacion = New System.Windows.Forms.TabPage()
        Me.mskFechaFinal = New SySObjects.SySMaskedTextBox()
        Me.mskFechaInicial = New SySObjects.SySMaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumeroCotizacionFinal = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumeroCotizacionInicial = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFechaCotizacion = New SySObjects.SySCheckBox()
        Me.chkNumeroCotizacion = New SySObjects.SySCheckBox()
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
        Me.GroupBox1.SuspendLayout()
        Me.tbc.SuspendLayout()
        Me.tbpCotizacion.SuspendLayout()
        Me.tbpArticulo.SuspendLayout()
        Me.tbpCliente.SuspendLayout()
        Me.tbpVendedor.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtCotizacionVendedor)
        Me.GroupBox1.Controls.Add(Me.rbtArticuloCotizacion)
        Me.GroupBox1.Controls.Add(Me.rbtResumenArticulo)
        Me.GroupBox1.Controls.Add(Me.rbtCotizacionCliente)
        Me.GroupBox1.Controls.Add(Me.rbtCotizacion)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(451, 113)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opciones de Impresión"
        '
        'rbtCotizacionVendedor
        '
        Me.rbtCotizacionVendedor.AutoSize = True
        Me.rbtCotizacionVendedor.Location = New System.Drawing.Point(232, 48)
        Me.rbtCotizacionVendedor.Name = "rbtCotizacionVendedor"
        Me.rbtCotizacionVendedor.Size = New System.Drawing.Size(141, 17)
        Me.rbtCotizacionVendedor.SyS.AutoTab = True
        Me.rbtCotizacionVendedor.TabIndex = 4
        Me.rbtCotizacionVendedor.Text = "Cotización por &Vendedor"
        Me.rbtCotizacionVendedor.UseVisualStyleBackColor = True
        '
        'rbtArticuloCotizacion
        '
        Me.rbtArticuloCotizacion.AutoSize = True
        Me.rbtArticuloCotizacion.Location = New System.Drawing.Point(232, 25)
        Me.rbtArticuloCotizacion.Name = "rbtArticuloCotizacion"
        Me.rbtArticuloCotizacion.Size = New System.Drawing.Size(129, 17)
        Me.rbtArticuloCotizacion.SyS.AutoTab = True
        Me.rbtArticuloCotizacion.TabIndex = 3
        Me.rbtArticuloCotizacion.Text = "&Artículo en Cotización"
        Me.rbtArticuloCotizacion.UseVisualStyleBackColor = True
        '
        'rbtResumenArticulo
        '
        Me.rbtResumenArticulo.AutoSize = True
        Me.rbtResumenArticulo.Location = New System.Drawing.Point(77, 71)
        Me.rbtResumenArticulo.Name = "rbtResumenArticulo"
        Me.rbtResumenArticulo.Size = New System.Drawing.Size(128, 17)
        Me.rbtResumenArticulo.SyS.AutoTab = True
        Me.rbtResumenArticulo.TabIndex = 2
        Me.rbtResumenArticulo.Text = "&Resumen por Artículo"
        Me.rbtResumenArticulo.UseVisualStyleBackColor = True
        '
        'rbtCotizacionCliente
        '
        Me.rbtCotizacionCliente.AutoSize = True
        Me.rbtCotizacionCliente.Location = New System.Drawing.Point(77, 48)
        Me.rbtCotizacionCliente.Name = "rbtCotizacionCliente"
        Me.rbtCotizacionCliente.Size = New System.Drawing.Size(127, 17)
        Me.rbtCotizacionCliente.SyS.AutoTab = True
        Me.rbtCotizacionCliente.TabIndex = 1
        Me.rbtCotizacionCliente.Text = "Cotizació&n por Cliente"
        Me.rbtCotizacionCliente.UseVisualStyleBackColor = True
        '
        'rbtCotizacion
        '
        Me.rbtCotizacion.AutoSize = True
        Me.rbtCotizacion.Checked = True
        Me.rbtCotizacion.Location = New System.Drawing.Point(77, 25)
        Me.rbtCotizacion.Name = "rbtCotizacion"
        Me.rbtCotizacion.Size = New System.Drawing.Size(74, 17)
        Me.rbtCotizacion.SyS.AutoTab = True
        Me.rbtCotizacion.TabIndex = 0
        Me.rbtCotizacion.TabStop = True
        Me.rbtCotizacion.Text = "Coti&zación"
        Me.rbtCotizacion.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(240, 295)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cancelar"
        '
        'btnImprimir
        '
        Me.btnImprimir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.Location = New System.Drawing.Point(136, 295)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(98, 28)
        Me.btnImprimir.TabIndex = 2
        Me.btnImprimir.Text = "&Imprimir"
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbpCotizacion)
        Me.tbc.Controls.Add(Me.tbpArticulo)
        Me.tbc.Controls.Add(Me.tbpCliente)
        Me.tbc.Controls.Add(Me.tbpVendedor)
        Me.tbc.Location = New System.Drawing.Point(12, 142)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(451, 138)
        Me.tbc.TabIndex = 1
        '
        'tbpCotizacion
        '
        Me.tbpCotizacion.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpCotizacion.Controls.Add(Me.mskFechaFinal)
        Me.tbpCotizacion.Controls.Add(Me.mskFechaInicial)
        Me.tbpCotizacion.Controls.Add(Me.Label3)
        Me.tbpCotizacion.Controls.Add(Me.Label4)
        Me.tbpCotizacion.Controls.Add(Me.txtNumeroCotizacionFinal)
        Me.tbpCotizacion.Controls.Add(Me.Label2)
        Me.tbpCotizacion.Controls.Add(Me.txtNumeroCotizacionInicial)
        Me.tbpCotizacion.Controls.Add(Me.Label1)
        Me.tbpCotizacion.Controls.Add(Me.chkFechaCotizacion)
        Me.tbpCotizacion.Controls.Add(Me.chkNumeroCotizacion)
        Me.tbpCotizacion.Location = New System.Drawing.Point(4, 22)
        Me.tbpCotizacion.Name = "tbpCotizacion"
        Me.tbpCotizacion.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpCotizacion.Size = New System.Drawing.Size(443, 112)
        Me.tbpCotizacion.TabIndex = 0
        Me.tbpCotizacion.Text = "Cotización"
        '
        'mskFechaFinal
        '
        Me.mskFechaFinal.Enabled = False
        Me.mskFechaFinal.Location = New System.Drawing.Point(325, 62)
        Me.mskFechaFinal.Mask = "00/00/0000"
        Me.mskFechaFinal.Name = "mskFechaFinal"
        Me.mskFechaFinal.Size = New System.Drawing.Size(100, 20)
        Me.mskFechaFinal.SyS.AllowNullValue = False
        Me.mskFechaFinal.SyS.AutoSelect = True
        Me.mskFechaFinal.SyS.AutoTab = True
        Me.mskFechaFinal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaFinal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaFinal.SyS.MaxValue = ""
        Me.mskFechaFinal.SyS.MinValue = ""
        Me.mskFechaFinal.SyS.NullValue = ""
        Me.mskFechaFinal.TabIndex = 9
        Me.mskFechaFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskFechaInicial
        '
        Me.mskFechaInicial.Enabled = False
        Me.mskFechaInicial.Location = New System.Drawing.Point(160, 62)
        Me.mskFechaInicial.Mask = "00/00/0000"
        Me.mskFechaInicial.Name = "mskFechaInicial"
        Me.mskFechaInicial.Size = New System.Drawing.Size(100, 20)
        Me.mskFechaInicial.SyS.AllowNullValue = False
        Me.mskFechaInicial.SyS.AutoSelect = True
        Me.mskFechaInicial.SyS.AutoTab = True
        Me.mskFechaInicial.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaInicial.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaInicial.SyS.MaxValue = ""
        Me.mskFechaInicial.SyS.MinValue = ""
        Me.mskFechaInicial.SyS.NullValue = ""
        Me.mskFechaInicial.TabIndex = 7
        Me.mskFechaInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaInicial.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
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
        Me.txtNumeroCotizacionFinal.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.IntegerData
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
        Me.txtNumeroCotizacionInicial.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.IntegerData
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
        'chkNumeroCotizacion
        '
        Me.chkNumeroCotizacion.AutoSize = True
        Me.chkNumeroCotizacion.Location = New System.Drawing.Point(9, 25)
        Me.chkNumeroCotizacion.Name = "chkNumeroCotizacion"
        Me.chkNumeroCotizacion.Size = New System.Drawing.Size(90, 17)
        Me.chkNumeroCotizacion.TabIndex = 0
        Me.chkNumeroCotizacion.Text = "Nº Co&tización"
        Me.chkNumeroCotizacion.UseVisualStyleBackColor = True
        '
        'tbpArticulo
        '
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
        Me.tbpArticulo.UseVisualStyleBackColor = True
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
        Me.txtArticulo.SyS.MaxValue = 0R
        Me.txtArticulo.SyS.MinValue = 0R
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
        Me.txtCodigoArticulo.SyS.MaxValue = 0R
        Me.txtCodigoArticulo.SyS.MinValue = 0R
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
        Me.tbpCliente.UseVisualStyleBackColor = True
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
        Me.txtCliente.SyS.MaxValue = 0R
        Me.txtCliente.SyS.MinValue = 0R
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
        Me.txtIdentificacionCliente.SyS.MaxValue = 0R
        Me.txtIdentificacionCliente.SyS.MinValue = 0R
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
        Me.tbpVendedor.UseVisualStyleBackColor = True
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
        Me.txtVendedor.SyS.MaxValue = 0R
        Me.txtVendedor.SyS.MinValue = 0R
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
        Me.txtIdentificacionVendedor.SyS.MaxValue = 0R
        Me.txtIdentificacionVendedor.SyS.MinValue = 0R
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
        'frmReporteCotizacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(475, 336)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReporteCotizacion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir - Cotización"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbc.ResumeLayout(False)
        Me.tbpCotizacion.ResumeLayout(False)
        Me.tbpCotizacion.PerformLayout()
        Me.tbpArticulo.ResumeLayout(False)
        Me.tbpArticulo.PerformLayout()
        Me.tbpCliente.ResumeLayout(False)
        Me.tbpCliente.PerformLayout()
        Me.tbpVendedor.ResumeLayout(False)
        Me.tbpVendedor.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtResumenArticulo As SySObjects.SySRadioButton
    Friend WithEvents rbtCotizacionCliente As SySObjects.SySRadioButton
    Friend WithEvents rbtCotizacion As SySObjects.SySRadioButton
    Friend WithEvents rbtCotizacionVendedor As SySObjects.SySRadioButton
    Friend WithEvents rbtArticuloCotizacion As SySObjects.SySRadioButton
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents tbpCotizacion As System.Windows.Forms.TabPage
    Friend WithEvents tbpArticulo As System.Windows.Forms.TabPage
    Friend WithEvents tbpCliente As System.Windows.Forms.TabPage
    Friend WithEvents tbpVendedor As System.Windows.Forms.TabPage
    Friend WithEvents chkFechaCotizacion As SySObjects.SySCheckBox
    Friend WithEvents chkNumeroCotizacion As SySObjects.SySCheckBox
    Friend WithEvents txtNumeroCotizacionFinal As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroCotizacionInicial As SySObjects.SySTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mskFechaInicial As SySObjects.SySMaskedTextBox
    Friend WithEvents mskFechaFinal As SySObjects.SySMaskedTextBox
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
End Class
