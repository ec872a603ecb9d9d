<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInicioSesion2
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInicioSesion2))
        Me.lblMensajeIniciarSesion = New System.Windows.Forms.Label()
        Me.lblContraseña = New System.Windows.Forms.Label()
        Me.txtContraseña = New SySObjects.SySTextBox()
        Me.txtUsuario = New SySObjects.SySTextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.picLogin = New System.Windows.Forms.PictureBox()
        Me.lblNombreModulo = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblMensajeTitulo = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.picUsuario = New System.Windows.Forms.PictureBox()
        Me.lblWindows = New System.Windows.Forms.Label()
        Me.cboAño = New SySObjects.SySComboBox()
        Me.lblAño = New System.Windows.Forms.Label()
        Me.cboBaseDatos = New SySObjects.SySComboBox()
        Me.lblEntidad = New System.Windows.Forms.Label()
        Me.lblNombresCompletos = New System.Windows.Forms.Label()
        Me.btnOpcionesRed = New System.Windows.Forms.Button()
        Me.tmrAnimarTexto = New System.Windows.Forms.Timer(Me.components)
        Me.tTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        Me.pgb = New System.Windows.Forms.ProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblAsterisco = New System.Windows.Forms.Label()
        Me.textbox1 = New SySObjects.SySTextBox()
        Me.txtbase = New SySObjects.SySTextBox()
        CType(Me.picLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMensajeIniciarSesion
        '
        Me.lblMensajeIniciarSesion.AutoSize = True
        Me.lblMensajeIniciarSesion.BackColor = System.Drawing.Color.Transparent
        Me.lblMensajeIniciarSesion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajeIniciarSesion.Location = New System.Drawing.Point(8, 92)
        Me.lblMensajeIniciarSesion.Name = "lblMensajeIniciarSesion"
        Me.lblMensajeIniciarSesion.Size = New System.Drawing.Size(95, 13)
        Me.lblMensajeIniciarSesion.TabIndex = 100
        Me.lblMensajeIniciarSesion.Text = "INICIAR SESIÓN"
        '
        'lblContraseña
        '
        Me.lblContraseña.BackColor = System.Drawing.Color.Transparent
        Me.lblContraseña.Location = New System.Drawing.Point(12, 94)
        Me.lblContraseña.Name = "lblContraseña"
        Me.lblContraseña.Size = New System.Drawing.Size(72, 18)
        Me.lblContraseña.TabIndex = 6
        Me.lblContraseña.Text = "Contraseña:"
        Me.lblContraseña.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtContraseña
        '
        Me.txtContraseña.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.txtContraseña.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContraseña.Font = New System.Drawing.Font("Tahoma", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContraseña.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtContraseña.Location = New System.Drawing.Point(88, 92)
        Me.txtContraseña.MaxLength = 20
        Me.txtContraseña.Name = "txtContraseña"
        Me.txtContraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContraseña.Size = New System.Drawing.Size(268, 22)
        Me.txtContraseña.SyS.AllowNegative = True
        Me.txtContraseña.SyS.AllowNullValue = True
        Me.txtContraseña.SyS.AutoTab = False
        Me.txtContraseña.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtContraseña.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.txtContraseña.SyS.MaxValue = 0R
        Me.txtContraseña.SyS.MinValue = 0R
        Me.txtContraseña.TabIndex = 7
        '
        'txtUsuario
        '
        Me.txtUsuario.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.txtUsuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUsuario.Font = New System.Drawing.Font("Tahoma", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsuario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtUsuario.Location = New System.Drawing.Point(88, 59)
        Me.txtUsuario.MaxLength = 20
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(268, 22)
        Me.txtUsuario.SyS.AllowNegative = True
        Me.txtUsuario.SyS.AllowNullValue = True
        Me.txtUsuario.SyS.AutoTab = False
        Me.txtUsuario.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtUsuario.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.txtUsuario.SyS.MaxValue = 0R
        Me.txtUsuario.SyS.MinValue = 0R
        Me.txtUsuario.TabIndex = 5
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAceptar.Enabled = False
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(208, 284)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 2
        Me.btnAceptar.Text = "&Iniciar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackgroundImage = CType(resources.GetObject("btnCancelar.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(300, 284)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Salir"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'picLogin
        '
        Me.picLogin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogin.BackColor = System.Drawing.Color.Transparent
        Me.picLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogin.Image = CType(resources.GetObject("picLogin.Image"), System.Drawing.Image)
        Me.picLogin.Location = New System.Drawing.Point(428, 262)
        Me.picLogin.Name = "picLogin"
        Me.picLogin.Size = New System.Drawing.Size(64, 64)
        Me.picLogin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogin.TabIndex = 11
        Me.picLogin.TabStop = False
        Me.tTip.SetToolTip(Me.picLogin, "Haga doble clic para propiedades de red")
        '
        'lblNombreModulo
        '
        Me.lblNombreModulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNombreModulo.BackColor = System.Drawing.Color.Transparent
        Me.lblNombreModulo.Font = New System.Drawing.Font("Tahoma", 7.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombreModulo.ForeColor = System.Drawing.Color.Azure
        Me.lblNombreModulo.Location = New System.Drawing.Point(92, 35)
        Me.lblNombreModulo.Name = "lblNombreModulo"
        Me.lblNombreModulo.Size = New System.Drawing.Size(400, 17)
        Me.lblNombreModulo.TabIndex = 100
        Me.lblNombreModulo.Text = "-"
        Me.lblNombreModulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Azure
        Me.lblVersion.Location = New System.Drawing.Point(12, 126)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(117, 12)
        Me.lblVersion.TabIndex = 100
        Me.lblVersion.Text = "Versión: (xxx.xxx.xxx.xxx)"
        '
        'lblMensajeTitulo
        '
        Me.lblMensajeTitulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMensajeTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblMensajeTitulo.Font = New System.Drawing.Font("Tahoma", 7.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajeTitulo.ForeColor = System.Drawing.Color.Azure
        Me.lblMensajeTitulo.Location = New System.Drawing.Point(92, 54)
        Me.lblMensajeTitulo.Name = "lblMensajeTitulo"
        Me.lblMensajeTitulo.Size = New System.Drawing.Size(400, 16)
        Me.lblMensajeTitulo.TabIndex = 100
        Me.lblMensajeTitulo.Text = "-"
        Me.lblMensajeTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitulo
        '
        Me.lblTitulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.Azure
        Me.lblTitulo.Location = New System.Drawing.Point(92, 9)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(400, 23)
        Me.lblTitulo.TabIndex = 100
        Me.lblTitulo.Text = "-"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picUsuario
        '
        Me.picUsuario.BackColor = System.Drawing.Color.Transparent
        Me.picUsuario.ErrorImage = CType(resources.GetObject("picUsuario.ErrorImage"), System.Drawing.Image)
        Me.picUsuario.InitialImage = CType(resources.GetObject("picUsuario.InitialImage"), System.Drawing.Image)
        Me.picUsuario.Location = New System.Drawing.Point(13, 140)
        Me.picUsuario.Name = "picUsuario"
        Me.picUsuario.Size = New System.Drawing.Size(116, 132)
        Me.picUsuario.TabIndex = 14
        Me.picUsuario.TabStop = False
        '
        'lblWindows
        '
        Me.lblWindows.AutoSize = True
        Me.lblWindows.BackColor = System.Drawing.Color.Transparent
        Me.lblWindows.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWindows.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblWindows.Location = New System.Drawing.Point(344, 95)
        Me.lblWindows.Name = "lblWindows"
        Me.lblWindows.Size = New System.Drawing.Size(144, 12)
        Me.lblWindows.TabIndex = 100
        Me.lblWindows.Text = "Sistema operativo de 32 bits (x86)"
        '
        'cboAño
        '
        Me.cboAño.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboAño.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAño.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboAño.FormattingEnabled = True
        Me.cboAño.Location = New System.Drawing.Point(88, 30)
        Me.cboAño.Name = "cboAño"
        Me.cboAño.Size = New System.Drawing.Size(268, 21)
        Me.cboAño.SyS.AllowNullValue = True
        Me.cboAño.SyS.AutoTab = False
        Me.cboAño.SyS.BackColorGotFocus = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboAño.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboAño.TabIndex = 3
        '
        'lblAño
        '
        Me.lblAño.BackColor = System.Drawing.Color.Transparent
        Me.lblAño.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAño.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAño.Location = New System.Drawing.Point(12, 31)
        Me.lblAño.Name = "lblAño"
        Me.lblAño.Size = New System.Drawing.Size(72, 18)
        Me.lblAño.TabIndex = 2
        Me.lblAño.Text = "Año:"
        Me.lblAño.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboBaseDatos
        '
        Me.cboBaseDatos.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboBaseDatos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaseDatos.DropDownWidth = 228
        Me.cboBaseDatos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboBaseDatos.FormattingEnabled = True
        Me.cboBaseDatos.Location = New System.Drawing.Point(88, 1)
        Me.cboBaseDatos.Name = "cboBaseDatos"
        Me.cboBaseDatos.Size = New System.Drawing.Size(268, 21)
        Me.cboBaseDatos.SyS.AllowNullValue = True
        Me.cboBaseDatos.SyS.AutoTab = False
        Me.cboBaseDatos.SyS.BackColorGotFocus = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboBaseDatos.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboBaseDatos.TabIndex = 1
        '
        'lblEntidad
        '
        Me.lblEntidad.BackColor = System.Drawing.Color.Transparent
        Me.lblEntidad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEntidad.Location = New System.Drawing.Point(12, 2)
        Me.lblEntidad.Name = "lblEntidad"
        Me.lblEntidad.Size = New System.Drawing.Size(72, 18)
        Me.lblEntidad.TabIndex = 0
        Me.lblEntidad.Text = "Entidad:"
        Me.lblEntidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNombresCompletos
        '
        Me.lblNombresCompletos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNombresCompletos.BackColor = System.Drawing.Color.Transparent
        Me.lblNombresCompletos.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombresCompletos.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblNombresCompletos.Location = New System.Drawing.Point(8, 112)
        Me.lblNombresCompletos.Name = "lblNombresCompletos"
        Me.lblNombresCompletos.Size = New System.Drawing.Size(428, 14)
        Me.lblNombresCompletos.TabIndex = 0
        '
        'btnOpcionesRed
        '
        Me.btnOpcionesRed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpcionesRed.BackgroundImage = CType(resources.GetObject("btnOpcionesRed.BackgroundImage"), System.Drawing.Image)
        Me.btnOpcionesRed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpcionesRed.Image = CType(resources.GetObject("btnOpcionesRed.Image"), System.Drawing.Image)
        Me.btnOpcionesRed.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpcionesRed.Location = New System.Drawing.Point(392, 284)
        Me.btnOpcionesRed.Name = "btnOpcionesRed"
        Me.btnOpcionesRed.Size = New System.Drawing.Size(100, 28)
        Me.btnOpcionesRed.TabIndex = 4
        Me.btnOpcionesRed.Text = "Cone&xión..."
        Me.tTip.SetToolTip(Me.btnOpcionesRed, "Verifique la conexión con el equipo remoto")
        Me.btnOpcionesRed.UseVisualStyleBackColor = True
        Me.btnOpcionesRed.Visible = False
        '
        'tmrAnimarTexto
        '
        Me.tmrAnimarTexto.Interval = 1
        '
        'tTip
        '
        Me.tTip.AutoPopDelay = 5000
        Me.tTip.InitialDelay = 500
        Me.tTip.IsBalloon = True
        Me.tTip.ReshowDelay = 500
        Me.tTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tTip.ToolTipTitle = "Información de Conexión"
        '
        'lblUsuario
        '
        Me.lblUsuario.BackColor = System.Drawing.Color.Transparent
        Me.lblUsuario.Location = New System.Drawing.Point(12, 61)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(72, 18)
        Me.lblUsuario.TabIndex = 4
        Me.lblUsuario.Text = "Usuario:"
        Me.lblUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(140, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(175, 17)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "Inicio Sesión Versión: 2.19"
        Me.Label3.Visible = False
        '
        'tmr
        '
        Me.tmr.Interval = 1000
        '
        'pgb
        '
        Me.pgb.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pgb.Location = New System.Drawing.Point(209, 314)
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(283, 6)
        Me.pgb.TabIndex = 100
        Me.pgb.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lblUsuario)
        Me.Panel1.Controls.Add(Me.cboAño)
        Me.Panel1.Controls.Add(Me.lblAño)
        Me.Panel1.Controls.Add(Me.cboBaseDatos)
        Me.Panel1.Controls.Add(Me.lblEntidad)
        Me.Panel1.Controls.Add(Me.txtUsuario)
        Me.Panel1.Controls.Add(Me.txtContraseña)
        Me.Panel1.Controls.Add(Me.lblContraseña)
        Me.Panel1.Controls.Add(Me.lblAsterisco)
        Me.Panel1.Location = New System.Drawing.Point(132, 144)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(360, 116)
        Me.Panel1.TabIndex = 1
        '
        'lblAsterisco
        '
        Me.lblAsterisco.BackColor = System.Drawing.Color.Transparent
        Me.lblAsterisco.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAsterisco.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAsterisco.Location = New System.Drawing.Point(2, 2)
        Me.lblAsterisco.Name = "lblAsterisco"
        Me.lblAsterisco.Size = New System.Drawing.Size(14, 18)
        Me.lblAsterisco.TabIndex = 21
        Me.lblAsterisco.Text = "*"
        Me.lblAsterisco.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblAsterisco.Visible = False
        '
        'textbox1
        '
        Me.textbox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.textbox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textbox1.Font = New System.Drawing.Font("Tahoma", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.textbox1.Location = New System.Drawing.Point(482, 111)
        Me.textbox1.MaxLength = 20
        Me.textbox1.Name = "textbox1"
        Me.textbox1.Size = New System.Drawing.Size(10, 22)
        Me.textbox1.SyS.AllowNegative = True
        Me.textbox1.SyS.AllowNullValue = True
        Me.textbox1.SyS.AutoTab = False
        Me.textbox1.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.textbox1.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.textbox1.SyS.MaxValue = 0R
        Me.textbox1.SyS.MinValue = 0R
        Me.textbox1.TabIndex = 102
        Me.textbox1.Visible = False
        '
        'txtbase
        '
        Me.txtbase.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.txtbase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbase.Font = New System.Drawing.Font("Tahoma", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtbase.Location = New System.Drawing.Point(482, 111)
        Me.txtbase.MaxLength = 20
        Me.txtbase.Name = "txtbase"
        Me.txtbase.Size = New System.Drawing.Size(10, 22)
        Me.txtbase.SyS.AllowNegative = True
        Me.txtbase.SyS.AllowNullValue = True
        Me.txtbase.SyS.AutoTab = False
        Me.txtbase.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtbase.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.txtbase.SyS.MaxValue = 0R
        Me.txtbase.SyS.MinValue = 0R
        Me.txtbase.TabIndex = 110
        Me.txtbase.Visible = False
        '
        'frmInicioSesion2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(500, 325)
        Me.Controls.Add(Me.txtbase)
        Me.Controls.Add(Me.textbox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pgb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnOpcionesRed)
        Me.Controls.Add(Me.lblNombresCompletos)
        Me.Controls.Add(Me.lblNombreModulo)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblMensajeTitulo)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.lblWindows)
        Me.Controls.Add(Me.picUsuario)
        Me.Controls.Add(Me.picLogin)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lblMensajeIniciarSesion)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInicioSesion2"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inicio Sesión"
        Me.TransparencyKey = System.Drawing.Color.White
        CType(Me.picLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMensajeIniciarSesion As System.Windows.Forms.Label
    Friend WithEvents lblContraseña As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblMensajeTitulo As System.Windows.Forms.Label
    Friend WithEvents picLogin As System.Windows.Forms.PictureBox
    Friend WithEvents picUsuario As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblWindows As System.Windows.Forms.Label
    Friend WithEvents cboAño As SySObjects.SySComboBox
    Private WithEvents lblAño As System.Windows.Forms.Label
    Friend WithEvents cboBaseDatos As SySObjects.SySComboBox
    Private WithEvents lblEntidad As System.Windows.Forms.Label
    Friend WithEvents txtContraseña As SySObjects.SySTextBox
    Friend WithEvents txtUsuario As SySObjects.SySTextBox
    Friend WithEvents lblNombreModulo As System.Windows.Forms.Label
    Friend WithEvents lblNombresCompletos As System.Windows.Forms.Label
    Friend WithEvents btnOpcionesRed As System.Windows.Forms.Button
    Friend WithEvents tmrAnimarTexto As System.Windows.Forms.Timer
    Friend WithEvents tTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tmr As System.Windows.Forms.Timer
    Friend WithEvents pgb As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents lblAsterisco As System.Windows.Forms.Label
    Friend WithEvents textbox1 As SySObjects.SySTextBox
    Friend WithEvents txtbase As SySObjects.SySTextBox
End Class
