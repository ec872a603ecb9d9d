<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteExistencias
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReporteExistencias))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkSaldoCero = New SySObjects.SySCheckBox()
        Me.rbtArticuloMinimo = New SySObjects.SySRadioButton()
        Me.rbtArticuloMaximo = New SySObjects.SySRadioButton()
        Me.rbtExistencias = New SySObjects.SySRadioButton()
        Me.rbtTarjetaKardex = New SySObjects.SySRadioButton()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpMovimiento = New System.Windows.Forms.TabPage()
        Me.mskFechaFinal = New SySObjects.SySMaskedTextBox()
        Me.mskFechaInicial = New SySObjects.SySMaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumeroMovimientoFinal = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumeroMovimientoInicial = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFechaMovimiento = New SySObjects.SySCheckBox()
        Me.chkNumeroMovimiento = New SySObjects.SySCheckBox()
        Me.tbpArticulo = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSeleccionarArticuloFinal = New System.Windows.Forms.Button()
        Me.txtArticuloFinal = New SySObjects.SySTextBox()
        Me.txtCodigoArticuloFinal = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSeleccionarArticuloInicial = New System.Windows.Forms.Button()
        Me.txtArticuloInicial = New SySObjects.SySTextBox()
        Me.txtCodigoArticuloIncial = New SySObjects.SySTextBox()
        Me.chkArticulo = New SySObjects.SySCheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.tbc.SuspendLayout()
        Me.tbpMovimiento.SuspendLayout()
        Me.tbpArticulo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkSaldoCero)
        Me.GroupBox1.Controls.Add(Me.rbtArticuloMinimo)
        Me.GroupBox1.Controls.Add(Me.rbtArticuloMaximo)
        Me.GroupBox1.Controls.Add(Me.rbtExistencias)
        Me.GroupBox1.Controls.Add(Me.rbtTarjetaKardex)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(451, 113)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opciones de Impresión"
        '
        'chkSaldoCero
        '
        Me.chkSaldoCero.AutoSize = True
        Me.chkSaldoCero.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkSaldoCero.Location = New System.Drawing.Point(286, 53)
        Me.chkSaldoCero.Name = "chkSaldoCero"
        Me.chkSaldoCero.Size = New System.Drawing.Size(146, 17)
        Me.chkSaldoCero.TabIndex = 12
        Me.chkSaldoCero.Text = "Existencias Saldo Cero(ø)"
        Me.chkSaldoCero.UseVisualStyleBackColor = True
        '
        'rbtArticuloMinimo
        '
        Me.rbtArticuloMinimo.AutoSize = True
        Me.rbtArticuloMinimo.Location = New System.Drawing.Point(77, 82)
        Me.rbtArticuloMinimo.Name = "rbtArticuloMinimo"
        Me.rbtArticuloMinimo.Size = New System.Drawing.Size(133, 17)
        Me.rbtArticuloMinimo.SyS.AutoTab = True
        Me.rbtArticuloMinimo.TabIndex = 3
        Me.rbtArticuloMinimo.Text = "Artículos &Tope Mínimo"
        Me.rbtArticuloMinimo.UseVisualStyleBackColor = True
        '
        'rbtArticuloMaximo
        '
        Me.rbtArticuloMaximo.AutoSize = True
        Me.rbtArticuloMaximo.Location = New System.Drawing.Point(77, 63)
        Me.rbtArticuloMaximo.Name = "rbtArticuloMaximo"
        Me.rbtArticuloMaximo.Size = New System.Drawing.Size(134, 17)
        Me.rbtArticuloMaximo.SyS.AutoTab = True
        Me.rbtArticuloMaximo.TabIndex = 2
        Me.rbtArticuloMaximo.Text = "Artículos Tope &Máximo"
        Me.rbtArticuloMaximo.UseVisualStyleBackColor = True
        '
        'rbtExistencias
        '
        Me.rbtExistencias.AutoSize = True
        Me.rbtExistencias.Location = New System.Drawing.Point(77, 44)
        Me.rbtExistencias.Name = "rbtExistencias"
        Me.rbtExistencias.Size = New System.Drawing.Size(78, 17)
        Me.rbtExistencias.SyS.AutoTab = True
        Me.rbtExistencias.TabIndex = 1
        Me.rbtExistencias.Text = "E&xistencias"
        Me.rbtExistencias.UseVisualStyleBackColor = True
        '
        'rbtTarjetaKardex
        '
        Me.rbtTarjetaKardex.AutoSize = True
        Me.rbtTarjetaKardex.Checked = True
        Me.rbtTarjetaKardex.Location = New System.Drawing.Point(77, 25)
        Me.rbtTarjetaKardex.Name = "rbtTarjetaKardex"
        Me.rbtTarjetaKardex.Size = New System.Drawing.Size(94, 17)
        Me.rbtTarjetaKardex.SyS.AutoTab = True
        Me.rbtTarjetaKardex.TabIndex = 0
        Me.rbtTarjetaKardex.TabStop = True
        Me.rbtTarjetaKardex.Text = "Tarjeta &Kardex"
        Me.rbtTarjetaKardex.UseVisualStyleBackColor = True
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
        Me.tbc.Controls.Add(Me.tbpMovimiento)
        Me.tbc.Controls.Add(Me.tbpArticulo)
        Me.tbc.Location = New System.Drawing.Point(12, 142)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(451, 138)
        Me.tbc.TabIndex = 1
        '
        'tbpMovimiento
        '
        Me.tbpMovimiento.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpMovimiento.Controls.Add(Me.mskFechaFinal)
        Me.tbpMovimiento.Controls.Add(Me.mskFechaInicial)
        Me.tbpMovimiento.Controls.Add(Me.Label3)
        Me.tbpMovimiento.Controls.Add(Me.Label4)
        Me.tbpMovimiento.Controls.Add(Me.txtNumeroMovimientoFinal)
        Me.tbpMovimiento.Controls.Add(Me.Label2)
        Me.tbpMovimiento.Controls.Add(Me.txtNumeroMovimientoInicial)
        Me.tbpMovimiento.Controls.Add(Me.Label1)
        Me.tbpMovimiento.Controls.Add(Me.chkFechaMovimiento)
        Me.tbpMovimiento.Controls.Add(Me.chkNumeroMovimiento)
        Me.tbpMovimiento.Location = New System.Drawing.Point(4, 22)
        Me.tbpMovimiento.Name = "tbpMovimiento"
        Me.tbpMovimiento.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMovimiento.Size = New System.Drawing.Size(443, 112)
        Me.tbpMovimiento.TabIndex = 0
        Me.tbpMovimiento.Text = "Movimientos"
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
        'txtNumeroMovimientoFinal
        '
        Me.txtNumeroMovimientoFinal.Enabled = False
        Me.txtNumeroMovimientoFinal.Location = New System.Drawing.Point(325, 25)
        Me.txtNumeroMovimientoFinal.Name = "txtNumeroMovimientoFinal"
        Me.txtNumeroMovimientoFinal.Size = New System.Drawing.Size(100, 20)
        Me.txtNumeroMovimientoFinal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroMovimientoFinal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroMovimientoFinal.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Lng
        Me.txtNumeroMovimientoFinal.SyS.FormatText = Nothing
        Me.txtNumeroMovimientoFinal.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtNumeroMovimientoFinal.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtNumeroMovimientoFinal.TabIndex = 4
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
        'txtNumeroMovimientoInicial
        '
        Me.txtNumeroMovimientoInicial.Enabled = False
        Me.txtNumeroMovimientoInicial.Location = New System.Drawing.Point(160, 25)
        Me.txtNumeroMovimientoInicial.Name = "txtNumeroMovimientoInicial"
        Me.txtNumeroMovimientoInicial.Size = New System.Drawing.Size(100, 20)
        Me.txtNumeroMovimientoInicial.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroMovimientoInicial.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroMovimientoInicial.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Lng
        Me.txtNumeroMovimientoInicial.SyS.FormatText = Nothing
        Me.txtNumeroMovimientoInicial.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtNumeroMovimientoInicial.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtNumeroMovimientoInicial.TabIndex = 2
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
        'chkFechaMovimiento
        '
        Me.chkFechaMovimiento.AutoSize = True
        Me.chkFechaMovimiento.Location = New System.Drawing.Point(9, 62)
        Me.chkFechaMovimiento.Name = "chkFechaMovimiento"
        Me.chkFechaMovimiento.Size = New System.Drawing.Size(56, 17)
        Me.chkFechaMovimiento.TabIndex = 5
        Me.chkFechaMovimiento.Text = "&Fecha"
        Me.chkFechaMovimiento.UseVisualStyleBackColor = True
        '
        'chkNumeroMovimiento
        '
        Me.chkNumeroMovimiento.AutoSize = True
        Me.chkNumeroMovimiento.Location = New System.Drawing.Point(9, 25)
        Me.chkNumeroMovimiento.Name = "chkNumeroMovimiento"
        Me.chkNumeroMovimiento.Size = New System.Drawing.Size(94, 17)
        Me.chkNumeroMovimiento.TabIndex = 0
        Me.chkNumeroMovimiento.Text = "Nº &Novimiento"
        Me.chkNumeroMovimiento.UseVisualStyleBackColor = True
        '
        'tbpArticulo
        '
        Me.tbpArticulo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpArticulo.Controls.Add(Me.Label6)
        Me.tbpArticulo.Controls.Add(Me.btnSeleccionarArticuloFinal)
        Me.tbpArticulo.Controls.Add(Me.txtArticuloFinal)
        Me.tbpArticulo.Controls.Add(Me.txtCodigoArticuloFinal)
        Me.tbpArticulo.Controls.Add(Me.Label5)
        Me.tbpArticulo.Controls.Add(Me.btnSeleccionarArticuloInicial)
        Me.tbpArticulo.Controls.Add(Me.txtArticuloInicial)
        Me.tbpArticulo.Controls.Add(Me.txtCodigoArticuloIncial)
        Me.tbpArticulo.Controls.Add(Me.chkArticulo)
        Me.tbpArticulo.Location = New System.Drawing.Point(4, 22)
        Me.tbpArticulo.Name = "tbpArticulo"
        Me.tbpArticulo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpArticulo.Size = New System.Drawing.Size(443, 112)
        Me.tbpArticulo.TabIndex = 1
        Me.tbpArticulo.Text = "Artículo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(73, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Hasta:"
        '
        'btnSeleccionarArticuloFinal
        '
        Me.btnSeleccionarArticuloFinal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSeleccionarArticuloFinal.Enabled = False
        Me.btnSeleccionarArticuloFinal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarArticuloFinal.Location = New System.Drawing.Point(157, 78)
        Me.btnSeleccionarArticuloFinal.Name = "btnSeleccionarArticuloFinal"
        Me.btnSeleccionarArticuloFinal.Size = New System.Drawing.Size(28, 21)
        Me.btnSeleccionarArticuloFinal.TabIndex = 7
        Me.btnSeleccionarArticuloFinal.TabStop = False
        Me.btnSeleccionarArticuloFinal.Text = "..."
        '
        'txtArticuloFinal
        '
        Me.txtArticuloFinal.AcceptsReturn = True
        Me.txtArticuloFinal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArticuloFinal.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticuloFinal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArticuloFinal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtArticuloFinal.Location = New System.Drawing.Point(188, 78)
        Me.txtArticuloFinal.Name = "txtArticuloFinal"
        Me.txtArticuloFinal.ReadOnly = True
        Me.txtArticuloFinal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArticuloFinal.Size = New System.Drawing.Size(249, 20)
        Me.txtArticuloFinal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtArticuloFinal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtArticuloFinal.SyS.FormatText = Nothing
        Me.txtArticuloFinal.SyS.MaxValue = 0R
        Me.txtArticuloFinal.SyS.MinValue = 0R
        Me.txtArticuloFinal.TabIndex = 8
        Me.txtArticuloFinal.TabStop = False
        '
        'txtCodigoArticuloFinal
        '
        Me.txtCodigoArticuloFinal.AcceptsReturn = True
        Me.txtCodigoArticuloFinal.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigoArticuloFinal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoArticuloFinal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodigoArticuloFinal.Enabled = False
        Me.txtCodigoArticuloFinal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoArticuloFinal.Location = New System.Drawing.Point(73, 78)
        Me.txtCodigoArticuloFinal.MaxLength = 15
        Me.txtCodigoArticuloFinal.Name = "txtCodigoArticuloFinal"
        Me.txtCodigoArticuloFinal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodigoArticuloFinal.Size = New System.Drawing.Size(82, 20)
        Me.txtCodigoArticuloFinal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoArticuloFinal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoArticuloFinal.SyS.FormatText = Nothing
        Me.txtCodigoArticuloFinal.SyS.MaxValue = 0R
        Me.txtCodigoArticuloFinal.SyS.MinValue = 0R
        Me.txtCodigoArticuloFinal.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(73, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Desde:"
        '
        'btnSeleccionarArticuloInicial
        '
        Me.btnSeleccionarArticuloInicial.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSeleccionarArticuloInicial.Enabled = False
        Me.btnSeleccionarArticuloInicial.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarArticuloInicial.Location = New System.Drawing.Point(157, 31)
        Me.btnSeleccionarArticuloInicial.Name = "btnSeleccionarArticuloInicial"
        Me.btnSeleccionarArticuloInicial.Size = New System.Drawing.Size(28, 21)
        Me.btnSeleccionarArticuloInicial.TabIndex = 3
        Me.btnSeleccionarArticuloInicial.TabStop = False
        Me.btnSeleccionarArticuloInicial.Text = "..."
        '
        'txtArticuloInicial
        '
        Me.txtArticuloInicial.AcceptsReturn = True
        Me.txtArticuloInicial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArticuloInicial.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticuloInicial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArticuloInicial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtArticuloInicial.Location = New System.Drawing.Point(188, 31)
        Me.txtArticuloInicial.Name = "txtArticuloInicial"
        Me.txtArticuloInicial.ReadOnly = True
        Me.txtArticuloInicial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArticuloInicial.Size = New System.Drawing.Size(249, 20)
        Me.txtArticuloInicial.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtArticuloInicial.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtArticuloInicial.SyS.FormatText = Nothing
        Me.txtArticuloInicial.SyS.MaxValue = 0R
        Me.txtArticuloInicial.SyS.MinValue = 0R
        Me.txtArticuloInicial.TabIndex = 4
        Me.txtArticuloInicial.TabStop = False
        '
        'txtCodigoArticuloIncial
        '
        Me.txtCodigoArticuloIncial.AcceptsReturn = True
        Me.txtCodigoArticuloIncial.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigoArticuloIncial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoArticuloIncial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodigoArticuloIncial.Enabled = False
        Me.txtCodigoArticuloIncial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoArticuloIncial.Location = New System.Drawing.Point(73, 31)
        Me.txtCodigoArticuloIncial.MaxLength = 15
        Me.txtCodigoArticuloIncial.Name = "txtCodigoArticuloIncial"
        Me.txtCodigoArticuloIncial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodigoArticuloIncial.Size = New System.Drawing.Size(82, 20)
        Me.txtCodigoArticuloIncial.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoArticuloIncial.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoArticuloIncial.SyS.FormatText = Nothing
        Me.txtCodigoArticuloIncial.SyS.MaxValue = 0R
        Me.txtCodigoArticuloIncial.SyS.MinValue = 0R
        Me.txtCodigoArticuloIncial.TabIndex = 2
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
        'frmReporteExistencias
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
        Me.Name = "frmReporteExistencias"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir - Existencias"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbc.ResumeLayout(False)
        Me.tbpMovimiento.ResumeLayout(False)
        Me.tbpMovimiento.PerformLayout()
        Me.tbpArticulo.ResumeLayout(False)
        Me.tbpArticulo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbtArticuloMaximo As SySObjects.SySRadioButton
    Friend WithEvents rbtExistencias As SySObjects.SySRadioButton
    Friend WithEvents rbtTarjetaKardex As SySObjects.SySRadioButton
    Friend WithEvents rbtArticuloMinimo As SySObjects.SySRadioButton
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnImprimir As Button
    Friend WithEvents tbc As TabControl
    Friend WithEvents tbpMovimiento As TabPage
    Friend WithEvents tbpArticulo As TabPage
    Friend WithEvents chkFechaMovimiento As SySObjects.SySCheckBox
    Friend WithEvents chkNumeroMovimiento As SySObjects.SySCheckBox
    Friend WithEvents txtNumeroMovimientoFinal As SySObjects.SySTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtNumeroMovimientoInicial As SySObjects.SySTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents mskFechaInicial As SySObjects.SySMaskedTextBox
    Friend WithEvents mskFechaFinal As SySObjects.SySMaskedTextBox
    Friend WithEvents chkArticulo As SySObjects.SySCheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents btnSeleccionarArticuloInicial As Button
    Public WithEvents txtArticuloInicial As SySObjects.SySTextBox
    Public WithEvents txtCodigoArticuloIncial As SySObjects.SySTextBox
    Friend WithEvents chkSaldoCero As SySObjects.SySCheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents btnSeleccionarArticuloFinal As Button
    Public WithEvents txtArticuloFinal As SySObjects.SySTextBox
    Public WithEvents txtCodigoArticuloFinal As SySObjects.SySTextBox
End Class
