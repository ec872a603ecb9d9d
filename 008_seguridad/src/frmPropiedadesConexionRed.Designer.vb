<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPropiedadesConexionRed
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPropiedadesConexionRed))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.cboBaseDatos = New SySObjects.SySComboBox()
        Me.lblNombresBaseDatos = New System.Windows.Forms.Label()
        Me.lblNombresServidores = New System.Windows.Forms.Label()
        Me.btnCargarEquiposRed = New System.Windows.Forms.Button()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.tsbEntidad = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbConexionActual = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbBaseDatos = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbEstadoPC = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbModo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbIP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbMensaje = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtDescripcion = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnBuscarBdFireBird = New System.Windows.Forms.Button()
        Me.txtPathBdFirebird = New SySObjects.SySTextBox()
        Me.btnProbarConexion = New System.Windows.Forms.Button()
        Me.chkInstanciaSQLExpress = New SySObjects.SySCheckBox()
        Me.grpInstanciaSQL = New System.Windows.Forms.GroupBox()
        Me.btnInsertarInstanciaSQL = New System.Windows.Forms.Button()
        Me.txtNombreInstanciaSQLExress = New SySObjects.SySTextBox()
        Me.rbtInstanciaSQLExressPersonalizado = New SySObjects.SySRadioButton()
        Me.rbtInstanciaSQLExressPorDefecto = New SySObjects.SySRadioButton()
        Me.btnReeplazarInstanciaSQL = New System.Windows.Forms.Button()
        Me.txtIP = New SySObjects.SySTextBox()
        Me.tvwEquipos = New System.Windows.Forms.TreeView()
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.chkExpandir = New SySObjects.SySCheckBox()
        Me.chkContraseñaEncriptada = New System.Windows.Forms.CheckBox()
        Me.grpUsuario = New System.Windows.Forms.GroupBox()
        Me.txtNombreUsuario = New SySObjects.SySTextBox()
        Me.txtContraseña = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAsignarConexion = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSubirFila = New System.Windows.Forms.Button()
        Me.btnBajarFila = New System.Windows.Forms.Button()
        Me.btnCancelarCargarEquiposRed = New System.Windows.Forms.Button()
        Me.lblNombrePcRemotoLocal = New System.Windows.Forms.Label()
        Me.txtNombreEquipoRemoto = New SySObjects.SySTextBox()
        Me.cboLocal = New SySObjects.SySComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblWindows = New System.Windows.Forms.Label()
        Me.dgvConexiones = New System.Windows.Forms.DataGridView()
        Me.ide_servidor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.servidor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.base_datos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpAutomatico = New System.Windows.Forms.TabPage()
        Me.tbpManual = New System.Windows.Forms.TabPage()
        Me.tbpLocal = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.stb.SuspendLayout()
        Me.grpInstanciaSQL.SuspendLayout()
        Me.grpUsuario.SuspendLayout()
        CType(Me.dgvConexiones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbc.SuspendLayout()
        Me.tbpAutomatico.SuspendLayout()
        Me.tbpManual.SuspendLayout()
        Me.tbpLocal.SuspendLayout()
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
        'cboBaseDatos
        '
        Me.cboBaseDatos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboBaseDatos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBaseDatos.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.cboBaseDatos.FormattingEnabled = True
        Me.cboBaseDatos.Location = New System.Drawing.Point(292, 116)
        Me.cboBaseDatos.Name = "cboBaseDatos"
        Me.cboBaseDatos.Size = New System.Drawing.Size(323, 21)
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
        Me.lblNombresBaseDatos.Location = New System.Drawing.Point(292, 98)
        Me.lblNombresBaseDatos.Name = "lblNombresBaseDatos"
        Me.lblNombresBaseDatos.Size = New System.Drawing.Size(80, 13)
        Me.lblNombresBaseDatos.TabIndex = 5
        Me.lblNombresBaseDatos.Text = "Base de Datos:"
        '
        'lblNombresServidores
        '
        Me.lblNombresServidores.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblNombresServidores.AutoSize = True
        Me.lblNombresServidores.BackColor = System.Drawing.Color.Transparent
        Me.lblNombresServidores.Location = New System.Drawing.Point(4, 4)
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
        Me.btnCargarEquiposRed.Location = New System.Drawing.Point(168, 344)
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
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEntidad, Me.stbConexionActual, Me.ToolStripStatusLabel1, Me.stbBaseDatos, Me.ToolStripStatusLabel2, Me.stbEstadoPC, Me.ToolStripStatusLabel3, Me.stbModo, Me.stbIP, Me.stbMensaje})
        Me.stb.Location = New System.Drawing.Point(0, 523)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(646, 22)
        Me.stb.TabIndex = 15
        Me.stb.Text = "StatusStrip1"
        '
        'tsbEntidad
        '
        Me.tsbEntidad.BackColor = System.Drawing.Color.Transparent
        Me.tsbEntidad.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsbEntidad.Font = New System.Drawing.Font("Segoe UI", 7.25!)
        Me.tsbEntidad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tsbEntidad.Margin = New System.Windows.Forms.Padding(0)
        Me.tsbEntidad.Name = "tsbEntidad"
        Me.tsbEntidad.Size = New System.Drawing.Size(47, 22)
        Me.tsbEntidad.Text = "Conexión"
        Me.tsbEntidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbConexionActual
        '
        Me.stbConexionActual.BackColor = System.Drawing.Color.Transparent
        Me.stbConexionActual.Font = New System.Drawing.Font("Segoe UI", 7.25!)
        Me.stbConexionActual.ForeColor = System.Drawing.Color.Navy
        Me.stbConexionActual.Margin = New System.Windows.Forms.Padding(0)
        Me.stbConexionActual.Name = "stbConexionActual"
        Me.stbConexionActual.Size = New System.Drawing.Size(9, 22)
        Me.stbConexionActual.Text = "-"
        Me.stbConexionActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Segoe UI", 7.25!)
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ToolStripStatusLabel1.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(18, 22)
        Me.ToolStripStatusLabel1.Text = "BD"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbBaseDatos
        '
        Me.stbBaseDatos.BackColor = System.Drawing.Color.Transparent
        Me.stbBaseDatos.Font = New System.Drawing.Font("Segoe UI", 7.25!)
        Me.stbBaseDatos.ForeColor = System.Drawing.Color.Navy
        Me.stbBaseDatos.Margin = New System.Windows.Forms.Padding(0)
        Me.stbBaseDatos.Name = "stbBaseDatos"
        Me.stbBaseDatos.Size = New System.Drawing.Size(9, 22)
        Me.stbBaseDatos.Text = "-"
        Me.stbBaseDatos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Segoe UI", 7.25!)
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ToolStripStatusLabel2.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(34, 22)
        Me.ToolStripStatusLabel2.Text = "Estado"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbEstadoPC
        '
        Me.stbEstadoPC.BackColor = System.Drawing.Color.Transparent
        Me.stbEstadoPC.Font = New System.Drawing.Font("Segoe UI", 7.25!)
        Me.stbEstadoPC.ForeColor = System.Drawing.Color.Navy
        Me.stbEstadoPC.Margin = New System.Windows.Forms.Padding(0)
        Me.stbEstadoPC.Name = "stbEstadoPC"
        Me.stbEstadoPC.Size = New System.Drawing.Size(8, 22)
        Me.stbEstadoPC.Text = " "
        Me.stbEstadoPC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("Segoe UI", 7.25!)
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ToolStripStatusLabel3.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(39, 22)
        Me.ToolStripStatusLabel3.Text = "Modo"
        Me.ToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'stbModo
        '
        Me.stbModo.AutoSize = False
        Me.stbModo.BackColor = System.Drawing.Color.Transparent
        Me.stbModo.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stbModo.Font = New System.Drawing.Font("Segoe UI", 7.25!)
        Me.stbModo.ForeColor = System.Drawing.Color.Navy
        Me.stbModo.Margin = New System.Windows.Forms.Padding(0)
        Me.stbModo.Name = "stbModo"
        Me.stbModo.Size = New System.Drawing.Size(76, 22)
        Me.stbModo.Text = "-"
        Me.stbModo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbIP
        '
        Me.stbIP.BackColor = System.Drawing.Color.Transparent
        Me.stbIP.Font = New System.Drawing.Font("Segoe UI", 7.25!)
        Me.stbIP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.stbIP.Margin = New System.Windows.Forms.Padding(0)
        Me.stbIP.Name = "stbIP"
        Me.stbIP.Size = New System.Drawing.Size(36, 22)
        Me.stbIP.Text = " -------"
        Me.stbIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbMensaje
        '
        Me.stbMensaje.BackColor = System.Drawing.Color.Transparent
        Me.stbMensaje.Font = New System.Drawing.Font("Segoe UI", 7.25!)
        Me.stbMensaje.ForeColor = System.Drawing.SystemColors.WindowText
        Me.stbMensaje.Margin = New System.Windows.Forms.Padding(0)
        Me.stbMensaje.Name = "stbMensaje"
        Me.stbMensaje.Size = New System.Drawing.Size(8, 22)
        Me.stbMensaje.Text = " "
        Me.stbMensaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion.Location = New System.Drawing.Point(292, 160)
        Me.txtDescripcion.MaxLength = 100
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(323, 51)
        Me.txtDescripcion.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtDescripcion.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtDescripcion.SyS.FormatText = Nothing
        Me.txtDescripcion.SyS.MaxValue = 0R
        Me.txtDescripcion.SyS.MinValue = 0R
        Me.txtDescripcion.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(292, 143)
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
        Me.btnBuscarBdFireBird.Location = New System.Drawing.Point(618, 113)
        Me.btnBuscarBdFireBird.Name = "btnBuscarBdFireBird"
        Me.btnBuscarBdFireBird.Size = New System.Drawing.Size(26, 26)
        Me.btnBuscarBdFireBird.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnBuscarBdFireBird, "Buscar las bases de datos")
        Me.btnBuscarBdFireBird.UseVisualStyleBackColor = True
        '
        'txtPathBdFirebird
        '
        Me.txtPathBdFirebird.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtPathBdFirebird.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPathBdFirebird.Location = New System.Drawing.Point(548, 96)
        Me.txtPathBdFirebird.Name = "txtPathBdFirebird"
        Me.txtPathBdFirebird.Size = New System.Drawing.Size(18, 20)
        Me.txtPathBdFirebird.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtPathBdFirebird.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtPathBdFirebird.SyS.FormatText = Nothing
        Me.txtPathBdFirebird.SyS.MaxValue = 0R
        Me.txtPathBdFirebird.SyS.MinValue = 0R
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
        Me.chkInstanciaSQLExpress.Checked = True
        Me.chkInstanciaSQLExpress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInstanciaSQLExpress.Location = New System.Drawing.Point(298, 8)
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
        Me.grpInstanciaSQL.Location = New System.Drawing.Point(292, 8)
        Me.grpInstanciaSQL.Name = "grpInstanciaSQL"
        Me.grpInstanciaSQL.Size = New System.Drawing.Size(350, 89)
        Me.grpInstanciaSQL.TabIndex = 4
        Me.grpInstanciaSQL.TabStop = False
        '
        'btnInsertarInstanciaSQL
        '
        Me.btnInsertarInstanciaSQL.BackgroundImage = CType(resources.GetObject("btnInsertarInstanciaSQL.BackgroundImage"), System.Drawing.Image)
        Me.btnInsertarInstanciaSQL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInsertarInstanciaSQL.Image = CType(resources.GetObject("btnInsertarInstanciaSQL.Image"), System.Drawing.Image)
        Me.btnInsertarInstanciaSQL.Location = New System.Drawing.Point(324, 60)
        Me.btnInsertarInstanciaSQL.Name = "btnInsertarInstanciaSQL"
        Me.btnInsertarInstanciaSQL.Size = New System.Drawing.Size(26, 26)
        Me.btnInsertarInstanciaSQL.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.btnInsertarInstanciaSQL, "Insertar Nombre Instancia SQL")
        Me.btnInsertarInstanciaSQL.UseVisualStyleBackColor = True
        '
        'txtNombreInstanciaSQLExress
        '
        Me.txtNombreInstanciaSQLExress.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtNombreInstanciaSQLExress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombreInstanciaSQLExress.Enabled = False
        Me.txtNombreInstanciaSQLExress.Location = New System.Drawing.Point(7, 63)
        Me.txtNombreInstanciaSQLExress.MaxLength = 72
        Me.txtNombreInstanciaSQLExress.Name = "txtNombreInstanciaSQLExress"
        Me.txtNombreInstanciaSQLExress.Size = New System.Drawing.Size(285, 20)
        Me.txtNombreInstanciaSQLExress.SyS.AdditionalChar = "-_ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtNombreInstanciaSQLExress.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtNombreInstanciaSQLExress.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtNombreInstanciaSQLExress.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Customized
        Me.txtNombreInstanciaSQLExress.SyS.FormatText = Nothing
        Me.txtNombreInstanciaSQLExress.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtNombreInstanciaSQLExress.SyS.MinValue = -9.223372036854776E+18R
        Me.txtNombreInstanciaSQLExress.TabIndex = 3
        '
        'rbtInstanciaSQLExressPersonalizado
        '
        Me.rbtInstanciaSQLExressPersonalizado.AutoSize = True
        Me.rbtInstanciaSQLExressPersonalizado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbtInstanciaSQLExressPersonalizado.Location = New System.Drawing.Point(7, 42)
        Me.rbtInstanciaSQLExressPersonalizado.Name = "rbtInstanciaSQLExressPersonalizado"
        Me.rbtInstanciaSQLExressPersonalizado.Size = New System.Drawing.Size(174, 17)
        Me.rbtInstanciaSQLExressPersonalizado.SyS.AutoTab = True
        Me.rbtInstanciaSQLExressPersonalizado.TabIndex = 2
        Me.rbtInstanciaSQLExressPersonalizado.Text = "Instancia definida por el usuario"
        Me.rbtInstanciaSQLExressPersonalizado.UseVisualStyleBackColor = True
        '
        'rbtInstanciaSQLExressPorDefecto
        '
        Me.rbtInstanciaSQLExressPorDefecto.AutoSize = True
        Me.rbtInstanciaSQLExressPorDefecto.Checked = True
        Me.rbtInstanciaSQLExressPorDefecto.Location = New System.Drawing.Point(7, 21)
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
        Me.btnReeplazarInstanciaSQL.Location = New System.Drawing.Point(297, 60)
        Me.btnReeplazarInstanciaSQL.Name = "btnReeplazarInstanciaSQL"
        Me.btnReeplazarInstanciaSQL.Size = New System.Drawing.Size(26, 26)
        Me.btnReeplazarInstanciaSQL.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btnReeplazarInstanciaSQL, "Quitar Nombre Instancia SQL")
        Me.btnReeplazarInstanciaSQL.UseVisualStyleBackColor = True
        '
        'txtIP
        '
        Me.txtIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIP.Enabled = False
        Me.txtIP.Location = New System.Drawing.Point(524, 96)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(18, 20)
        Me.txtIP.SyS.AdditionalChar = "-_ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtIP.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtIP.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtIP.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Customized
        Me.txtIP.SyS.FormatText = Nothing
        Me.txtIP.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtIP.SyS.MinValue = -9.223372036854776E+18R
        Me.txtIP.TabIndex = 17
        Me.txtIP.Visible = False
        '
        'tvwEquipos
        '
        Me.tvwEquipos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwEquipos.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.tvwEquipos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwEquipos.ImageKey = "gt"
        Me.tvwEquipos.ImageList = Me.img
        Me.tvwEquipos.Location = New System.Drawing.Point(4, 21)
        Me.tvwEquipos.Name = "tvwEquipos"
        Me.tvwEquipos.SelectedImageKey = "pcc"
        Me.tvwEquipos.ShowNodeToolTips = True
        Me.tvwEquipos.Size = New System.Drawing.Size(268, 316)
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
        Me.chkExpandir.Location = New System.Drawing.Point(4, 344)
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
        Me.txtNombreUsuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombreUsuario.Location = New System.Drawing.Point(87, 22)
        Me.txtNombreUsuario.MaxLength = 100
        Me.txtNombreUsuario.Name = "txtNombreUsuario"
        Me.txtNombreUsuario.Size = New System.Drawing.Size(160, 20)
        Me.txtNombreUsuario.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtNombreUsuario.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtNombreUsuario.SyS.FormatText = Nothing
        Me.txtNombreUsuario.SyS.MaxValue = 0R
        Me.txtNombreUsuario.SyS.MinValue = 0R
        Me.txtNombreUsuario.TabIndex = 1
        Me.txtNombreUsuario.Tag = "196, 219, 236"
        Me.ToolTip1.SetToolTip(Me.txtNombreUsuario, "Nombre del usuario que ingresa al sistema.")
        '
        'txtContraseña
        '
        Me.txtContraseña.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtContraseña.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContraseña.Location = New System.Drawing.Point(325, 22)
        Me.txtContraseña.MaxLength = 100
        Me.txtContraseña.Name = "txtContraseña"
        Me.txtContraseña.Size = New System.Drawing.Size(160, 20)
        Me.txtContraseña.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtContraseña.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtContraseña.SyS.FormatText = Nothing
        Me.txtContraseña.SyS.MaxValue = 0R
        Me.txtContraseña.SyS.MinValue = 0R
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
        'btnAsignarConexion
        '
        Me.btnAsignarConexion.BackgroundImage = CType(resources.GetObject("btnAsignarConexion.BackgroundImage"), System.Drawing.Image)
        Me.btnAsignarConexion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAsignarConexion.Image = CType(resources.GetObject("btnAsignarConexion.Image"), System.Drawing.Image)
        Me.btnAsignarConexion.Location = New System.Drawing.Point(618, 215)
        Me.btnAsignarConexion.Name = "btnAsignarConexion"
        Me.btnAsignarConexion.Size = New System.Drawing.Size(26, 26)
        Me.btnAsignarConexion.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnAsignarConexion, "Asignar la conexión a la grilla de datos")
        Me.btnAsignarConexion.UseVisualStyleBackColor = True
        '
        'btnSubirFila
        '
        Me.btnSubirFila.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSubirFila.BackColor = System.Drawing.SystemColors.Control
        Me.btnSubirFila.BackgroundImage = CType(resources.GetObject("btnSubirFila.BackgroundImage"), System.Drawing.Image)
        Me.btnSubirFila.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSubirFila.Image = CType(resources.GetObject("btnSubirFila.Image"), System.Drawing.Image)
        Me.btnSubirFila.Location = New System.Drawing.Point(618, 362)
        Me.btnSubirFila.Name = "btnSubirFila"
        Me.btnSubirFila.Size = New System.Drawing.Size(26, 26)
        Me.btnSubirFila.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.btnSubirFila, "Subir fila seleccionada")
        Me.btnSubirFila.UseVisualStyleBackColor = False
        '
        'btnBajarFila
        '
        Me.btnBajarFila.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBajarFila.BackColor = System.Drawing.SystemColors.Control
        Me.btnBajarFila.BackgroundImage = CType(resources.GetObject("btnBajarFila.BackgroundImage"), System.Drawing.Image)
        Me.btnBajarFila.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBajarFila.Image = CType(resources.GetObject("btnBajarFila.Image"), System.Drawing.Image)
        Me.btnBajarFila.Location = New System.Drawing.Point(618, 389)
        Me.btnBajarFila.Name = "btnBajarFila"
        Me.btnBajarFila.Size = New System.Drawing.Size(26, 26)
        Me.btnBajarFila.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.btnBajarFila, "Bajar fila seleccionada")
        Me.btnBajarFila.UseVisualStyleBackColor = False
        '
        'btnCancelarCargarEquiposRed
        '
        Me.btnCancelarCargarEquiposRed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelarCargarEquiposRed.BackgroundImage = CType(resources.GetObject("btnCancelarCargarEquiposRed.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelarCargarEquiposRed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelarCargarEquiposRed.Image = CType(resources.GetObject("btnCancelarCargarEquiposRed.Image"), System.Drawing.Image)
        Me.btnCancelarCargarEquiposRed.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelarCargarEquiposRed.Location = New System.Drawing.Point(93, 344)
        Me.btnCancelarCargarEquiposRed.Name = "btnCancelarCargarEquiposRed"
        Me.btnCancelarCargarEquiposRed.Size = New System.Drawing.Size(99, 32)
        Me.btnCancelarCargarEquiposRed.TabIndex = 12
        Me.btnCancelarCargarEquiposRed.Text = "Canc&elar"
        Me.btnCancelarCargarEquiposRed.UseVisualStyleBackColor = True
        Me.btnCancelarCargarEquiposRed.Visible = False
        '
        'lblNombrePcRemotoLocal
        '
        Me.lblNombrePcRemotoLocal.AutoSize = True
        Me.lblNombrePcRemotoLocal.BackColor = System.Drawing.Color.Transparent
        Me.lblNombrePcRemotoLocal.Location = New System.Drawing.Point(24, 145)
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
        Me.txtNombreEquipoRemoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombreEquipoRemoto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreEquipoRemoto.Location = New System.Drawing.Point(24, 162)
        Me.txtNombreEquipoRemoto.Name = "txtNombreEquipoRemoto"
        Me.txtNombreEquipoRemoto.Size = New System.Drawing.Size(228, 21)
        Me.txtNombreEquipoRemoto.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.txtNombreEquipoRemoto.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtNombreEquipoRemoto.SyS.MaxValue = 0R
        Me.txtNombreEquipoRemoto.SyS.MinValue = 0R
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
        Me.cboLocal.Location = New System.Drawing.Point(24, 162)
        Me.cboLocal.Name = "cboLocal"
        Me.cboLocal.Size = New System.Drawing.Size(228, 21)
        Me.cboLocal.SyS.AllowNullValue = False
        Me.cboLocal.SyS.AutoTab = True
        Me.cboLocal.SyS.BackColorGotFocus = System.Drawing.Color.LightSkyBlue
        Me.cboLocal.SyS.BackColorLostFocus = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.cboLocal.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(359, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(172, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Propiedades Conexión Versión: 2.2"
        Me.Label4.Visible = False
        '
        'lblWindows
        '
        Me.lblWindows.AutoSize = True
        Me.lblWindows.BackColor = System.Drawing.Color.Transparent
        Me.lblWindows.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWindows.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblWindows.Location = New System.Drawing.Point(294, 403)
        Me.lblWindows.Name = "lblWindows"
        Me.lblWindows.Size = New System.Drawing.Size(63, 12)
        Me.lblWindows.TabIndex = 21
        Me.lblWindows.Text = "Windows xXX"
        '
        'dgvConexiones
        '
        Me.dgvConexiones.AllowUserToAddRows = False
        Me.dgvConexiones.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.dgvConexiones.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvConexiones.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(205, Byte), Integer))
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(225, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConexiones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvConexiones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvConexiones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_servidor, Me.servidor, Me.base_datos, Me.descripcion})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(235, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvConexiones.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvConexiones.EnableHeadersVisualStyles = False
        Me.dgvConexiones.Location = New System.Drawing.Point(292, 215)
        Me.dgvConexiones.MultiSelect = False
        Me.dgvConexiones.Name = "dgvConexiones"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(225, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConexiones.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvConexiones.RowHeadersWidth = 24
        Me.dgvConexiones.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvConexiones.RowTemplate.Height = 18
        Me.dgvConexiones.Size = New System.Drawing.Size(323, 200)
        Me.dgvConexiones.TabIndex = 22
        Me.dgvConexiones.TabStop = False
        '
        'ide_servidor
        '
        Me.ide_servidor.HeaderText = "ide_servidor"
        Me.ide_servidor.Name = "ide_servidor"
        Me.ide_servidor.ReadOnly = True
        Me.ide_servidor.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ide_servidor.Visible = False
        '
        'servidor
        '
        Me.servidor.HeaderText = "Servidor"
        Me.servidor.Name = "servidor"
        Me.servidor.ReadOnly = True
        '
        'base_datos
        '
        Me.base_datos.HeaderText = "Base de Datos"
        Me.base_datos.Name = "base_datos"
        Me.base_datos.ReadOnly = True
        Me.base_datos.Width = 83
        '
        'descripcion
        '
        Me.descripcion.HeaderText = "Descripción"
        Me.descripcion.MaxInputLength = 100
        Me.descripcion.Name = "descripcion"
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbpAutomatico)
        Me.tbc.Controls.Add(Me.tbpManual)
        Me.tbc.Controls.Add(Me.tbpLocal)
        Me.tbc.Location = New System.Drawing.Point(4, 8)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(284, 407)
        Me.tbc.TabIndex = 23
        '
        'tbpAutomatico
        '
        Me.tbpAutomatico.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.tbpAutomatico.Controls.Add(Me.btnCargarEquiposRed)
        Me.tbpAutomatico.Controls.Add(Me.btnCancelarCargarEquiposRed)
        Me.tbpAutomatico.Controls.Add(Me.lblNombresServidores)
        Me.tbpAutomatico.Controls.Add(Me.chkExpandir)
        Me.tbpAutomatico.Controls.Add(Me.tvwEquipos)
        Me.tbpAutomatico.Location = New System.Drawing.Point(4, 22)
        Me.tbpAutomatico.Name = "tbpAutomatico"
        Me.tbpAutomatico.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpAutomatico.Size = New System.Drawing.Size(276, 381)
        Me.tbpAutomatico.TabIndex = 0
        Me.tbpAutomatico.Text = "Automático"
        '
        'tbpManual
        '
        Me.tbpManual.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.tbpManual.Controls.Add(Me.lblNombrePcRemotoLocal)
        Me.tbpManual.Controls.Add(Me.txtNombreEquipoRemoto)
        Me.tbpManual.Location = New System.Drawing.Point(4, 22)
        Me.tbpManual.Name = "tbpManual"
        Me.tbpManual.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpManual.Size = New System.Drawing.Size(276, 381)
        Me.tbpManual.TabIndex = 1
        Me.tbpManual.Text = "Manual"
        '
        'tbpLocal
        '
        Me.tbpLocal.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.tbpLocal.Controls.Add(Me.Label5)
        Me.tbpLocal.Controls.Add(Me.cboLocal)
        Me.tbpLocal.Location = New System.Drawing.Point(4, 22)
        Me.tbpLocal.Name = "tbpLocal"
        Me.tbpLocal.Size = New System.Drawing.Size(276, 381)
        Me.tbpLocal.TabIndex = 2
        Me.tbpLocal.Text = "Local"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(24, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Nombre/IP Equipo Remoto:"
        '
        'frmPropiedadesConexionRed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(646, 545)
        Me.Controls.Add(Me.btnSubirFila)
        Me.Controls.Add(Me.btnBajarFila)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dgvConexiones)
        Me.Controls.Add(Me.lblWindows)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.btnProbarConexion)
        Me.Controls.Add(Me.txtIP)
        Me.Controls.Add(Me.txtPathBdFirebird)
        Me.Controls.Add(Me.chkInstanciaSQLExpress)
        Me.Controls.Add(Me.grpUsuario)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.grpInstanciaSQL)
        Me.Controls.Add(Me.btnAsignarConexion)
        Me.Controls.Add(Me.btnBuscarBdFireBird)
        Me.Controls.Add(Me.Label3)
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
        Me.Text = "Propiedades de Conexión"
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.grpInstanciaSQL.ResumeLayout(False)
        Me.grpInstanciaSQL.PerformLayout()
        Me.grpUsuario.ResumeLayout(False)
        Me.grpUsuario.PerformLayout()
        CType(Me.dgvConexiones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbc.ResumeLayout(False)
        Me.tbpAutomatico.ResumeLayout(False)
        Me.tbpAutomatico.PerformLayout()
        Me.tbpManual.ResumeLayout(False)
        Me.tbpManual.PerformLayout()
        Me.tbpLocal.ResumeLayout(False)
        Me.tbpLocal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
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
    Friend WithEvents btnAsignarConexion As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnReeplazarInstanciaSQL As System.Windows.Forms.Button
    Friend WithEvents btnInsertarInstanciaSQL As System.Windows.Forms.Button
    Friend WithEvents txtNombreEquipoRemoto As SySObjects.SySTextBox
    Friend WithEvents lblNombrePcRemotoLocal As System.Windows.Forms.Label
    Friend WithEvents cboLocal As SySObjects.SySComboBox
    Friend WithEvents stbEstadoPC As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnCancelarCargarEquiposRed As System.Windows.Forms.Button
    Friend WithEvents stbConexionActual As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbEntidad As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbBaseDatos As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblWindows As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbModo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvConexiones As System.Windows.Forms.DataGridView
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents tbpAutomatico As System.Windows.Forms.TabPage
    Friend WithEvents tbpManual As System.Windows.Forms.TabPage
    Friend WithEvents tbpLocal As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSubirFila As System.Windows.Forms.Button
    Friend WithEvents btnBajarFila As System.Windows.Forms.Button
    Friend WithEvents ide_servidor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents servidor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents base_datos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
