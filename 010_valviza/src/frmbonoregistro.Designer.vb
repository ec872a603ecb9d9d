<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmbonoregistro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmbonoregistro))
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.txtDireccion = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTelefonos = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtIde = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCliente = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me._Label2_12 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtvalorbono = New SySObjects.SySTextBox()
        Me.cbotipobono = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.mskFecfin1 = New SySObjects.SySMaskedTextBox()
        Me.mskFecIni1 = New SySObjects.SySMaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtpuntospagados = New SySObjects.SySTextBox()
        Me.txtpuntosacumulados = New SySObjects.SySTextBox()
        Me.txtCorreo = New SySObjects.SySTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRepresentanteLegal = New SySObjects.SySTextBox()
        Me.txtFax = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcodigobono = New SySObjects.SySTextBox()
        Me.lblValorLetras = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGuardar
        '
        Me.btnGuardar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(216, 302)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(98, 28)
        Me.btnGuardar.TabIndex = 15
        Me.btnGuardar.Text = "&Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(314, 302)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
        Me.btnCancelar.TabIndex = 16
        Me.btnCancelar.Text = "&Cancelar"
        '
        'txtDireccion
        '
        Me.txtDireccion.BackColor = System.Drawing.SystemColors.Window
        Me.txtDireccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDireccion.Location = New System.Drawing.Point(118, 123)
        Me.txtDireccion.MaxLength = 100
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(257, 20)
        Me.txtDireccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDireccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDireccion.SyS.FormatText = Nothing
        Me.txtDireccion.SyS.MaxValue = 0.0R
        Me.txtDireccion.SyS.MinValue = 0.0R
        Me.txtDireccion.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "&Dirección:"
        '
        'txtTelefonos
        '
        Me.txtTelefonos.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelefonos.Location = New System.Drawing.Point(118, 96)
        Me.txtTelefonos.MaxLength = 23
        Me.txtTelefonos.Name = "txtTelefonos"
        Me.txtTelefonos.Size = New System.Drawing.Size(187, 20)
        Me.txtTelefonos.SyS.AllowNullValue = True
        Me.txtTelefonos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTelefonos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTelefonos.SyS.FormatText = Nothing
        Me.txtTelefonos.SyS.MaxValue = 0.0R
        Me.txtTelefonos.SyS.MinValue = 0.0R
        Me.txtTelefonos.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "&Teléfono(s):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Puntos pagados:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Puntos Acumulados:"
        '
        'txtIde
        '
        Me.txtIde.AcceptsReturn = True
        Me.txtIde.BackColor = System.Drawing.SystemColors.Control
        Me.txtIde.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIde.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtIde.Location = New System.Drawing.Point(46, 310)
        Me.txtIde.Name = "txtIde"
        Me.txtIde.ReadOnly = True
        Me.txtIde.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIde.Size = New System.Drawing.Size(164, 20)
        Me.txtIde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtIde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtIde.SyS.FormatText = Nothing
        Me.txtIde.SyS.MaxValue = 0.0R
        Me.txtIde.SyS.MinValue = 0.0R
        Me.txtIde.TabIndex = 21
        Me.txtIde.TabStop = False
        Me.txtIde.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 313)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "I&DE:"
        Me.Label1.Visible = False
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.SystemColors.Window
        Me.txtCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCliente.Location = New System.Drawing.Point(118, 42)
        Me.txtCliente.MaxLength = 50
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(494, 20)
        Me.txtCliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCliente.SyS.FormatText = Nothing
        Me.txtCliente.SyS.MaxValue = 0.0R
        Me.txtCliente.SyS.MinValue = 0.0R
        Me.txtCliente.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "&Nombre:"
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.AcceptsReturn = True
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdentificacion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIdentificacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdentificacion.Location = New System.Drawing.Point(118, 14)
        Me.txtIdentificacion.MaxLength = 20
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdentificacion.Size = New System.Drawing.Size(187, 20)
        Me.txtIdentificacion.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtIdentificacion.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtIdentificacion.TabIndex = 1
        '
        '_Label2_12
        '
        Me._Label2_12.AutoSize = True
        Me._Label2_12.BackColor = System.Drawing.Color.Transparent
        Me._Label2_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_12.Location = New System.Drawing.Point(12, 17)
        Me._Label2_12.Name = "_Label2_12"
        Me._Label2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_12.Size = New System.Drawing.Size(80, 13)
        Me._Label2_12.TabIndex = 0
        Me._Label2_12.Text = "&Nº Documento:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtvalorbono)
        Me.GroupBox2.Controls.Add(Me.cbotipobono)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.mskFecfin1)
        Me.GroupBox2.Controls.Add(Me.mskFecIni1)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtpuntospagados)
        Me.GroupBox2.Controls.Add(Me.txtpuntosacumulados)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 158)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(599, 104)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sistema de Puntos"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(387, 82)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 16)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Valor:"
        '
        'txtvalorbono
        '
        Me.txtvalorbono.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvalorbono.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtvalorbono.Location = New System.Drawing.Point(442, 79)
        Me.txtvalorbono.MaxLength = 20
        Me.txtvalorbono.Name = "txtvalorbono"
        Me.txtvalorbono.Size = New System.Drawing.Size(151, 22)
        Me.txtvalorbono.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalorbono.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalorbono.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtvalorbono.SyS.FormatText = Nothing
        Me.txtvalorbono.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtvalorbono.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtvalorbono.TabIndex = 30
        Me.txtvalorbono.Text = "00"
        Me.txtvalorbono.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbotipobono
        '
        Me.cbotipobono.BackColor = System.Drawing.SystemColors.Window
        Me.cbotipobono.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbotipobono.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotipobono.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbotipobono.Items.AddRange(New Object() {"Descuento Mercancia", "Abono a Deuda", "En efectivo", "En mercancia"})
        Me.cbotipobono.Location = New System.Drawing.Point(124, 81)
        Me.cbotipobono.Name = "cbotipobono"
        Me.cbotipobono.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbotipobono.Size = New System.Drawing.Size(187, 21)
        Me.cbotipobono.TabIndex = 29
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Tipo de Bono:"
        '
        'mskFecfin1
        '
        Me.mskFecfin1.Location = New System.Drawing.Point(413, 55)
        Me.mskFecfin1.Mask = "##/##/####"
        Me.mskFecfin1.Name = "mskFecfin1"
        Me.mskFecfin1.Size = New System.Drawing.Size(93, 20)
        Me.mskFecfin1.SyS.AllowNullValue = False
        Me.mskFecfin1.SyS.AutoSelect = True
        Me.mskFecfin1.SyS.AutoTab = True
        Me.mskFecfin1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecfin1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecfin1.SyS.MaxValue = ""
        Me.mskFecfin1.SyS.MinValue = ""
        Me.mskFecfin1.SyS.NullValue = ""
        Me.mskFecfin1.TabIndex = 27
        Me.mskFecfin1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFecfin1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskFecIni1
        '
        Me.mskFecIni1.Location = New System.Drawing.Point(413, 28)
        Me.mskFecIni1.Mask = "##/##/####"
        Me.mskFecIni1.Name = "mskFecIni1"
        Me.mskFecIni1.Size = New System.Drawing.Size(91, 20)
        Me.mskFecIni1.SyS.AllowNullValue = False
        Me.mskFecIni1.SyS.AutoSelect = True
        Me.mskFecIni1.SyS.AutoTab = True
        Me.mskFecIni1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecIni1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecIni1.SyS.MaxValue = ""
        Me.mskFecIni1.SyS.MinValue = ""
        Me.mskFecIni1.SyS.NullValue = ""
        Me.mskFecIni1.TabIndex = 26
        Me.mskFecIni1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFecIni1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(317, 59)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Fecha vencimiento:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(317, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Fecha Expedicion:"
        '
        'txtpuntospagados
        '
        Me.txtpuntospagados.AcceptsReturn = True
        Me.txtpuntospagados.BackColor = System.Drawing.SystemColors.Window
        Me.txtpuntospagados.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtpuntospagados.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtpuntospagados.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtpuntospagados.Location = New System.Drawing.Point(124, 55)
        Me.txtpuntospagados.MaxLength = 20
        Me.txtpuntospagados.Name = "txtpuntospagados"
        Me.txtpuntospagados.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtpuntospagados.Size = New System.Drawing.Size(187, 20)
        Me.txtpuntospagados.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtpuntospagados.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtpuntospagados.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtpuntospagados.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Double
        Me.txtpuntospagados.SyS.FormatText = Nothing
        Me.txtpuntospagados.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtpuntospagados.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtpuntospagados.TabIndex = 23
        '
        'txtpuntosacumulados
        '
        Me.txtpuntosacumulados.AcceptsReturn = True
        Me.txtpuntosacumulados.BackColor = System.Drawing.SystemColors.Window
        Me.txtpuntosacumulados.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtpuntosacumulados.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtpuntosacumulados.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtpuntosacumulados.Location = New System.Drawing.Point(124, 28)
        Me.txtpuntosacumulados.MaxLength = 20
        Me.txtpuntosacumulados.Name = "txtpuntosacumulados"
        Me.txtpuntosacumulados.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtpuntosacumulados.Size = New System.Drawing.Size(187, 20)
        Me.txtpuntosacumulados.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtpuntosacumulados.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtpuntosacumulados.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtpuntosacumulados.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtpuntosacumulados.SyS.FormatText = Nothing
        Me.txtpuntosacumulados.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtpuntosacumulados.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtpuntosacumulados.TabIndex = 22
        '
        'txtCorreo
        '
        Me.txtCorreo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorreo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtCorreo.Location = New System.Drawing.Point(425, 123)
        Me.txtCorreo.MaxLength = 100
        Me.txtCorreo.Name = "txtCorreo"
        Me.txtCorreo.Size = New System.Drawing.Size(187, 20)
        Me.txtCorreo.SyS.AdditionalChar = "abcdefghijklmnñopqrstuvwxyz._-@"
        Me.txtCorreo.SyS.AllowNullValue = True
        Me.txtCorreo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCorreo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCorreo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtCorreo.SyS.FormatText = Nothing
        Me.txtCorreo.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCorreo.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCorreo.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(381, 126)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "E-Mail:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "&Representante:"
        '
        'txtRepresentanteLegal
        '
        Me.txtRepresentanteLegal.BackColor = System.Drawing.SystemColors.Window
        Me.txtRepresentanteLegal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRepresentanteLegal.Location = New System.Drawing.Point(118, 69)
        Me.txtRepresentanteLegal.MaxLength = 50
        Me.txtRepresentanteLegal.Name = "txtRepresentanteLegal"
        Me.txtRepresentanteLegal.Size = New System.Drawing.Size(494, 20)
        Me.txtRepresentanteLegal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtRepresentanteLegal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtRepresentanteLegal.SyS.FormatText = Nothing
        Me.txtRepresentanteLegal.SyS.MaxValue = 0.0R
        Me.txtRepresentanteLegal.SyS.MinValue = 0.0R
        Me.txtRepresentanteLegal.TabIndex = 5
        '
        'txtFax
        '
        Me.txtFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtFax.Location = New System.Drawing.Point(426, 96)
        Me.txtFax.MaxLength = 23
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(187, 20)
        Me.txtFax.SyS.AllowNullValue = True
        Me.txtFax.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtFax.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtFax.SyS.FormatText = Nothing
        Me.txtFax.SyS.MaxValue = 0.0R
        Me.txtFax.SyS.MinValue = 0.0R
        Me.txtFax.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(381, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "FAX:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(311, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Codigo Bono:"
        '
        'txtcodigobono
        '
        Me.txtcodigobono.BackColor = System.Drawing.SystemColors.Window
        Me.txtcodigobono.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtcodigobono.Enabled = False
        Me.txtcodigobono.Location = New System.Drawing.Point(384, 14)
        Me.txtcodigobono.MaxLength = 50
        Me.txtcodigobono.Name = "txtcodigobono"
        Me.txtcodigobono.Size = New System.Drawing.Size(228, 20)
        Me.txtcodigobono.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcodigobono.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcodigobono.SyS.FormatText = Nothing
        Me.txtcodigobono.SyS.MaxValue = 0.0R
        Me.txtcodigobono.SyS.MinValue = 0.0R
        Me.txtcodigobono.TabIndex = 25
        '
        'lblValorLetras
        '
        Me.lblValorLetras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValorLetras.AutoSize = True
        Me.lblValorLetras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValorLetras.ForeColor = System.Drawing.Color.Red
        Me.lblValorLetras.Location = New System.Drawing.Point(30, 282)
        Me.lblValorLetras.Name = "lblValorLetras"
        Me.lblValorLetras.Size = New System.Drawing.Size(71, 13)
        Me.lblValorLetras.TabIndex = 26
        Me.lblValorLetras.Text = "Valor letras"
        '
        'frmbonoregistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(626, 342)
        Me.Controls.Add(Me.lblValorLetras)
        Me.Controls.Add(Me.txtcodigobono)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtRepresentanteLegal)
        Me.Controls.Add(Me.txtCorreo)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtDireccion)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.txtTelefonos)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me._Label2_12)
        Me.Controls.Add(Me.txtIdentificacion)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtIde)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbonoregistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bonos - Puntos"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Public WithEvents _Label2_12 As System.Windows.Forms.Label
    Public WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents txtCliente As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtIde As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTelefonos As SySObjects.SySTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As SySObjects.SySTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCorreo As SySObjects.SySTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRepresentanteLegal As SySObjects.SySTextBox
    Friend WithEvents txtFax As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtpuntosacumulados As SySObjects.SySTextBox
    Public WithEvents txtpuntospagados As SySObjects.SySTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtcodigobono As SySObjects.SySTextBox
    Friend WithEvents mskFecfin1 As SySObjects.SySMaskedTextBox
    Friend WithEvents mskFecIni1 As SySObjects.SySMaskedTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents cbotipobono As System.Windows.Forms.ComboBox
    Friend WithEvents lblValorLetras As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtvalorbono As SySObjects.SySTextBox
End Class
