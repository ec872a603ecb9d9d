<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPropiedadesConexionRed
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPropiedadesConexionRed))
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnGuardar = New System.Windows.Forms.Button
        Me.grpAdminBD = New System.Windows.Forms.GroupBox
        Me.rbtFirebird = New SySObjects.SySRadioButton
        Me.rbtPostgres = New SySObjects.SySRadioButton
        Me.rbtSQLServer = New SySObjects.SySRadioButton
        Me.cboBaseDatos = New SySObjects.SySComboBox
        Me.lblNombresBaseDatos = New System.Windows.Forms.Label
        Me.lblNombresServidores = New System.Windows.Forms.Label
        Me.btnCargarEquiposRed = New System.Windows.Forms.Button
        Me.stb = New System.Windows.Forms.StatusStrip
        Me.stbMensaje = New System.Windows.Forms.ToolStripStatusLabel
        Me.stbIP = New System.Windows.Forms.ToolStripStatusLabel
        Me.stbEstadoPC = New System.Windows.Forms.ToolStripStatusLabel
        Me.txtDescripcion = New SySObjects.SySTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnBuscarBdFireBird = New System.Windows.Forms.Button
        Me.txtPathBdFirebird = New SySObjects.SySTextBox
        Me.btnProbarConexion = New System.Windows.Forms.Button
        Me.chkInstanciaSQLExpress = New SySObjects.SySCheckBox
        Me.grpInstanciaSQL = New System.Windows.Forms.GroupBox
        Me.btnInsertarInstanciaSQL = New System.Windows.Forms.Button
        Me.txtNombreInstanciaSQLExress = New SySObjects.SySTextBox
        Me.rbtInstanciaSQLExressPersonalizado = New SySObjects.SySRadioButton
        Me.rbtInstanciaSQLExressPorDefecto = New SySObjects.SySRadioButton
        Me.btnReeplazarInstanciaSQL = New System.Windows.Forms.Button
        Me.txtIP = New SySObjects.SySTextBox
        Me.tvwEquipos = New System.Windows.Forms.TreeView
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.chkExpandir = New SySObjects.SySCheckBox
        Me.chkContraseñaEncriptada = New System.Windows.Forms.CheckBox
        Me.grpUsuario = New System.Windows.Forms.GroupBox
        Me.txtNombreUsuario = New SySObjects.SySTextBox
        Me.txtContraseña = New SySObjects.SySTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnGuardarDescripcion = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBuscarPcAutomatico = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtMetodoConexionLocalHost = New SySObjects.SySRadioButton
        Me.rbtMetodoConexionManual = New SySObjects.SySRadioButton
        Me.rbtMetodoConexionAutomatico = New SySObjects.SySRadioButton
        Me.pnlBuscarPcManual = New System.Windows.Forms.Panel
        Me.lblNombrePcRemotoLocal = New System.Windows.Forms.Label
        Me.txtNombreEquipoRemoto = New SySObjects.SySTextBox
        Me.cboLocal = New SySObjects.SySComboBox
        Me.grpAdminBD.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.grpInstanciaSQL.SuspendLayout()
        Me.grpUsuario.SuspendLayout()
        Me.pnlBuscarPcAutomatico.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlBuscarPcManual.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.BackgroundImage = CType(resources.GetObject("btnCancelar.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(542, 485)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(99, 32)
        Me.btnCancelar.TabIndex = 16
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.BackColor = System.Drawing.SystemColors.Control
        Me.btnGuardar.BackgroundImage = CType(resources.GetObject("btnGuardar.BackgroundImage"), System.Drawing.Image)
        Me.btnGuardar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGuardar.Image = CType(resources.GetObject("btnGuardar.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(437, 485)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(99, 32)
        Me.btnGuardar.TabIndex = 15
        Me.btnGuardar.Text = "&Guardar"
        Me.ToolTip1.SetToolTip(Me.btnGuardar, "Almacena equipo de conexión, nombre de la bases de datos y la descripción.")
        Me.btnGuardar.UseVisualStyleBackColor = False
        '
        'grpAdminBD
        '
        Me.grpAdminBD.BackColor = System.Drawing.Color.Transparent
        Me.grpAdminBD.Controls.Add(Me.rbtFirebird)
        Me.grpAdminBD.Controls.Add(Me.rbtPostgres)
        Me.grpAdminBD.Controls.Add(Me.rbtSQLServer)
        Me.grpAdminBD.Location = New System.Drawing.Point(294, 8)
        Me.grpAdminBD.Name = "grpAdminBD"
        Me.grpAdminBD.Size = New System.Drawing.Size(347, 69)
        Me.grpAdminBD.TabIndex = 3
        Me.grpAdminBD.TabStop = False
        Me.grpAdminBD.Text = "Administrador Base de Datos"
        '
        'rbtFirebird
        '
        Me.rbtFirebird.AutoSize = True
        Me.rbtFirebird.Location = New System.Drawing.Point(230, 31)
        Me.rbtFirebird.Name = "rbtFirebird"
        Me.rbtFirebird.Size = New System.Drawing.Size(83, 17)
        Me.rbtFirebird.SyS.AutoTab = True
        Me.rbtFirebird.TabIndex = 2
        Me.rbtFirebird.Text = "Firebird SQL"
        Me.rbtFirebird.UseVisualStyleBackColor = True
        '
        'rbtPostgres
        '
        Me.rbtPostgres.AutoSize = True
        Me.rbtPostgres.Location = New System.Drawing.Point(129, 31)
        Me.rbtPostgres.Name = "rbtPostgres"
        Me.rbtPostgres.Size = New System.Drawing.Size(90, 17)
        Me.rbtPostgres.SyS.AutoTab = True
        Me.rbtPostgres.TabIndex = 1
        Me.rbtPostgres.Text = "Postgres SQL"
        Me.rbtPostgres.UseVisualStyleBackColor = True
        '
        'rbtSQLServer
        '
        Me.rbtSQLServer.AutoSize = True
        Me.rbtSQLServer.Checked = True
        Me.rbtSQLServer.Location = New System.Drawing.Point(33, 31)
        Me.rbtSQLServer.Name = "rbtSQLServer"
        Me.rbtSQLServer.Size = New System.Drawing.Size(80, 17)
        Me.rbtSQLServer.SyS.AutoTab = True
        Me.rbtSQLServer.TabIndex = 0
        Me.rbtSQLServer.TabStop = True
        Me.rbtSQLServer.Text = "SQL Server"
        Me.rbtSQLServer.UseVisualStyleBackColor = True
        '
        'cboBaseDatos
        '
        Me.cboBaseDatos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboBaseDatos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBaseDatos.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.cboBaseDatos.FormattingEnabled = True
        Me.cboBaseDatos.Location = New System.Drawing.Point(294, 264)
        Me.cboBaseDatos.Name = "cboBaseDatos"
        Me.cboBaseDatos.Size = New System.Drawing.Size(313, 21)
        Me.cboBaseDatos.SyS.AllowNullValue = False
        Me.cboBaseDatos.SyS.AutoTab = True
        Me.cboBaseDatos.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.cboBaseDatos.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.cboBaseDatos.TabIndex = 6
        '
        'lblNombresBaseDatos
        '
        Me.lblNombresBaseDatos.AutoSize = True
        Me.lblNombresBaseDatos.BackColor = System.Drawing.Color.Transparent
        Me.lblNombresBaseDatos.Location = New System.Drawing.Point(294, 246)
        Me.lblNombresBaseDatos.Name = "lblNombresBaseDatos"
        Me.lblNombresBaseDatos.Size = New System.Drawing.Size(80, 13)
        Me.lblNombresBaseDatos.TabIndex = 5
        Me.lblNombresBaseDatos.Text = "Base de Datos:"
        '
        'lblNombresServidores
        '
        Me.lblNombresServidores.AutoSize = True
        Me.lblNombresServidores.BackColor = System.Drawing.Color.Transparent
        Me.lblNombresServidores.Location = New System.Drawing.Point(5, 2)
        Me.lblNombresServidores.Name = "lblNombresServidores"
        Me.lblNombresServidores.Size = New System.Drawing.Size(30, 13)
        Me.lblNombresServidores.TabIndex = 1
        Me.lblNombresServidores.Text = "Red:"
        '
        'btnCargarEquiposRed
        '
        Me.btnCargarEquiposRed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCargarEquiposRed.BackgroundImage = CType(resources.GetObject("btnCargarEquiposRed.BackgroundImage"), System.Drawing.Image)
        Me.btnCargarEquiposRed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCargarEquiposRed.Image = CType(resources.GetObject("btnCargarEquiposRed.Image"), System.Drawing.Image)
        Me.btnCargarEquiposRed.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCargarEquiposRed.Location = New System.Drawing.Point(179, 299)
        Me.btnCargarEquiposRed.Name = "btnCargarEquiposRed"
        Me.btnCargarEquiposRed.Size = New System.Drawing.Size(99, 32)
        Me.btnCargarEquiposRed.TabIndex = 12
        Me.btnCargarEquiposRed.Text = "&Buscar PC"
        Me.btnCargarEquiposRed.UseVisualStyleBackColor = True
        '
        'stb
        '
        Me.stb.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.stb.BackgroundImage = CType(resources.GetObject("stb.BackgroundImage"), System.Drawing.Image)
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stbMensaje, Me.stbIP, Me.stbEstadoPC})
        Me.stb.Location = New System.Drawing.Point(0, 524)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(652, 22)
        Me.stb.TabIndex = 15
        Me.stb.Text = "StatusStrip1"
        '
        'stbMensaje
        '
        Me.stbMensaje.BackColor = System.Drawing.Color.Transparent
        Me.stbMensaje.Name = "stbMensaje"
        Me.stbMensaje.Size = New System.Drawing.Size(10, 17)
        Me.stbMensaje.Text = " "
        '
        'stbIP
        '
        Me.stbIP.BackColor = System.Drawing.Color.Transparent
        Me.stbIP.Name = "stbIP"
        Me.stbIP.Size = New System.Drawing.Size(10, 17)
        Me.stbIP.Text = " "
        Me.stbIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'stbEstadoPC
        '
        Me.stbEstadoPC.BackColor = System.Drawing.Color.Transparent
        Me.stbEstadoPC.ForeColor = System.Drawing.Color.Maroon
        Me.stbEstadoPC.Name = "stbEstadoPC"
        Me.stbEstadoPC.Size = New System.Drawing.Size(10, 17)
        Me.stbEstadoPC.Text = " "
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtDescripcion.Location = New System.Drawing.Point(294, 321)
        Me.txtDescripcion.MaxLength = 100
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(313, 71)
        Me.txtDescripcion.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtDescripcion.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtDescripcion.SyS.FormatText = Nothing
        Me.txtDescripcion.SyS.MaxValue = 0
        Me.txtDescripcion.SyS.MinValue = 0
        Me.txtDescripcion.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(294, 305)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Descripción:"
        '
        'btnBuscarBdFireBird
        '
        Me.btnBuscarBdFireBird.BackgroundImage = CType(resources.GetObject("btnBuscarBdFireBird.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscarBdFireBird.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscarBdFireBird.Image = CType(resources.GetObject("btnBuscarBdFireBird.Image"), System.Drawing.Image)
        Me.btnBuscarBdFireBird.Location = New System.Drawing.Point(611, 262)
        Me.btnBuscarBdFireBird.Name = "btnBuscarBdFireBird"
        Me.btnBuscarBdFireBird.Size = New System.Drawing.Size(24, 23)
        Me.btnBuscarBdFireBird.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnBuscarBdFireBird, "Carga las bases de datos")
        Me.btnBuscarBdFireBird.UseVisualStyleBackColor = True
        '
        'txtPathBdFirebird
        '
        Me.txtPathBdFirebird.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtPathBdFirebird.Location = New System.Drawing.Point(615, 90)
        Me.txtPathBdFirebird.Name = "txtPathBdFirebird"
        Me.txtPathBdFirebird.Size = New System.Drawing.Size(18, 20)
        Me.txtPathBdFirebird.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtPathBdFirebird.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtPathBdFirebird.SyS.FormatText = Nothing
        Me.txtPathBdFirebird.SyS.MaxValue = 0
        Me.txtPathBdFirebird.SyS.MinValue = 0
        Me.txtPathBdFirebird.TabIndex = 6
        Me.txtPathBdFirebird.Visible = False
        '
        'btnProbarConexion
        '
        Me.btnProbarConexion.BackColor = System.Drawing.SystemColors.Control
        Me.btnProbarConexion.BackgroundImage = CType(resources.GetObject("btnProbarConexion.BackgroundImage"), System.Drawing.Image)
        Me.btnProbarConexion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProbarConexion.Image = CType(resources.GetObject("btnProbarConexion.Image"), System.Drawing.Image)
        Me.btnProbarConexion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProbarConexion.Location = New System.Drawing.Point(4, 485)
        Me.btnProbarConexion.Name = "btnProbarConexion"
        Me.btnProbarConexion.Size = New System.Drawing.Size(126, 32)
        Me.btnProbarConexion.TabIndex = 5
        Me.btnProbarConexion.Text = "Prob&ar Conexión"
        Me.btnProbarConexion.UseVisualStyleBackColor = False
        '
        'chkInstanciaSQLExpress
        '
        Me.chkInstanciaSQLExpress.AutoSize = True
        Me.chkInstanciaSQLExpress.BackColor = System.Drawing.Color.Transparent
        Me.chkInstanciaSQLExpress.BackgroundImage = CType(resources.GetObject("chkInstanciaSQLExpress.BackgroundImage"), System.Drawing.Image)
        Me.chkInstanciaSQLExpress.Checked = True
        Me.chkInstanciaSQLExpress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInstanciaSQLExpress.Location = New System.Drawing.Point(306, 115)
        Me.chkInstanciaSQLExpress.Name = "chkInstanciaSQLExpress"
        Me.chkInstanciaSQLExpress.Size = New System.Drawing.Size(167, 17)
        Me.chkInstanciaSQLExpress.TabIndex = 0
        Me.chkInstanciaSQLExpress.Text = "Utilizar Instancia SQL Express"
        Me.chkInstanciaSQLExpress.UseVisualStyleBackColor = False
        '
        'grpInstanciaSQL
        '
        Me.grpInstanciaSQL.BackColor = System.Drawing.Color.Transparent
        Me.grpInstanciaSQL.Controls.Add(Me.btnInsertarInstanciaSQL)
        Me.grpInstanciaSQL.Controls.Add(Me.txtNombreInstanciaSQLExress)
        Me.grpInstanciaSQL.Controls.Add(Me.rbtInstanciaSQLExressPersonalizado)
        Me.grpInstanciaSQL.Controls.Add(Me.rbtInstanciaSQLExressPorDefecto)
        Me.grpInstanciaSQL.Controls.Add(Me.btnReeplazarInstanciaSQL)
        Me.grpInstanciaSQL.Location = New System.Drawing.Point(294, 116)
        Me.grpInstanciaSQL.Name = "grpInstanciaSQL"
        Me.grpInstanciaSQL.Size = New System.Drawing.Size(347, 112)
        Me.grpInstanciaSQL.TabIndex = 4
        Me.grpInstanciaSQL.TabStop = False
        '
        'btnInsertarInstanciaSQL
        '
        Me.btnInsertarInstanciaSQL.BackgroundImage = CType(resources.GetObject("btnInsertarInstanciaSQL.BackgroundImage"), System.Drawing.Image)
        Me.btnInsertarInstanciaSQL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInsertarInstanciaSQL.Image = CType(resources.GetObject("btnInsertarInstanciaSQL.Image"), System.Drawing.Image)
        Me.btnInsertarInstanciaSQL.Location = New System.Drawing.Point(317, 71)
        Me.btnInsertarInstanciaSQL.Name = "btnInsertarInstanciaSQL"
        Me.btnInsertarInstanciaSQL.Size = New System.Drawing.Size(24, 23)
        Me.btnInsertarInstanciaSQL.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.btnInsertarInstanciaSQL, "Insertar Nombre Instancia SQL")
        Me.btnInsertarInstanciaSQL.UseVisualStyleBackColor = True
        '
        'txtNombreInstanciaSQLExress
        '
        Me.txtNombreInstanciaSQLExress.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtNombreInstanciaSQLExress.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreInstanciaSQLExress.Enabled = False
        Me.txtNombreInstanciaSQLExress.Location = New System.Drawing.Point(32, 73)
        Me.txtNombreInstanciaSQLExress.MaxLength = 72
        Me.txtNombreInstanciaSQLExress.Name = "txtNombreInstanciaSQLExress"
        Me.txtNombreInstanciaSQLExress.Size = New System.Drawing.Size(253, 20)
        Me.txtNombreInstanciaSQLExress.SyS.AdditionalChar = "-_ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtNombreInstanciaSQLExress.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtNombreInstanciaSQLExress.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtNombreInstanciaSQLExress.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.String
        Me.txtNombreInstanciaSQLExress.SyS.FormatText = Nothing
        Me.txtNombreInstanciaSQLExress.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtNombreInstanciaSQLExress.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtNombreInstanciaSQLExress.TabIndex = 3
        '
        'rbtInstanciaSQLExressPersonalizado
        '
        Me.rbtInstanciaSQLExressPersonalizado.AutoSize = True
        Me.rbtInstanciaSQLExressPersonalizado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbtInstanciaSQLExressPersonalizado.Location = New System.Drawing.Point(32, 52)
        Me.rbtInstanciaSQLExressPersonalizado.Name = "rbtInstanciaSQLExressPersonalizado"
        Me.rbtInstanciaSQLExressPersonalizado.Size = New System.Drawing.Size(166, 17)
        Me.rbtInstanciaSQLExressPersonalizado.SyS.AutoTab = True
        Me.rbtInstanciaSQLExressPersonalizado.TabIndex = 2
        Me.rbtInstanciaSQLExressPersonalizado.Text = "Nombre de Instancia (usuario)"
        Me.rbtInstanciaSQLExressPersonalizado.UseVisualStyleBackColor = True
        '
        'rbtInstanciaSQLExressPorDefecto
        '
        Me.rbtInstanciaSQLExressPorDefecto.AutoSize = True
        Me.rbtInstanciaSQLExressPorDefecto.Checked = True
        Me.rbtInstanciaSQLExressPorDefecto.Location = New System.Drawing.Point(32, 27)
        Me.rbtInstanciaSQLExressPorDefecto.Name = "rbtInstanciaSQLExressPorDefecto"
        Me.rbtInstanciaSQLExressPorDefecto.Size = New System.Drawing.Size(127, 17)
        Me.rbtInstanciaSQLExressPorDefecto.SyS.AutoTab = True
        Me.rbtInstanciaSQLExressPorDefecto.TabIndex = 1
        Me.rbtInstanciaSQLExressPorDefecto.TabStop = True
        Me.rbtInstanciaSQLExressPorDefecto.Text = "Instancia por Defecto"
        Me.rbtInstanciaSQLExressPorDefecto.UseVisualStyleBackColor = True
        '
        'btnReeplazarInstanciaSQL
        '
        Me.btnReeplazarInstanciaSQL.BackgroundImage = CType(resources.GetObject("btnReeplazarInstanciaSQL.BackgroundImage"), System.Drawing.Image)
        Me.btnReeplazarInstanciaSQL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReeplazarInstanciaSQL.Image = CType(resources.GetObject("btnReeplazarInstanciaSQL.Image"), System.Drawing.Image)
        Me.btnReeplazarInstanciaSQL.Location = New System.Drawing.Point(291, 71)
        Me.btnReeplazarInstanciaSQL.Name = "btnReeplazarInstanciaSQL"
        Me.btnReeplazarInstanciaSQL.Size = New System.Drawing.Size(24, 23)
        Me.btnReeplazarInstanciaSQL.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btnReeplazarInstanciaSQL, "Quitar Nombre Instancia SQL")
        Me.btnReeplazarInstanciaSQL.UseVisualStyleBackColor = True
        '
        'txtIP
        '
        Me.txtIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtIP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIP.Enabled = False
        Me.txtIP.Location = New System.Drawing.Point(591, 90)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(18, 20)
        Me.txtIP.SyS.AdditionalChar = "-_ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtIP.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtIP.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtIP.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.String
        Me.txtIP.SyS.FormatText = Nothing
        Me.txtIP.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtIP.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtIP.TabIndex = 17
        Me.txtIP.Visible = False
        '
        'tvwEquipos
        '
        Me.tvwEquipos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tvwEquipos.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.tvwEquipos.ImageKey = "gt"
        Me.tvwEquipos.ImageList = Me.img
        Me.tvwEquipos.Location = New System.Drawing.Point(5, 19)
        Me.tvwEquipos.Name = "tvwEquipos"
        Me.tvwEquipos.SelectedImageKey = "pcc"
        Me.tvwEquipos.ShowNodeToolTips = True
        Me.tvwEquipos.Size = New System.Drawing.Size(273, 274)
        Me.tvwEquipos.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.tvwEquipos, "Equipos en red en con el que se reazaliza la conexión de la base de datos.")
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "gt")
        Me.img.Images.SetKeyName(1, "gtc")
        Me.img.Images.SetKeyName(2, "pc")
        Me.img.Images.SetKeyName(3, "pcc")
        Me.img.Images.SetKeyName(4, "pcs")
        Me.img.Images.SetKeyName(5, "pcsc")
        Me.img.Images.SetKeyName(6, "ip")
        Me.img.Images.SetKeyName(7, "ipc")
        Me.img.Images.SetKeyName(8, "ips")
        Me.img.Images.SetKeyName(9, "ipsc")
        '
        'chkExpandir
        '
        Me.chkExpandir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkExpandir.AutoSize = True
        Me.chkExpandir.BackColor = System.Drawing.Color.Transparent
        Me.chkExpandir.Location = New System.Drawing.Point(5, 299)
        Me.chkExpandir.Name = "chkExpandir"
        Me.chkExpandir.Size = New System.Drawing.Size(95, 17)
        Me.chkExpandir.TabIndex = 11
        Me.chkExpandir.Text = "Expan&dir Todo"
        Me.chkExpandir.UseVisualStyleBackColor = False
        '
        'chkContraseñaEncriptada
        '
        Me.chkContraseñaEncriptada.AutoSize = True
        Me.chkContraseñaEncriptada.BackColor = System.Drawing.Color.Transparent
        Me.chkContraseñaEncriptada.Checked = True
        Me.chkContraseñaEncriptada.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContraseñaEncriptada.Location = New System.Drawing.Point(495, 25)
        Me.chkContraseñaEncriptada.Name = "chkContraseñaEncriptada"
        Me.chkContraseñaEncriptada.Size = New System.Drawing.Size(134, 17)
        Me.chkContraseñaEncriptada.TabIndex = 4
        Me.chkContraseñaEncriptada.Text = "Contraseña Encriptada"
        Me.chkContraseñaEncriptada.UseVisualStyleBackColor = False
        '
        'grpUsuario
        '
        Me.grpUsuario.BackColor = System.Drawing.Color.Transparent
        Me.grpUsuario.Controls.Add(Me.txtNombreUsuario)
        Me.grpUsuario.Controls.Add(Me.txtContraseña)
        Me.grpUsuario.Controls.Add(Me.Label2)
        Me.grpUsuario.Controls.Add(Me.chkContraseñaEncriptada)
        Me.grpUsuario.Controls.Add(Me.Label1)
        Me.grpUsuario.Location = New System.Drawing.Point(4, 421)
        Me.grpUsuario.Name = "grpUsuario"
        Me.grpUsuario.Size = New System.Drawing.Size(637, 56)
        Me.grpUsuario.TabIndex = 0
        Me.grpUsuario.TabStop = False
        Me.grpUsuario.Text = "Usuario"
        '
        'txtNombreUsuario
        '
        Me.txtNombreUsuario.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtNombreUsuario.Location = New System.Drawing.Point(87, 22)
        Me.txtNombreUsuario.MaxLength = 100
        Me.txtNombreUsuario.Name = "txtNombreUsuario"
        Me.txtNombreUsuario.Size = New System.Drawing.Size(160, 20)
        Me.txtNombreUsuario.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtNombreUsuario.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtNombreUsuario.SyS.FormatText = Nothing
        Me.txtNombreUsuario.SyS.MaxValue = 0
        Me.txtNombreUsuario.SyS.MinValue = 0
        Me.txtNombreUsuario.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtNombreUsuario, "Nombre del usuario que ingresa al sistema.")
        '
        'txtContraseña
        '
        Me.txtContraseña.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtContraseña.Location = New System.Drawing.Point(325, 22)
        Me.txtContraseña.MaxLength = 100
        Me.txtContraseña.Name = "txtContraseña"
        Me.txtContraseña.Size = New System.Drawing.Size(160, 20)
        Me.txtContraseña.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtContraseña.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtContraseña.SyS.FormatText = Nothing
        Me.txtContraseña.SyS.MaxValue = 0
        Me.txtContraseña.SyS.MinValue = 0
        Me.txtContraseña.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtContraseña, "Contraseña del usuario que ingresa al sistema.")
        Me.txtContraseña.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(257, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Contraseña:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(5, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre/Login:"
        '
        'btnGuardarDescripcion
        '
        Me.btnGuardarDescripcion.BackgroundImage = CType(resources.GetObject("btnGuardarDescripcion.BackgroundImage"), System.Drawing.Image)
        Me.btnGuardarDescripcion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGuardarDescripcion.Image = CType(resources.GetObject("btnGuardarDescripcion.Image"), System.Drawing.Image)
        Me.btnGuardarDescripcion.Location = New System.Drawing.Point(611, 369)
        Me.btnGuardarDescripcion.Name = "btnGuardarDescripcion"
        Me.btnGuardarDescripcion.Size = New System.Drawing.Size(24, 23)
        Me.btnGuardarDescripcion.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnGuardarDescripcion, "Se guarda únicamente la descripción.")
        Me.btnGuardarDescripcion.UseVisualStyleBackColor = True
        '
        'pnlBuscarPcAutomatico
        '
        Me.pnlBuscarPcAutomatico.BackColor = System.Drawing.Color.Transparent
        Me.pnlBuscarPcAutomatico.Controls.Add(Me.tvwEquipos)
        Me.pnlBuscarPcAutomatico.Controls.Add(Me.lblNombresServidores)
        Me.pnlBuscarPcAutomatico.Controls.Add(Me.btnCargarEquiposRed)
        Me.pnlBuscarPcAutomatico.Controls.Add(Me.chkExpandir)
        Me.pnlBuscarPcAutomatico.Location = New System.Drawing.Point(4, 82)
        Me.pnlBuscarPcAutomatico.Name = "pnlBuscarPcAutomatico"
        Me.pnlBuscarPcAutomatico.Size = New System.Drawing.Size(284, 333)
        Me.pnlBuscarPcAutomatico.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.rbtMetodoConexionLocalHost)
        Me.GroupBox1.Controls.Add(Me.rbtMetodoConexionManual)
        Me.GroupBox1.Controls.Add(Me.rbtMetodoConexionAutomatico)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(284, 69)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Método de Conexión"
        '
        'rbtMetodoConexionLocalHost
        '
        Me.rbtMetodoConexionLocalHost.AutoSize = True
        Me.rbtMetodoConexionLocalHost.Location = New System.Drawing.Point(201, 31)
        Me.rbtMetodoConexionLocalHost.Name = "rbtMetodoConexionLocalHost"
        Me.rbtMetodoConexionLocalHost.Size = New System.Drawing.Size(51, 17)
        Me.rbtMetodoConexionLocalHost.SyS.AutoTab = True
        Me.rbtMetodoConexionLocalHost.TabIndex = 3
        Me.rbtMetodoConexionLocalHost.Text = "Local"
        Me.rbtMetodoConexionLocalHost.UseVisualStyleBackColor = True
        '
        'rbtMetodoConexionManual
        '
        Me.rbtMetodoConexionManual.AutoSize = True
        Me.rbtMetodoConexionManual.Location = New System.Drawing.Point(126, 31)
        Me.rbtMetodoConexionManual.Name = "rbtMetodoConexionManual"
        Me.rbtMetodoConexionManual.Size = New System.Drawing.Size(60, 17)
        Me.rbtMetodoConexionManual.SyS.AutoTab = True
        Me.rbtMetodoConexionManual.TabIndex = 2
        Me.rbtMetodoConexionManual.Text = "Manual"
        Me.rbtMetodoConexionManual.UseVisualStyleBackColor = True
        '
        'rbtMetodoConexionAutomatico
        '
        Me.rbtMetodoConexionAutomatico.AutoSize = True
        Me.rbtMetodoConexionAutomatico.Checked = True
        Me.rbtMetodoConexionAutomatico.Location = New System.Drawing.Point(33, 31)
        Me.rbtMetodoConexionAutomatico.Name = "rbtMetodoConexionAutomatico"
        Me.rbtMetodoConexionAutomatico.Size = New System.Drawing.Size(78, 17)
        Me.rbtMetodoConexionAutomatico.SyS.AutoTab = True
        Me.rbtMetodoConexionAutomatico.TabIndex = 1
        Me.rbtMetodoConexionAutomatico.TabStop = True
        Me.rbtMetodoConexionAutomatico.Text = "Automático"
        Me.rbtMetodoConexionAutomatico.UseVisualStyleBackColor = True
        '
        'pnlBuscarPcManual
        '
        Me.pnlBuscarPcManual.BackColor = System.Drawing.Color.Transparent
        Me.pnlBuscarPcManual.Controls.Add(Me.lblNombrePcRemotoLocal)
        Me.pnlBuscarPcManual.Controls.Add(Me.txtNombreEquipoRemoto)
        Me.pnlBuscarPcManual.Controls.Add(Me.cboLocal)
        Me.pnlBuscarPcManual.Location = New System.Drawing.Point(228, 482)
        Me.pnlBuscarPcManual.Name = "pnlBuscarPcManual"
        Me.pnlBuscarPcManual.Size = New System.Drawing.Size(150, 85)
        Me.pnlBuscarPcManual.TabIndex = 20
        Me.pnlBuscarPcManual.Visible = False
        '
        'lblNombrePcRemotoLocal
        '
        Me.lblNombrePcRemotoLocal.AutoSize = True
        Me.lblNombrePcRemotoLocal.BackColor = System.Drawing.Color.Transparent
        Me.lblNombrePcRemotoLocal.Location = New System.Drawing.Point(5, 2)
        Me.lblNombrePcRemotoLocal.Name = "lblNombrePcRemotoLocal"
        Me.lblNombrePcRemotoLocal.Size = New System.Drawing.Size(138, 13)
        Me.lblNombrePcRemotoLocal.TabIndex = 2
        Me.lblNombrePcRemotoLocal.Text = "Nombre/IP Equipo Remoto:"
        '
        'txtNombreEquipoRemoto
        '
        Me.txtNombreEquipoRemoto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombreEquipoRemoto.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtNombreEquipoRemoto.Location = New System.Drawing.Point(5, 19)
        Me.txtNombreEquipoRemoto.Name = "txtNombreEquipoRemoto"
        Me.txtNombreEquipoRemoto.Size = New System.Drawing.Size(142, 20)
        Me.txtNombreEquipoRemoto.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtNombreEquipoRemoto.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtNombreEquipoRemoto.SyS.MaxValue = 0
        Me.txtNombreEquipoRemoto.SyS.MinValue = 0
        Me.txtNombreEquipoRemoto.TabIndex = 0
        '
        'cboLocal
        '
        Me.cboLocal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLocal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboLocal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboLocal.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.cboLocal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocal.FormattingEnabled = True
        Me.cboLocal.Location = New System.Drawing.Point(5, 49)
        Me.cboLocal.Name = "cboLocal"
        Me.cboLocal.Size = New System.Drawing.Size(139, 21)
        Me.cboLocal.SyS.AllowNullValue = False
        Me.cboLocal.SyS.AutoTab = True
        Me.cboLocal.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.cboLocal.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.cboLocal.TabIndex = 6
        '
        'frmPropiedadesConexionRed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(652, 546)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.pnlBuscarPcManual)
        Me.Controls.Add(Me.btnProbarConexion)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pnlBuscarPcAutomatico)
        Me.Controls.Add(Me.txtIP)
        Me.Controls.Add(Me.txtPathBdFirebird)
        Me.Controls.Add(Me.chkInstanciaSQLExpress)
        Me.Controls.Add(Me.grpUsuario)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.grpInstanciaSQL)
        Me.Controls.Add(Me.btnGuardarDescripcion)
        Me.Controls.Add(Me.btnBuscarBdFireBird)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grpAdminBD)
        Me.Controls.Add(Me.cboBaseDatos)
        Me.Controls.Add(Me.lblNombresBaseDatos)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGuardar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPropiedadesConexionRed"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Conexión"
        Me.grpAdminBD.ResumeLayout(False)
        Me.grpAdminBD.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.grpInstanciaSQL.ResumeLayout(False)
        Me.grpInstanciaSQL.PerformLayout()
        Me.grpUsuario.ResumeLayout(False)
        Me.grpUsuario.PerformLayout()
        Me.pnlBuscarPcAutomatico.ResumeLayout(False)
        Me.pnlBuscarPcAutomatico.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlBuscarPcManual.ResumeLayout(False)
        Me.pnlBuscarPcManual.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents grpAdminBD As System.Windows.Forms.GroupBox
    Friend WithEvents rbtFirebird As SySObjects.SySRadioButton
    Friend WithEvents rbtPostgres As SySObjects.SySRadioButton
    Friend WithEvents rbtSQLServer As SySObjects.SySRadioButton
    Friend WithEvents cboBaseDatos As SySObjects.SySComboBox
    Friend WithEvents lblNombresBaseDatos As System.Windows.Forms.Label
    Friend WithEvents lblNombresServidores As System.Windows.Forms.Label
    Friend WithEvents btnCargarEquiposRed As System.Windows.Forms.Button
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents stbMensaje As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtDescripcion As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBuscarBdFireBird As System.Windows.Forms.Button
    Friend WithEvents txtPathBdFirebird As SySObjects.SySTextBox
    Friend WithEvents stbIP As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnProbarConexion As System.Windows.Forms.Button
    Friend WithEvents chkInstanciaSQLExpress As SySObjects.SySCheckBox
    Friend WithEvents grpInstanciaSQL As System.Windows.Forms.GroupBox
    Friend WithEvents rbtInstanciaSQLExressPorDefecto As SySObjects.SySRadioButton
    Friend WithEvents rbtInstanciaSQLExressPersonalizado As SySObjects.SySRadioButton
    Friend WithEvents txtNombreInstanciaSQLExress As SySObjects.SySTextBox
    Friend WithEvents tvwEquipos As System.Windows.Forms.TreeView
    Friend WithEvents txtIP As SySObjects.SySTextBox
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents chkExpandir As SySObjects.SySCheckBox
    Friend WithEvents chkContraseñaEncriptada As System.Windows.Forms.CheckBox
    Friend WithEvents grpUsuario As System.Windows.Forms.GroupBox
    Friend WithEvents txtContraseña As SySObjects.SySTextBox
    Friend WithEvents txtNombreUsuario As SySObjects.SySTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnGuardarDescripcion As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnReeplazarInstanciaSQL As System.Windows.Forms.Button
    Friend WithEvents btnInsertarInstanciaSQL As System.Windows.Forms.Button
    Friend WithEvents pnlBuscarPcAutomatico As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlBuscarPcManual As System.Windows.Forms.Panel
    Friend WithEvents txtNombreEquipoRemoto As SySObjects.SySTextBox
    Friend WithEvents lblNombrePcRemotoLocal As System.Windows.Forms.Label
    Friend WithEvents rbtMetodoConexionAutomatico As SySObjects.SySRadioButton
    Friend WithEvents rbtMetodoConexionManual As SySObjects.SySRadioButton
    Friend WithEvents rbtMetodoConexionLocalHost As SySObjects.SySRadioButton
    Friend WithEvents cboLocal As SySObjects.SySComboBox
    Friend WithEvents stbEstadoPC As System.Windows.Forms.ToolStripStatusLabel
End Class
