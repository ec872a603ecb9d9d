Partial Class frmDatosGenerales
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatosGenerales))
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.chkDescargarInventario = New SySObjects.SySCheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Entidad = New System.Windows.Forms.TabPage()
        Me.grpTipoArticuloServicio = New System.Windows.Forms.GroupBox()
        Me.Rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.txturldian2 = New SySObjects.SySTextBox()
        Me.txturldian1 = New SySObjects.SySTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txttoken = New SySObjects.SySTextBox()
        Me.txttipodian = New SySObjects.SySTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtcorreo = New SySObjects.SySTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtclavecertificado = New SySObjects.SySTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtnombredepar = New SySObjects.SySTextBox()
        Me.txtnombremunicipio = New SySObjects.SySTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtcodigodepartamento = New SySObjects.SySTextBox()
        Me.txtcodigomunicipio = New SySObjects.SySTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtFax = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCargo = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNitGerente = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.txtNIT = New SySObjects.SySTextBox()
        Me.txtDireccion = New SySObjects.SySTextBox()
        Me.txtTelefono = New SySObjects.SySTextBox()
        Me.txtGerente = New SySObjects.SySTextBox()
        Me._lblLabels_1 = New System.Windows.Forms.Label()
        Me._lblLabels_2 = New System.Windows.Forms.Label()
        Me._lblLabels_5 = New System.Windows.Forms.Label()
        Me._lblLabels_6 = New System.Windows.Forms.Label()
        Me._lblLabels_9 = New System.Windows.Forms.Label()
        Me.General = New System.Windows.Forms.TabPage()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtsetpruebasnomina = New SySObjects.SySTextBox()
        Me.txtclavesoftwarenomina = New SySObjects.SySTextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtidsoftwarenomina = New SySObjects.SySTextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtnumeraciondocs = New SySObjects.SySTextBox()
        Me.mskfechadocs = New SySObjects.SySMaskedTextBox()
        Me.txtprefijodocs = New SySObjects.SySTextBox()
        Me.txtclavedocs = New SySObjects.SySTextBox()
        Me.txtresoluciondocs = New SySObjects.SySTextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtnumeracionpos = New SySObjects.SySTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.mskfechapos = New SySObjects.SySMaskedTextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtprefijopos = New SySObjects.SySTextBox()
        Me.txtclavepos = New SySObjects.SySTextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtsetpruebaspos = New SySObjects.SySTextBox()
        Me.txtsetpruebas = New SySObjects.SySTextBox()
        Me.txtclavesoftwarepos = New SySObjects.SySTextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtidsoftwarepos = New SySObjects.SySTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtclavesoftware = New SySObjects.SySTextBox()
        Me.txtidsoftware = New SySObjects.SySTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtresolucionvalviza = New SySObjects.SySTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkdian = New SySObjects.SySCheckBox()
        Me.chkcliente = New SySObjects.SySCheckBox()
        Me.txtclave = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtnumeracion = New SySObjects.SySTextBox()
        Me.mskFecha = New SySObjects.SySMaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtprefijo = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtObservacion = New SySObjects.SySTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtResolucionFacturacion = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEslogan = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Logo = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picEncabezadoDerecho = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picEncabezadoIzquierdo = New System.Windows.Forms.PictureBox()
        Me.ofdDataBase = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SySRadioButton1 = New SySObjects.SySRadioButton()
        Me.SySRadioButton2 = New SySObjects.SySRadioButton()
        Me.TabControl1.SuspendLayout()
        Me.Entidad.SuspendLayout()
        Me.grpTipoArticuloServicio.SuspendLayout()
        Me.General.SuspendLayout()
        Me.Logo.SuspendLayout()
        CType(Me.picEncabezadoDerecho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEncabezadoIzquierdo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(329, 479)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseCompatibleTextRendering = True
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(195, 479)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'chkDescargarInventario
        '
        Me.chkDescargarInventario.AutoSize = True
        Me.chkDescargarInventario.Location = New System.Drawing.Point(16, 257)
        Me.chkDescargarInventario.Name = "chkDescargarInventario"
        Me.chkDescargarInventario.Size = New System.Drawing.Size(124, 17)
        Me.chkDescargarInventario.TabIndex = 4
        Me.chkDescargarInventario.Text = "Descargar inventario"
        Me.chkDescargarInventario.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Entidad)
        Me.TabControl1.Controls.Add(Me.General)
        Me.TabControl1.Controls.Add(Me.Logo)
        Me.TabControl1.Location = New System.Drawing.Point(12, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(620, 469)
        Me.TabControl1.TabIndex = 0
        '
        'Entidad
        '
        Me.Entidad.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Entidad.Controls.Add(Me.GroupBox1)
        Me.Entidad.Controls.Add(Me.grpTipoArticuloServicio)
        Me.Entidad.Controls.Add(Me.txturldian2)
        Me.Entidad.Controls.Add(Me.txturldian1)
        Me.Entidad.Controls.Add(Me.Label21)
        Me.Entidad.Controls.Add(Me.Label20)
        Me.Entidad.Controls.Add(Me.Label25)
        Me.Entidad.Controls.Add(Me.txttoken)
        Me.Entidad.Controls.Add(Me.txttipodian)
        Me.Entidad.Controls.Add(Me.Label24)
        Me.Entidad.Controls.Add(Me.txtcorreo)
        Me.Entidad.Controls.Add(Me.Label23)
        Me.Entidad.Controls.Add(Me.txtclavecertificado)
        Me.Entidad.Controls.Add(Me.Label22)
        Me.Entidad.Controls.Add(Me.txtnombredepar)
        Me.Entidad.Controls.Add(Me.txtnombremunicipio)
        Me.Entidad.Controls.Add(Me.Label17)
        Me.Entidad.Controls.Add(Me.Label16)
        Me.Entidad.Controls.Add(Me.txtcodigodepartamento)
        Me.Entidad.Controls.Add(Me.txtcodigomunicipio)
        Me.Entidad.Controls.Add(Me.Label15)
        Me.Entidad.Controls.Add(Me.Label14)
        Me.Entidad.Controls.Add(Me.txtFax)
        Me.Entidad.Controls.Add(Me.Label7)
        Me.Entidad.Controls.Add(Me.txtCargo)
        Me.Entidad.Controls.Add(Me.Label4)
        Me.Entidad.Controls.Add(Me.txtNitGerente)
        Me.Entidad.Controls.Add(Me.Label3)
        Me.Entidad.Controls.Add(Me.txtNombre)
        Me.Entidad.Controls.Add(Me.txtNIT)
        Me.Entidad.Controls.Add(Me.txtDireccion)
        Me.Entidad.Controls.Add(Me.txtTelefono)
        Me.Entidad.Controls.Add(Me.txtGerente)
        Me.Entidad.Controls.Add(Me._lblLabels_1)
        Me.Entidad.Controls.Add(Me._lblLabels_2)
        Me.Entidad.Controls.Add(Me._lblLabels_5)
        Me.Entidad.Controls.Add(Me._lblLabels_6)
        Me.Entidad.Controls.Add(Me._lblLabels_9)
        Me.Entidad.Location = New System.Drawing.Point(4, 22)
        Me.Entidad.Name = "Entidad"
        Me.Entidad.Padding = New System.Windows.Forms.Padding(3)
        Me.Entidad.Size = New System.Drawing.Size(612, 443)
        Me.Entidad.TabIndex = 0
        Me.Entidad.Text = "Entidad"
        '
        'grpTipoArticuloServicio
        '
        Me.grpTipoArticuloServicio.Controls.Add(Me.Rbtno)
        Me.grpTipoArticuloServicio.Controls.Add(Me.rbtsi)
        Me.grpTipoArticuloServicio.Location = New System.Drawing.Point(6, 393)
        Me.grpTipoArticuloServicio.Name = "grpTipoArticuloServicio"
        Me.grpTipoArticuloServicio.Size = New System.Drawing.Size(241, 45)
        Me.grpTipoArticuloServicio.TabIndex = 61
        Me.grpTipoArticuloServicio.TabStop = False
        Me.grpTipoArticuloServicio.Text = "Manejo de costo producto"
        '
        'Rbtno
        '
        Me.Rbtno.AutoSize = True
        Me.Rbtno.Location = New System.Drawing.Point(88, 24)
        Me.Rbtno.Name = "Rbtno"
        Me.Rbtno.Size = New System.Drawing.Size(91, 17)
        Me.Rbtno.SyS.AutoTab = True
        Me.Rbtno.TabIndex = 1
        Me.Rbtno.Text = "Ultimo ingreso"
        Me.Rbtno.UseVisualStyleBackColor = True
        '
        'rbtsi
        '
        Me.rbtsi.AutoSize = True
        Me.rbtsi.Checked = True
        Me.rbtsi.Location = New System.Drawing.Point(12, 24)
        Me.rbtsi.Name = "rbtsi"
        Me.rbtsi.Size = New System.Drawing.Size(69, 17)
        Me.rbtsi.SyS.AutoTab = True
        Me.rbtsi.TabIndex = 0
        Me.rbtsi.TabStop = True
        Me.rbtsi.Text = "Promedio"
        Me.rbtsi.UseVisualStyleBackColor = True
        '
        'txturldian2
        '
        Me.txturldian2.AcceptsReturn = True
        Me.txturldian2.BackColor = System.Drawing.SystemColors.Window
        Me.txturldian2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txturldian2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txturldian2.Location = New System.Drawing.Point(72, 367)
        Me.txturldian2.MaxLength = 200
        Me.txturldian2.Name = "txturldian2"
        Me.txturldian2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txturldian2.Size = New System.Drawing.Size(532, 20)
        Me.txturldian2.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txturldian2.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txturldian2.SyS.FormatText = Nothing
        Me.txturldian2.SyS.MaxValue = 0R
        Me.txturldian2.SyS.MinValue = 0R
        Me.txturldian2.TabIndex = 60
        '
        'txturldian1
        '
        Me.txturldian1.AcceptsReturn = True
        Me.txturldian1.BackColor = System.Drawing.SystemColors.Window
        Me.txturldian1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txturldian1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txturldian1.Location = New System.Drawing.Point(72, 341)
        Me.txturldian1.MaxLength = 200
        Me.txturldian1.Name = "txturldian1"
        Me.txturldian1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txturldian1.Size = New System.Drawing.Size(532, 20)
        Me.txturldian1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txturldian1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txturldian1.SyS.FormatText = Nothing
        Me.txturldian1.SyS.MaxValue = 0R
        Me.txturldian1.SyS.MinValue = 0R
        Me.txturldian1.TabIndex = 59
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(13, 370)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "url Api:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(13, 344)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(53, 13)
        Me.Label20.TabIndex = 57
        Me.Label20.Text = "url dian 1:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(7, 278)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(129, 13)
        Me.Label25.TabIndex = 31
        Me.Label25.Text = "Tokem empresa Api Dian:"
        '
        'txttoken
        '
        Me.txttoken.AcceptsReturn = True
        Me.txttoken.BackColor = System.Drawing.SystemColors.Window
        Me.txttoken.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txttoken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txttoken.Location = New System.Drawing.Point(137, 271)
        Me.txttoken.MaxLength = 100
        Me.txttoken.Name = "txttoken"
        Me.txttoken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttoken.Size = New System.Drawing.Size(469, 20)
        Me.txttoken.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txttoken.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txttoken.SyS.FormatText = Nothing
        Me.txttoken.SyS.MaxValue = 0R
        Me.txttoken.SyS.MinValue = 0R
        Me.txttoken.TabIndex = 30
        '
        'txttipodian
        '
        Me.txttipodian.AcceptsReturn = True
        Me.txttipodian.BackColor = System.Drawing.SystemColors.Window
        Me.txttipodian.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txttipodian.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txttipodian.Location = New System.Drawing.Point(338, 11)
        Me.txttipodian.MaxLength = 2
        Me.txttipodian.Name = "txttipodian"
        Me.txttipodian.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttipodian.Size = New System.Drawing.Size(268, 20)
        Me.txttipodian.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txttipodian.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txttipodian.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txttipodian.SyS.FormatText = Nothing
        Me.txttipodian.SyS.MaxValue = 9.223372036854776E+18R
        Me.txttipodian.SyS.MinValue = -9.223372036854776E+18R
        Me.txttipodian.TabIndex = 29
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(275, 14)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(56, 13)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = "Tipo Dian:"
        '
        'txtcorreo
        '
        Me.txtcorreo.AcceptsReturn = True
        Me.txtcorreo.BackColor = System.Drawing.SystemColors.Window
        Me.txtcorreo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcorreo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcorreo.Location = New System.Drawing.Point(137, 303)
        Me.txtcorreo.MaxLength = 40
        Me.txtcorreo.Name = "txtcorreo"
        Me.txtcorreo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcorreo.Size = New System.Drawing.Size(469, 20)
        Me.txtcorreo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcorreo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcorreo.SyS.FormatText = Nothing
        Me.txtcorreo.SyS.MaxValue = 0R
        Me.txtcorreo.SyS.MinValue = 0R
        Me.txtcorreo.TabIndex = 27
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(7, 310)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(84, 13)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "Correo empresa:"
        '
        'txtclavecertificado
        '
        Me.txtclavecertificado.AcceptsReturn = True
        Me.txtclavecertificado.BackColor = System.Drawing.SystemColors.Window
        Me.txtclavecertificado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtclavecertificado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtclavecertificado.Location = New System.Drawing.Point(137, 245)
        Me.txtclavecertificado.MaxLength = 40
        Me.txtclavecertificado.Name = "txtclavecertificado"
        Me.txtclavecertificado.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtclavecertificado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtclavecertificado.Size = New System.Drawing.Size(469, 20)
        Me.txtclavecertificado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtclavecertificado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtclavecertificado.SyS.FormatText = Nothing
        Me.txtclavecertificado.SyS.MaxValue = 0R
        Me.txtclavecertificado.SyS.MinValue = 0R
        Me.txtclavecertificado.TabIndex = 25
        Me.txtclavecertificado.UseSystemPasswordChar = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(7, 248)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(121, 13)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "Clave certificado Digital:"
        '
        'txtnombredepar
        '
        Me.txtnombredepar.AcceptsReturn = True
        Me.txtnombredepar.BackColor = System.Drawing.SystemColors.Window
        Me.txtnombredepar.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtnombredepar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtnombredepar.Location = New System.Drawing.Point(338, 212)
        Me.txtnombredepar.MaxLength = 40
        Me.txtnombredepar.Name = "txtnombredepar"
        Me.txtnombredepar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtnombredepar.Size = New System.Drawing.Size(268, 20)
        Me.txtnombredepar.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtnombredepar.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtnombredepar.SyS.FormatText = Nothing
        Me.txtnombredepar.SyS.MaxValue = 0R
        Me.txtnombredepar.SyS.MinValue = 0R
        Me.txtnombredepar.TabIndex = 23
        '
        'txtnombremunicipio
        '
        Me.txtnombremunicipio.AcceptsReturn = True
        Me.txtnombremunicipio.BackColor = System.Drawing.SystemColors.Window
        Me.txtnombremunicipio.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtnombremunicipio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtnombremunicipio.Location = New System.Drawing.Point(337, 190)
        Me.txtnombremunicipio.MaxLength = 40
        Me.txtnombremunicipio.Name = "txtnombremunicipio"
        Me.txtnombremunicipio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtnombremunicipio.Size = New System.Drawing.Size(269, 20)
        Me.txtnombremunicipio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtnombremunicipio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtnombremunicipio.SyS.FormatText = Nothing
        Me.txtnombremunicipio.SyS.MaxValue = 0R
        Me.txtnombremunicipio.SyS.MinValue = 0R
        Me.txtnombremunicipio.TabIndex = 22
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(236, 215)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(79, 13)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "Nombre Depar:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(236, 190)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(95, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Nombre Municipio:"
        '
        'txtcodigodepartamento
        '
        Me.txtcodigodepartamento.AcceptsReturn = True
        Me.txtcodigodepartamento.BackColor = System.Drawing.SystemColors.Window
        Me.txtcodigodepartamento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcodigodepartamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcodigodepartamento.Location = New System.Drawing.Point(137, 212)
        Me.txtcodigodepartamento.MaxLength = 15
        Me.txtcodigodepartamento.Name = "txtcodigodepartamento"
        Me.txtcodigodepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcodigodepartamento.Size = New System.Drawing.Size(81, 20)
        Me.txtcodigodepartamento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcodigodepartamento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcodigodepartamento.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtcodigodepartamento.SyS.FormatText = Nothing
        Me.txtcodigodepartamento.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtcodigodepartamento.SyS.MinValue = -9.223372036854776E+18R
        Me.txtcodigodepartamento.TabIndex = 19
        '
        'txtcodigomunicipio
        '
        Me.txtcodigomunicipio.AcceptsReturn = True
        Me.txtcodigomunicipio.BackColor = System.Drawing.SystemColors.Window
        Me.txtcodigomunicipio.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcodigomunicipio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcodigomunicipio.Location = New System.Drawing.Point(137, 187)
        Me.txtcodigomunicipio.MaxLength = 15
        Me.txtcodigomunicipio.Name = "txtcodigomunicipio"
        Me.txtcodigomunicipio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcodigomunicipio.Size = New System.Drawing.Size(81, 20)
        Me.txtcodigomunicipio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcodigomunicipio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcodigomunicipio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtcodigomunicipio.SyS.FormatText = Nothing
        Me.txtcodigomunicipio.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtcodigomunicipio.SyS.MinValue = -9.223372036854776E+18R
        Me.txtcodigomunicipio.TabIndex = 18
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(7, 211)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(136, 13)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Codigo post Departamento:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(7, 190)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(115, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Codigo Post Municipio:"
        '
        'txtFax
        '
        Me.txtFax.AcceptsReturn = True
        Me.txtFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFax.Location = New System.Drawing.Point(358, 61)
        Me.txtFax.MaxLength = 15
        Me.txtFax.Name = "txtFax"
        Me.txtFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFax.Size = New System.Drawing.Size(251, 20)
        Me.txtFax.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtFax.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtFax.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtFax.SyS.FormatText = Nothing
        Me.txtFax.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtFax.SyS.MinValue = -9.223372036854776E+18R
        Me.txtFax.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(236, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(124, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Consecutivo Envio Dian:"
        '
        'txtCargo
        '
        Me.txtCargo.AcceptsReturn = True
        Me.txtCargo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCargo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCargo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCargo.Location = New System.Drawing.Point(72, 164)
        Me.txtCargo.MaxLength = 60
        Me.txtCargo.Name = "txtCargo"
        Me.txtCargo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCargo.Size = New System.Drawing.Size(534, 20)
        Me.txtCargo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCargo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCargo.SyS.FormatText = Nothing
        Me.txtCargo.SyS.MaxValue = 0R
        Me.txtCargo.SyS.MinValue = 0R
        Me.txtCargo.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(7, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Cargo:"
        '
        'txtNitGerente
        '
        Me.txtNitGerente.AcceptsReturn = True
        Me.txtNitGerente.BackColor = System.Drawing.SystemColors.Window
        Me.txtNitGerente.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNitGerente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNitGerente.Location = New System.Drawing.Point(72, 112)
        Me.txtNitGerente.MaxLength = 40
        Me.txtNitGerente.Name = "txtNitGerente"
        Me.txtNitGerente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNitGerente.Size = New System.Drawing.Size(534, 20)
        Me.txtNitGerente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNitGerente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNitGerente.SyS.FormatText = Nothing
        Me.txtNitGerente.SyS.MaxValue = 0R
        Me.txtNitGerente.SyS.MinValue = 0R
        Me.txtNitGerente.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Nit gerente:"
        '
        'txtNombre
        '
        Me.txtNombre.AcceptsReturn = True
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombre.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNombre.Location = New System.Drawing.Point(72, 36)
        Me.txtNombre.MaxLength = 40
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombre.Size = New System.Drawing.Size(534, 20)
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0R
        Me.txtNombre.SyS.MinValue = 0R
        Me.txtNombre.TabIndex = 3
        '
        'txtNIT
        '
        Me.txtNIT.AcceptsReturn = True
        Me.txtNIT.BackColor = System.Drawing.SystemColors.Window
        Me.txtNIT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNIT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNIT.Location = New System.Drawing.Point(72, 11)
        Me.txtNIT.MaxLength = 15
        Me.txtNIT.Name = "txtNIT"
        Me.txtNIT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNIT.Size = New System.Drawing.Size(197, 20)
        Me.txtNIT.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNIT.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNIT.SyS.FormatText = Nothing
        Me.txtNIT.SyS.MaxValue = 0R
        Me.txtNIT.SyS.MinValue = 0R
        Me.txtNIT.TabIndex = 1
        '
        'txtDireccion
        '
        Me.txtDireccion.AcceptsReturn = True
        Me.txtDireccion.BackColor = System.Drawing.SystemColors.Window
        Me.txtDireccion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDireccion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDireccion.Location = New System.Drawing.Point(72, 87)
        Me.txtDireccion.MaxLength = 40
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDireccion.Size = New System.Drawing.Size(534, 20)
        Me.txtDireccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDireccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDireccion.SyS.FormatText = Nothing
        Me.txtDireccion.SyS.MaxValue = 0R
        Me.txtDireccion.SyS.MinValue = 0R
        Me.txtDireccion.TabIndex = 9
        '
        'txtTelefono
        '
        Me.txtTelefono.AcceptsReturn = True
        Me.txtTelefono.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelefono.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTelefono.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTelefono.Location = New System.Drawing.Point(72, 61)
        Me.txtTelefono.MaxLength = 15
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTelefono.Size = New System.Drawing.Size(156, 20)
        Me.txtTelefono.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTelefono.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTelefono.SyS.FormatText = Nothing
        Me.txtTelefono.SyS.MaxValue = 0R
        Me.txtTelefono.SyS.MinValue = 0R
        Me.txtTelefono.TabIndex = 5
        '
        'txtGerente
        '
        Me.txtGerente.AcceptsReturn = True
        Me.txtGerente.BackColor = System.Drawing.SystemColors.Window
        Me.txtGerente.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGerente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGerente.Location = New System.Drawing.Point(72, 139)
        Me.txtGerente.MaxLength = 50
        Me.txtGerente.Name = "txtGerente"
        Me.txtGerente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGerente.Size = New System.Drawing.Size(534, 20)
        Me.txtGerente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtGerente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtGerente.SyS.FormatText = Nothing
        Me.txtGerente.SyS.MaxValue = 0R
        Me.txtGerente.SyS.MinValue = 0R
        Me.txtGerente.TabIndex = 13
        '
        '_lblLabels_1
        '
        Me._lblLabels_1.AutoSize = True
        Me._lblLabels_1.BackColor = System.Drawing.Color.Transparent
        Me._lblLabels_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_1.Location = New System.Drawing.Point(7, 39)
        Me._lblLabels_1.Name = "_lblLabels_1"
        Me._lblLabels_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_1.Size = New System.Drawing.Size(47, 13)
        Me._lblLabels_1.TabIndex = 2
        Me._lblLabels_1.Text = "Nombre:"
        '
        '_lblLabels_2
        '
        Me._lblLabels_2.AutoSize = True
        Me._lblLabels_2.BackColor = System.Drawing.Color.Transparent
        Me._lblLabels_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_2.Location = New System.Drawing.Point(7, 14)
        Me._lblLabels_2.Name = "_lblLabels_2"
        Me._lblLabels_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_2.Size = New System.Drawing.Size(23, 13)
        Me._lblLabels_2.TabIndex = 0
        Me._lblLabels_2.Text = "Nit:"
        '
        '_lblLabels_5
        '
        Me._lblLabels_5.AutoSize = True
        Me._lblLabels_5.BackColor = System.Drawing.Color.Transparent
        Me._lblLabels_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_5.Location = New System.Drawing.Point(7, 90)
        Me._lblLabels_5.Name = "_lblLabels_5"
        Me._lblLabels_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_5.Size = New System.Drawing.Size(55, 13)
        Me._lblLabels_5.TabIndex = 8
        Me._lblLabels_5.Text = "Dirección:"
        '
        '_lblLabels_6
        '
        Me._lblLabels_6.AutoSize = True
        Me._lblLabels_6.BackColor = System.Drawing.Color.Transparent
        Me._lblLabels_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_6.Location = New System.Drawing.Point(7, 64)
        Me._lblLabels_6.Name = "_lblLabels_6"
        Me._lblLabels_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_6.Size = New System.Drawing.Size(52, 13)
        Me._lblLabels_6.TabIndex = 4
        Me._lblLabels_6.Text = "Teléfono:"
        '
        '_lblLabels_9
        '
        Me._lblLabels_9.AutoSize = True
        Me._lblLabels_9.BackColor = System.Drawing.Color.Transparent
        Me._lblLabels_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_9.Location = New System.Drawing.Point(7, 143)
        Me._lblLabels_9.Name = "_lblLabels_9"
        Me._lblLabels_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_9.Size = New System.Drawing.Size(48, 13)
        Me._lblLabels_9.TabIndex = 12
        Me._lblLabels_9.Text = "Gerente:"
        '
        'General
        '
        Me.General.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.General.Controls.Add(Me.Label39)
        Me.General.Controls.Add(Me.txtsetpruebasnomina)
        Me.General.Controls.Add(Me.txtclavesoftwarenomina)
        Me.General.Controls.Add(Me.Label40)
        Me.General.Controls.Add(Me.txtidsoftwarenomina)
        Me.General.Controls.Add(Me.Label41)
        Me.General.Controls.Add(Me.Label38)
        Me.General.Controls.Add(Me.Label37)
        Me.General.Controls.Add(Me.Label36)
        Me.General.Controls.Add(Me.Label35)
        Me.General.Controls.Add(Me.Label34)
        Me.General.Controls.Add(Me.txtnumeraciondocs)
        Me.General.Controls.Add(Me.mskfechadocs)
        Me.General.Controls.Add(Me.txtprefijodocs)
        Me.General.Controls.Add(Me.txtclavedocs)
        Me.General.Controls.Add(Me.txtresoluciondocs)
        Me.General.Controls.Add(Me.Label33)
        Me.General.Controls.Add(Me.txtnumeracionpos)
        Me.General.Controls.Add(Me.Label32)
        Me.General.Controls.Add(Me.mskfechapos)
        Me.General.Controls.Add(Me.Label31)
        Me.General.Controls.Add(Me.Label30)
        Me.General.Controls.Add(Me.txtprefijopos)
        Me.General.Controls.Add(Me.txtclavepos)
        Me.General.Controls.Add(Me.Label29)
        Me.General.Controls.Add(Me.Label28)
        Me.General.Controls.Add(Me.txtsetpruebaspos)
        Me.General.Controls.Add(Me.txtsetpruebas)
        Me.General.Controls.Add(Me.txtclavesoftwarepos)
        Me.General.Controls.Add(Me.Label27)
        Me.General.Controls.Add(Me.txtidsoftwarepos)
        Me.General.Controls.Add(Me.Label26)
        Me.General.Controls.Add(Me.txtclavesoftware)
        Me.General.Controls.Add(Me.txtidsoftware)
        Me.General.Controls.Add(Me.Label19)
        Me.General.Controls.Add(Me.Label18)
        Me.General.Controls.Add(Me.txtresolucionvalviza)
        Me.General.Controls.Add(Me.Label13)
        Me.General.Controls.Add(Me.chkdian)
        Me.General.Controls.Add(Me.chkcliente)
        Me.General.Controls.Add(Me.txtclave)
        Me.General.Controls.Add(Me.Label12)
        Me.General.Controls.Add(Me.Label11)
        Me.General.Controls.Add(Me.txtnumeracion)
        Me.General.Controls.Add(Me.mskFecha)
        Me.General.Controls.Add(Me.Label10)
        Me.General.Controls.Add(Me.txtprefijo)
        Me.General.Controls.Add(Me.Label9)
        Me.General.Controls.Add(Me.txtObservacion)
        Me.General.Controls.Add(Me.Label8)
        Me.General.Controls.Add(Me.txtResolucionFacturacion)
        Me.General.Controls.Add(Me.Label6)
        Me.General.Controls.Add(Me.txtEslogan)
        Me.General.Controls.Add(Me.Label5)
        Me.General.Controls.Add(Me.chkDescargarInventario)
        Me.General.Location = New System.Drawing.Point(4, 22)
        Me.General.Name = "General"
        Me.General.Padding = New System.Windows.Forms.Padding(3)
        Me.General.Size = New System.Drawing.Size(612, 443)
        Me.General.TabIndex = 1
        Me.General.Text = "Generales"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(17, 414)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(75, 13)
        Me.Label39.TabIndex = 88
        Me.Label39.Text = "ID set pr Nom:"
        '
        'txtsetpruebasnomina
        '
        Me.txtsetpruebasnomina.AcceptsReturn = True
        Me.txtsetpruebasnomina.BackColor = System.Drawing.SystemColors.Window
        Me.txtsetpruebasnomina.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsetpruebasnomina.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsetpruebasnomina.Location = New System.Drawing.Point(98, 411)
        Me.txtsetpruebasnomina.MaxLength = 200
        Me.txtsetpruebasnomina.Name = "txtsetpruebasnomina"
        Me.txtsetpruebasnomina.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsetpruebasnomina.Size = New System.Drawing.Size(507, 20)
        Me.txtsetpruebasnomina.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtsetpruebasnomina.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtsetpruebasnomina.SyS.FormatText = Nothing
        Me.txtsetpruebasnomina.SyS.MaxValue = 0R
        Me.txtsetpruebasnomina.SyS.MinValue = 0R
        Me.txtsetpruebasnomina.TabIndex = 87
        '
        'txtclavesoftwarenomina
        '
        Me.txtclavesoftwarenomina.AcceptsReturn = True
        Me.txtclavesoftwarenomina.BackColor = System.Drawing.SystemColors.Window
        Me.txtclavesoftwarenomina.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtclavesoftwarenomina.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtclavesoftwarenomina.Location = New System.Drawing.Point(286, 388)
        Me.txtclavesoftwarenomina.MaxLength = 300
        Me.txtclavesoftwarenomina.Name = "txtclavesoftwarenomina"
        Me.txtclavesoftwarenomina.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtclavesoftwarenomina.Size = New System.Drawing.Size(319, 20)
        Me.txtclavesoftwarenomina.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtclavesoftwarenomina.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtclavesoftwarenomina.SyS.FormatText = Nothing
        Me.txtclavesoftwarenomina.SyS.MaxValue = 0R
        Me.txtclavesoftwarenomina.SyS.MinValue = 0R
        Me.txtclavesoftwarenomina.TabIndex = 86
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(167, 391)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(117, 13)
        Me.Label40.TabIndex = 85
        Me.Label40.Text = "Clave fe software Nom:"
        '
        'txtidsoftwarenomina
        '
        Me.txtidsoftwarenomina.AcceptsReturn = True
        Me.txtidsoftwarenomina.BackColor = System.Drawing.SystemColors.Window
        Me.txtidsoftwarenomina.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtidsoftwarenomina.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtidsoftwarenomina.Location = New System.Drawing.Point(109, 385)
        Me.txtidsoftwarenomina.MaxLength = 200
        Me.txtidsoftwarenomina.Name = "txtidsoftwarenomina"
        Me.txtidsoftwarenomina.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtidsoftwarenomina.Size = New System.Drawing.Size(57, 20)
        Me.txtidsoftwarenomina.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtidsoftwarenomina.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtidsoftwarenomina.SyS.FormatText = Nothing
        Me.txtidsoftwarenomina.SyS.MaxValue = 0R
        Me.txtidsoftwarenomina.SyS.MinValue = 0R
        Me.txtidsoftwarenomina.TabIndex = 84
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(16, 385)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(89, 13)
        Me.Label41.TabIndex = 83
        Me.Label41.Text = "ID software Nom:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(477, 143)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(134, 13)
        Me.Label38.TabIndex = 82
        Me.Label38.Text = "Numeracion facturación D:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(368, 143)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(104, 13)
        Me.Label37.TabIndex = 81
        Me.Label37.Text = "Fecha Resolución D"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(301, 143)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(64, 13)
        Me.Label36.TabIndex = 80
        Me.Label36.Text = "Prefijo DSP:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(170, 143)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(118, 13)
        Me.Label35.TabIndex = 79
        Me.Label35.Text = "Clave Resolución DSP:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(13, 143)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(144, 13)
        Me.Label34.TabIndex = 78
        Me.Label34.Text = "Resolución facturación DSP:"
        '
        'txtnumeraciondocs
        '
        Me.txtnumeraciondocs.AcceptsReturn = True
        Me.txtnumeraciondocs.BackColor = System.Drawing.SystemColors.Window
        Me.txtnumeraciondocs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtnumeraciondocs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtnumeraciondocs.Location = New System.Drawing.Point(480, 159)
        Me.txtnumeraciondocs.MaxLength = 200
        Me.txtnumeraciondocs.Name = "txtnumeraciondocs"
        Me.txtnumeraciondocs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtnumeraciondocs.Size = New System.Drawing.Size(125, 20)
        Me.txtnumeraciondocs.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtnumeraciondocs.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtnumeraciondocs.SyS.FormatText = Nothing
        Me.txtnumeraciondocs.SyS.MaxValue = 0R
        Me.txtnumeraciondocs.SyS.MinValue = 0R
        Me.txtnumeraciondocs.TabIndex = 77
        Me.txtnumeraciondocs.Text = "0"
        '
        'mskfechadocs
        '
        Me.mskfechadocs.BackColor = System.Drawing.SystemColors.Window
        Me.mskfechadocs.Location = New System.Drawing.Point(371, 159)
        Me.mskfechadocs.Mask = "##/##/####"
        Me.mskfechadocs.Name = "mskfechadocs"
        Me.mskfechadocs.Size = New System.Drawing.Size(90, 20)
        Me.mskfechadocs.SyS.AllowNullValue = False
        Me.mskfechadocs.SyS.AutoSelect = True
        Me.mskfechadocs.SyS.AutoTab = True
        Me.mskfechadocs.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskfechadocs.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskfechadocs.SyS.MaxValue = ""
        Me.mskfechadocs.SyS.MinValue = ""
        Me.mskfechadocs.SyS.NullValue = ""
        Me.mskfechadocs.TabIndex = 76
        Me.mskfechadocs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskfechadocs.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txtprefijodocs
        '
        Me.txtprefijodocs.AcceptsReturn = True
        Me.txtprefijodocs.BackColor = System.Drawing.SystemColors.Window
        Me.txtprefijodocs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtprefijodocs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtprefijodocs.Location = New System.Drawing.Point(304, 159)
        Me.txtprefijodocs.MaxLength = 200
        Me.txtprefijodocs.Name = "txtprefijodocs"
        Me.txtprefijodocs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtprefijodocs.Size = New System.Drawing.Size(59, 20)
        Me.txtprefijodocs.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtprefijodocs.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtprefijodocs.SyS.FormatText = Nothing
        Me.txtprefijodocs.SyS.MaxValue = 0R
        Me.txtprefijodocs.SyS.MinValue = 0R
        Me.txtprefijodocs.TabIndex = 75
        Me.txtprefijodocs.Text = "FV"
        '
        'txtclavedocs
        '
        Me.txtclavedocs.AcceptsReturn = True
        Me.txtclavedocs.BackColor = System.Drawing.SystemColors.Window
        Me.txtclavedocs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtclavedocs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtclavedocs.Location = New System.Drawing.Point(152, 159)
        Me.txtclavedocs.MaxLength = 200
        Me.txtclavedocs.Name = "txtclavedocs"
        Me.txtclavedocs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtclavedocs.Size = New System.Drawing.Size(118, 20)
        Me.txtclavedocs.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtclavedocs.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtclavedocs.SyS.FormatText = Nothing
        Me.txtclavedocs.SyS.MaxValue = 0R
        Me.txtclavedocs.SyS.MinValue = 0R
        Me.txtclavedocs.TabIndex = 74
        Me.txtclavedocs.Text = "0"
        '
        'txtresoluciondocs
        '
        Me.txtresoluciondocs.AcceptsReturn = True
        Me.txtresoluciondocs.BackColor = System.Drawing.SystemColors.Window
        Me.txtresoluciondocs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtresoluciondocs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtresoluciondocs.Location = New System.Drawing.Point(13, 159)
        Me.txtresoluciondocs.MaxLength = 200
        Me.txtresoluciondocs.Name = "txtresoluciondocs"
        Me.txtresoluciondocs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtresoluciondocs.Size = New System.Drawing.Size(133, 20)
        Me.txtresoluciondocs.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtresoluciondocs.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtresoluciondocs.SyS.FormatText = Nothing
        Me.txtresoluciondocs.SyS.MaxValue = 0R
        Me.txtresoluciondocs.SyS.MinValue = 0R
        Me.txtresoluciondocs.TabIndex = 73
        Me.txtresoluciondocs.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(477, 103)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(133, 13)
        Me.Label33.TabIndex = 72
        Me.Label33.Text = "Numeracion facturación P:"
        '
        'txtnumeracionpos
        '
        Me.txtnumeracionpos.AcceptsReturn = True
        Me.txtnumeracionpos.BackColor = System.Drawing.SystemColors.Window
        Me.txtnumeracionpos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtnumeracionpos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtnumeracionpos.Location = New System.Drawing.Point(480, 119)
        Me.txtnumeracionpos.MaxLength = 200
        Me.txtnumeracionpos.Name = "txtnumeracionpos"
        Me.txtnumeracionpos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtnumeracionpos.Size = New System.Drawing.Size(125, 20)
        Me.txtnumeracionpos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtnumeracionpos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtnumeracionpos.SyS.FormatText = Nothing
        Me.txtnumeracionpos.SyS.MaxValue = 0R
        Me.txtnumeracionpos.SyS.MinValue = 0R
        Me.txtnumeracionpos.TabIndex = 71
        Me.txtnumeracionpos.Text = "0"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(371, 99)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(103, 13)
        Me.Label32.TabIndex = 70
        Me.Label32.Text = "Fecha Resolución P"
        '
        'mskfechapos
        '
        Me.mskfechapos.BackColor = System.Drawing.SystemColors.Window
        Me.mskfechapos.Location = New System.Drawing.Point(371, 119)
        Me.mskfechapos.Mask = "##/##/####"
        Me.mskfechapos.Name = "mskfechapos"
        Me.mskfechapos.Size = New System.Drawing.Size(90, 20)
        Me.mskfechapos.SyS.AllowNullValue = False
        Me.mskfechapos.SyS.AutoSelect = True
        Me.mskfechapos.SyS.AutoTab = True
        Me.mskfechapos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskfechapos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskfechapos.SyS.MaxValue = ""
        Me.mskfechapos.SyS.MinValue = ""
        Me.mskfechapos.SyS.NullValue = ""
        Me.mskfechapos.TabIndex = 69
        Me.mskfechapos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskfechapos.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(170, 99)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(118, 13)
        Me.Label31.TabIndex = 68
        Me.Label31.Text = "Clave Resolución POS:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(301, 99)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(64, 13)
        Me.Label30.TabIndex = 67
        Me.Label30.Text = "Prefijo POS:"
        '
        'txtprefijopos
        '
        Me.txtprefijopos.AcceptsReturn = True
        Me.txtprefijopos.BackColor = System.Drawing.SystemColors.Window
        Me.txtprefijopos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtprefijopos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtprefijopos.Location = New System.Drawing.Point(304, 119)
        Me.txtprefijopos.MaxLength = 200
        Me.txtprefijopos.Name = "txtprefijopos"
        Me.txtprefijopos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtprefijopos.Size = New System.Drawing.Size(59, 20)
        Me.txtprefijopos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtprefijopos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtprefijopos.SyS.FormatText = Nothing
        Me.txtprefijopos.SyS.MaxValue = 0R
        Me.txtprefijopos.SyS.MinValue = 0R
        Me.txtprefijopos.TabIndex = 66
        Me.txtprefijopos.Text = "FV"
        '
        'txtclavepos
        '
        Me.txtclavepos.AcceptsReturn = True
        Me.txtclavepos.BackColor = System.Drawing.SystemColors.Window
        Me.txtclavepos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtclavepos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtclavepos.Location = New System.Drawing.Point(152, 119)
        Me.txtclavepos.MaxLength = 200
        Me.txtclavepos.Name = "txtclavepos"
        Me.txtclavepos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtclavepos.Size = New System.Drawing.Size(118, 20)
        Me.txtclavepos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtclavepos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtclavepos.SyS.FormatText = Nothing
        Me.txtclavepos.SyS.MaxValue = 0R
        Me.txtclavepos.SyS.MinValue = 0R
        Me.txtclavepos.TabIndex = 65
        Me.txtclavepos.Text = "0"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(17, 362)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(75, 13)
        Me.Label29.TabIndex = 64
        Me.Label29.Text = "ID set pr POS:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(16, 309)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(50, 13)
        Me.Label28.TabIndex = 63
        Me.Label28.Text = "ID set pr:"
        '
        'txtsetpruebaspos
        '
        Me.txtsetpruebaspos.AcceptsReturn = True
        Me.txtsetpruebaspos.BackColor = System.Drawing.SystemColors.Window
        Me.txtsetpruebaspos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsetpruebaspos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsetpruebaspos.Location = New System.Drawing.Point(105, 359)
        Me.txtsetpruebaspos.MaxLength = 200
        Me.txtsetpruebaspos.Name = "txtsetpruebaspos"
        Me.txtsetpruebaspos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsetpruebaspos.Size = New System.Drawing.Size(500, 20)
        Me.txtsetpruebaspos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtsetpruebaspos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtsetpruebaspos.SyS.FormatText = Nothing
        Me.txtsetpruebaspos.SyS.MaxValue = 0R
        Me.txtsetpruebaspos.SyS.MinValue = 0R
        Me.txtsetpruebaspos.TabIndex = 62
        '
        'txtsetpruebas
        '
        Me.txtsetpruebas.AcceptsReturn = True
        Me.txtsetpruebas.BackColor = System.Drawing.SystemColors.Window
        Me.txtsetpruebas.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsetpruebas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsetpruebas.Location = New System.Drawing.Point(81, 306)
        Me.txtsetpruebas.MaxLength = 200
        Me.txtsetpruebas.Name = "txtsetpruebas"
        Me.txtsetpruebas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsetpruebas.Size = New System.Drawing.Size(524, 20)
        Me.txtsetpruebas.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtsetpruebas.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtsetpruebas.SyS.FormatText = Nothing
        Me.txtsetpruebas.SyS.MaxValue = 0R
        Me.txtsetpruebas.SyS.MinValue = 0R
        Me.txtsetpruebas.TabIndex = 61
        '
        'txtclavesoftwarepos
        '
        Me.txtclavesoftwarepos.AcceptsReturn = True
        Me.txtclavesoftwarepos.BackColor = System.Drawing.SystemColors.Window
        Me.txtclavesoftwarepos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtclavesoftwarepos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtclavesoftwarepos.Location = New System.Drawing.Point(286, 336)
        Me.txtclavesoftwarepos.MaxLength = 300
        Me.txtclavesoftwarepos.Name = "txtclavesoftwarepos"
        Me.txtclavesoftwarepos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtclavesoftwarepos.Size = New System.Drawing.Size(319, 20)
        Me.txtclavesoftwarepos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtclavesoftwarepos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtclavesoftwarepos.SyS.FormatText = Nothing
        Me.txtclavesoftwarepos.SyS.MaxValue = 0R
        Me.txtclavesoftwarepos.SyS.MinValue = 0R
        Me.txtclavesoftwarepos.TabIndex = 60
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(167, 339)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(117, 13)
        Me.Label27.TabIndex = 59
        Me.Label27.Text = "Clave fe software POS:"
        '
        'txtidsoftwarepos
        '
        Me.txtidsoftwarepos.AcceptsReturn = True
        Me.txtidsoftwarepos.BackColor = System.Drawing.SystemColors.Window
        Me.txtidsoftwarepos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtidsoftwarepos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtidsoftwarepos.Location = New System.Drawing.Point(109, 333)
        Me.txtidsoftwarepos.MaxLength = 200
        Me.txtidsoftwarepos.Name = "txtidsoftwarepos"
        Me.txtidsoftwarepos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtidsoftwarepos.Size = New System.Drawing.Size(57, 20)
        Me.txtidsoftwarepos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtidsoftwarepos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtidsoftwarepos.SyS.FormatText = Nothing
        Me.txtidsoftwarepos.SyS.MaxValue = 0R
        Me.txtidsoftwarepos.SyS.MinValue = 0R
        Me.txtidsoftwarepos.TabIndex = 58
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(16, 333)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(89, 13)
        Me.Label26.TabIndex = 57
        Me.Label26.Text = "ID software POS:"
        '
        'txtclavesoftware
        '
        Me.txtclavesoftware.AcceptsReturn = True
        Me.txtclavesoftware.BackColor = System.Drawing.SystemColors.Window
        Me.txtclavesoftware.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtclavesoftware.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtclavesoftware.Location = New System.Drawing.Point(254, 280)
        Me.txtclavesoftware.MaxLength = 200
        Me.txtclavesoftware.Name = "txtclavesoftware"
        Me.txtclavesoftware.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtclavesoftware.Size = New System.Drawing.Size(351, 20)
        Me.txtclavesoftware.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtclavesoftware.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtclavesoftware.SyS.FormatText = Nothing
        Me.txtclavesoftware.SyS.MaxValue = 0R
        Me.txtclavesoftware.SyS.MinValue = 0R
        Me.txtclavesoftware.TabIndex = 52
        '
        'txtidsoftware
        '
        Me.txtidsoftware.AcceptsReturn = True
        Me.txtidsoftware.BackColor = System.Drawing.SystemColors.Window
        Me.txtidsoftware.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtidsoftware.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtidsoftware.Location = New System.Drawing.Point(81, 280)
        Me.txtidsoftware.MaxLength = 200
        Me.txtidsoftware.Name = "txtidsoftware"
        Me.txtidsoftware.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtidsoftware.Size = New System.Drawing.Size(59, 20)
        Me.txtidsoftware.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtidsoftware.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtidsoftware.SyS.FormatText = Nothing
        Me.txtidsoftware.SyS.MaxValue = 0R
        Me.txtidsoftware.SyS.MinValue = 0R
        Me.txtidsoftware.TabIndex = 51
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(146, 283)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(108, 13)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "Clave fe software FE:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(16, 283)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "ID software:"
        '
        'txtresolucionvalviza
        '
        Me.txtresolucionvalviza.AcceptsReturn = True
        Me.txtresolucionvalviza.BackColor = System.Drawing.SystemColors.Window
        Me.txtresolucionvalviza.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtresolucionvalviza.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtresolucionvalviza.Location = New System.Drawing.Point(13, 119)
        Me.txtresolucionvalviza.MaxLength = 200
        Me.txtresolucionvalviza.Name = "txtresolucionvalviza"
        Me.txtresolucionvalviza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtresolucionvalviza.Size = New System.Drawing.Size(133, 20)
        Me.txtresolucionvalviza.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtresolucionvalviza.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtresolucionvalviza.SyS.FormatText = Nothing
        Me.txtresolucionvalviza.SyS.MaxValue = 0R
        Me.txtresolucionvalviza.SyS.MinValue = 0R
        Me.txtresolucionvalviza.TabIndex = 48
        Me.txtresolucionvalviza.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 99)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(144, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Resolución facturación POS:"
        '
        'chkdian
        '
        Me.chkdian.AutoSize = True
        Me.chkdian.Location = New System.Drawing.Point(239, 258)
        Me.chkdian.Name = "chkdian"
        Me.chkdian.Size = New System.Drawing.Size(78, 17)
        Me.chkdian.TabIndex = 46
        Me.chkdian.Text = "Envio Dian"
        Me.chkdian.UseVisualStyleBackColor = True
        '
        'chkcliente
        '
        Me.chkcliente.AutoSize = True
        Me.chkcliente.Location = New System.Drawing.Point(146, 258)
        Me.chkcliente.Name = "chkcliente"
        Me.chkcliente.Size = New System.Drawing.Size(87, 17)
        Me.chkcliente.TabIndex = 45
        Me.chkcliente.Text = "Envio cliente"
        Me.chkcliente.UseVisualStyleBackColor = True
        '
        'txtclave
        '
        Me.txtclave.AcceptsReturn = True
        Me.txtclave.BackColor = System.Drawing.SystemColors.Window
        Me.txtclave.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtclave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtclave.Location = New System.Drawing.Point(146, 76)
        Me.txtclave.MaxLength = 200
        Me.txtclave.Name = "txtclave"
        Me.txtclave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtclave.Size = New System.Drawing.Size(108, 20)
        Me.txtclave.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtclave.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtclave.SyS.FormatText = Nothing
        Me.txtclave.SyS.MaxValue = 0R
        Me.txtclave.SyS.MinValue = 0R
        Me.txtclave.TabIndex = 44
        Me.txtclave.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(146, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(149, 13)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "Clave Resolución facturación:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(477, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(133, 13)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Numeracion facturación E:"
        '
        'txtnumeracion
        '
        Me.txtnumeracion.AcceptsReturn = True
        Me.txtnumeracion.BackColor = System.Drawing.SystemColors.Window
        Me.txtnumeracion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtnumeracion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtnumeracion.Location = New System.Drawing.Point(480, 76)
        Me.txtnumeracion.MaxLength = 200
        Me.txtnumeracion.Name = "txtnumeracion"
        Me.txtnumeracion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtnumeracion.Size = New System.Drawing.Size(126, 20)
        Me.txtnumeracion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtnumeracion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtnumeracion.SyS.FormatText = Nothing
        Me.txtnumeracion.SyS.MaxValue = 0R
        Me.txtnumeracion.SyS.MinValue = 0R
        Me.txtnumeracion.TabIndex = 41
        Me.txtnumeracion.Text = "0"
        '
        'mskFecha
        '
        Me.mskFecha.BackColor = System.Drawing.SystemColors.Window
        Me.mskFecha.Location = New System.Drawing.Point(371, 76)
        Me.mskFecha.Mask = "##/##/####"
        Me.mskFecha.Name = "mskFecha"
        Me.mskFecha.Size = New System.Drawing.Size(90, 20)
        Me.mskFecha.SyS.AllowNullValue = False
        Me.mskFecha.SyS.AutoSelect = True
        Me.mskFecha.SyS.AutoTab = True
        Me.mskFecha.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecha.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecha.SyS.MaxValue = ""
        Me.mskFecha.SyS.MinValue = ""
        Me.mskFecha.SyS.NullValue = ""
        Me.mskFecha.TabIndex = 40
        Me.mskFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFecha.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(368, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(103, 13)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Fecha Resolución E"
        '
        'txtprefijo
        '
        Me.txtprefijo.AcceptsReturn = True
        Me.txtprefijo.BackColor = System.Drawing.SystemColors.Window
        Me.txtprefijo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtprefijo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtprefijo.Location = New System.Drawing.Point(304, 76)
        Me.txtprefijo.MaxLength = 200
        Me.txtprefijo.Name = "txtprefijo"
        Me.txtprefijo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtprefijo.Size = New System.Drawing.Size(59, 20)
        Me.txtprefijo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtprefijo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtprefijo.SyS.FormatText = Nothing
        Me.txtprefijo.SyS.MaxValue = 0R
        Me.txtprefijo.SyS.MinValue = 0R
        Me.txtprefijo.TabIndex = 38
        Me.txtprefijo.Text = "FV"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(301, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Prefijo:"
        '
        'txtObservacion
        '
        Me.txtObservacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObservacion.Location = New System.Drawing.Point(16, 207)
        Me.txtObservacion.MaxLength = 299
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacion.Size = New System.Drawing.Size(589, 50)
        Me.txtObservacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtObservacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtObservacion.SyS.FormatText = Nothing
        Me.txtObservacion.SyS.MaxValue = 0R
        Me.txtObservacion.SyS.MinValue = 0R
        Me.txtObservacion.TabIndex = 36
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 191)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(115, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Mensaje factura ticket:"
        '
        'txtResolucionFacturacion
        '
        Me.txtResolucionFacturacion.AcceptsReturn = True
        Me.txtResolucionFacturacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtResolucionFacturacion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResolucionFacturacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResolucionFacturacion.Location = New System.Drawing.Point(16, 76)
        Me.txtResolucionFacturacion.MaxLength = 200
        Me.txtResolucionFacturacion.Name = "txtResolucionFacturacion"
        Me.txtResolucionFacturacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResolucionFacturacion.Size = New System.Drawing.Size(115, 20)
        Me.txtResolucionFacturacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtResolucionFacturacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtResolucionFacturacion.SyS.FormatText = Nothing
        Me.txtResolucionFacturacion.SyS.MaxValue = 0R
        Me.txtResolucionFacturacion.SyS.MinValue = 0R
        Me.txtResolucionFacturacion.TabIndex = 3
        Me.txtResolucionFacturacion.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Resolución facturación:"
        '
        'txtEslogan
        '
        Me.txtEslogan.AcceptsReturn = True
        Me.txtEslogan.BackColor = System.Drawing.SystemColors.Window
        Me.txtEslogan.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEslogan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEslogan.Location = New System.Drawing.Point(16, 32)
        Me.txtEslogan.MaxLength = 200
        Me.txtEslogan.Name = "txtEslogan"
        Me.txtEslogan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEslogan.Size = New System.Drawing.Size(414, 20)
        Me.txtEslogan.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtEslogan.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtEslogan.SyS.FormatText = Nothing
        Me.txtEslogan.SyS.MaxValue = 0R
        Me.txtEslogan.SyS.MinValue = 0R
        Me.txtEslogan.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Eslogan:"
        '
        'Logo
        '
        Me.Logo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Logo.Controls.Add(Me.Label2)
        Me.Logo.Controls.Add(Me.picEncabezadoDerecho)
        Me.Logo.Controls.Add(Me.Label1)
        Me.Logo.Controls.Add(Me.picEncabezadoIzquierdo)
        Me.Logo.Location = New System.Drawing.Point(4, 22)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(612, 443)
        Me.Logo.TabIndex = 2
        Me.Logo.Text = "Logos encabezado"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(316, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(138, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Logo encabezado derecho:"
        '
        'picEncabezadoDerecho
        '
        Me.picEncabezadoDerecho.BackColor = System.Drawing.SystemColors.Window
        Me.picEncabezadoDerecho.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picEncabezadoDerecho.Location = New System.Drawing.Point(319, 24)
        Me.picEncabezadoDerecho.Name = "picEncabezadoDerecho"
        Me.picEncabezadoDerecho.Size = New System.Drawing.Size(270, 204)
        Me.picEncabezadoDerecho.TabIndex = 12
        Me.picEncabezadoDerecho.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(36, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(141, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Logo encabezado izquierdo:"
        '
        'picEncabezadoIzquierdo
        '
        Me.picEncabezadoIzquierdo.BackColor = System.Drawing.SystemColors.Window
        Me.picEncabezadoIzquierdo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picEncabezadoIzquierdo.Location = New System.Drawing.Point(32, 25)
        Me.picEncabezadoIzquierdo.Name = "picEncabezadoIzquierdo"
        Me.picEncabezadoIzquierdo.Size = New System.Drawing.Size(259, 203)
        Me.picEncabezadoIzquierdo.TabIndex = 10
        Me.picEncabezadoIzquierdo.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SySRadioButton1)
        Me.GroupBox1.Controls.Add(Me.SySRadioButton2)
        Me.GroupBox1.Location = New System.Drawing.Point(253, 395)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(241, 45)
        Me.GroupBox1.TabIndex = 62
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Manejo de Impuestos"
        '
        'SySRadioButton1
        '
        Me.SySRadioButton1.AutoSize = True
        Me.SySRadioButton1.Location = New System.Drawing.Point(88, 24)
        Me.SySRadioButton1.Name = "SySRadioButton1"
        Me.SySRadioButton1.Size = New System.Drawing.Size(43, 17)
        Me.SySRadioButton1.SyS.AutoTab = True
        Me.SySRadioButton1.TabIndex = 1
        Me.SySRadioButton1.Text = "INC"
        Me.SySRadioButton1.UseVisualStyleBackColor = True
        '
        'SySRadioButton2
        '
        Me.SySRadioButton2.AutoSize = True
        Me.SySRadioButton2.Checked = True
        Me.SySRadioButton2.Location = New System.Drawing.Point(12, 24)
        Me.SySRadioButton2.Name = "SySRadioButton2"
        Me.SySRadioButton2.Size = New System.Drawing.Size(42, 17)
        Me.SySRadioButton2.SyS.AutoTab = True
        Me.SySRadioButton2.TabIndex = 0
        Me.SySRadioButton2.TabStop = True
        Me.SySRadioButton2.Text = "IVA"
        Me.SySRadioButton2.UseVisualStyleBackColor = True
        '
        'frmDatosGenerales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(644, 523)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatosGenerales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos generales"
        Me.TabControl1.ResumeLayout(False)
        Me.Entidad.ResumeLayout(False)
        Me.Entidad.PerformLayout()
        Me.grpTipoArticuloServicio.ResumeLayout(False)
        Me.grpTipoArticuloServicio.PerformLayout()
        Me.General.ResumeLayout(False)
        Me.General.PerformLayout()
        Me.Logo.ResumeLayout(False)
        Me.Logo.PerformLayout()
        CType(Me.picEncabezadoDerecho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEncabezadoIzquierdo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
