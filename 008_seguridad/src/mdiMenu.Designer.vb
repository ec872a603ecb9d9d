<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdiMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiMenu))
        Me.tsBarra = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbDesactivarUsuario = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbModificar = New System.Windows.Forms.ToolStripButton()
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbBuscar = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbImprimir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRefrescar = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCerrar = New System.Windows.Forms.ToolStripButton()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmConfiguracion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmProgramas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmOpciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarActualizacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmSeguridad = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUsuarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmUsuariosInhabilitados = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCascada = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmOrganizarIcono = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCerrarVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAyuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmContenido = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAcercaDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.sstGeneral = New System.Windows.Forms.StatusStrip()
        Me.tsbLogin = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbUsuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbNombres = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbNomCompleto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbEntidad = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbNombreEntidad = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbLinkSyS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbNombrePC = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbAño = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsBarra.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.sstGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsBarra
        '
        Me.tsBarra.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tsBarra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbDesactivarUsuario, Me.tsbSep1, Me.tsbGuardar, Me.tsbSep2, Me.tsbModificar, Me.tsbEliminar, Me.tsbSep3, Me.tsbBuscar, Me.tsbSep4, Me.tsbImprimir, Me.tsbSep5, Me.tsbRefrescar, Me.tsbSep6, Me.tsbCerrar})
        Me.tsBarra.Location = New System.Drawing.Point(0, 24)
        Me.tsBarra.Name = "tsBarra"
        Me.tsBarra.Size = New System.Drawing.Size(813, 25)
        Me.tsBarra.TabIndex = 30
        Me.tsBarra.Text = "ts"
        '
        'tsbNuevo
        '
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(46, 22)
        Me.tsbNuevo.Text = "Nuevo"
        Me.tsbNuevo.ToolTipText = "Nuevo"
        '
        'tsbDesactivarUsuario
        '
        Me.tsbDesactivarUsuario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDesactivarUsuario.Name = "tsbDesactivarUsuario"
        Me.tsbDesactivarUsuario.Size = New System.Drawing.Size(107, 22)
        Me.tsbDesactivarUsuario.Text = "Inhabilitar Usaurio"
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbGuardar
        '
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(53, 22)
        Me.tsbGuardar.Text = "Guardar"
        '
        'tsbSep2
        '
        Me.tsbSep2.Name = "tsbSep2"
        Me.tsbSep2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbModificar
        '
        Me.tsbModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbModificar.Name = "tsbModificar"
        Me.tsbModificar.Size = New System.Drawing.Size(62, 22)
        Me.tsbModificar.Text = "Modificar"
        Me.tsbModificar.ToolTipText = "Modificar"
        '
        'tsbEliminar
        '
        Me.tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEliminar.Name = "tsbEliminar"
        Me.tsbEliminar.Size = New System.Drawing.Size(54, 22)
        Me.tsbEliminar.Text = "Eliminar"
        Me.tsbEliminar.ToolTipText = "Eliminar"
        '
        'tsbSep3
        '
        Me.tsbSep3.Name = "tsbSep3"
        Me.tsbSep3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbBuscar
        '
        Me.tsbBuscar.Checked = True
        Me.tsbBuscar.CheckOnClick = True
        Me.tsbBuscar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBuscar.Name = "tsbBuscar"
        Me.tsbBuscar.Size = New System.Drawing.Size(46, 22)
        Me.tsbBuscar.Text = "Buscar"
        '
        'tsbSep4
        '
        Me.tsbSep4.Name = "tsbSep4"
        Me.tsbSep4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbImprimir
        '
        Me.tsbImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImprimir.Name = "tsbImprimir"
        Me.tsbImprimir.Size = New System.Drawing.Size(57, 22)
        Me.tsbImprimir.Text = "Imprimir"
        Me.tsbImprimir.ToolTipText = "Imprimir"
        '
        'tsbSep5
        '
        Me.tsbSep5.Name = "tsbSep5"
        Me.tsbSep5.Size = New System.Drawing.Size(6, 25)
        '
        'tsbRefrescar
        '
        Me.tsbRefrescar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefrescar.Name = "tsbRefrescar"
        Me.tsbRefrescar.Size = New System.Drawing.Size(59, 22)
        Me.tsbRefrescar.Text = "Refrescar"
        '
        'tsbSep6
        '
        Me.tsbSep6.Name = "tsbSep6"
        Me.tsbSep6.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCerrar
        '
        Me.tsbCerrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCerrar.Name = "tsbCerrar"
        Me.tsbCerrar.Size = New System.Drawing.Size(43, 22)
        Me.tsbCerrar.Text = "Cerrar"
        Me.tsbCerrar.ToolTipText = "Cerrar"
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSalir})
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmSalir
        '
        Me.tsmSalir.Image = CType(resources.GetObject("tsmSalir.Image"), System.Drawing.Image)
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(152, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'tsmConfiguracion
        '
        Me.tsmConfiguracion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmProgramas, Me.ToolStripMenuItem1, Me.tsmOpciones, Me.BuscarAToolStripMenuItem, Me.BuscarActualizacionesToolStripMenuItem})
        Me.tsmConfiguracion.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.tsmConfiguracion.Name = "tsmConfiguracion"
        Me.tsmConfiguracion.Size = New System.Drawing.Size(95, 20)
        Me.tsmConfiguracion.Text = "&Configuración"
        '
        'tsmProgramas
        '
        Me.tsmProgramas.Name = "tsmProgramas"
        Me.tsmProgramas.Size = New System.Drawing.Size(194, 22)
        Me.tsmProgramas.Text = "&Programas..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(191, 6)
        '
        'tsmOpciones
        '
        Me.tsmOpciones.Name = "tsmOpciones"
        Me.tsmOpciones.Size = New System.Drawing.Size(194, 22)
        Me.tsmOpciones.Text = "&Opciones..."
        '
        'BuscarAToolStripMenuItem
        '
        Me.BuscarAToolStripMenuItem.Name = "BuscarAToolStripMenuItem"
        Me.BuscarAToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.BuscarAToolStripMenuItem.Text = "Buscar a"
        '
        'BuscarActualizacionesToolStripMenuItem
        '
        Me.BuscarActualizacionesToolStripMenuItem.Image = My.Resources.Resources.refrescar
        Me.BuscarActualizacionesToolStripMenuItem.Name = "BuscarActualizacionesToolStripMenuItem"
        Me.BuscarActualizacionesToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.BuscarActualizacionesToolStripMenuItem.Text = "Buscar Actualizaciones"
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro, Me.tsmSeguridad, Me.tsmConfiguracion, Me.tsmVentana, Me.tsmAyuda})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.MdiWindowListItem = Me.tsmVentana
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(813, 24)
        Me.MainMenu1.TabIndex = 5
        '
        'tsmSeguridad
        '
        Me.tsmSeguridad.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmUsuarios, Me.ToolStripSeparator2, Me.tsmUsuariosInhabilitados})
        Me.tsmSeguridad.Name = "tsmSeguridad"
        Me.tsmSeguridad.Size = New System.Drawing.Size(72, 20)
        Me.tsmSeguridad.Text = "&Seguridad"
        '
        'tsmUsuarios
        '
        Me.tsmUsuarios.Name = "tsmUsuarios"
        Me.tsmUsuarios.Size = New System.Drawing.Size(190, 22)
        Me.tsmUsuarios.Text = "&Usuario"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(187, 6)
        '
        'tsmUsuariosInhabilitados
        '
        Me.tsmUsuariosInhabilitados.Name = "tsmUsuariosInhabilitados"
        Me.tsmUsuariosInhabilitados.Size = New System.Drawing.Size(190, 22)
        Me.tsmUsuariosInhabilitados.Text = "Usuarios In&habilitados"
        '
        'tsmVentana
        '
        Me.tsmVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMosaicoHorizontal, Me.tsmMosaicoVertical, Me.ToolStripSeparator6, Me.tsmCascada, Me.ToolStripMenuItem2, Me.tsmOrganizarIcono, Me.ToolStripSeparator1, Me.tsmCerrarVentana})
        Me.tsmVentana.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.tsmVentana.Name = "tsmVentana"
        Me.tsmVentana.Size = New System.Drawing.Size(61, 20)
        Me.tsmVentana.Text = "&Ventana"
        '
        'tsmMosaicoHorizontal
        '
        Me.tsmMosaicoHorizontal.Image = CType(resources.GetObject("tsmMosaicoHorizontal.Image"), System.Drawing.Image)
        Me.tsmMosaicoHorizontal.Name = "tsmMosaicoHorizontal"
        Me.tsmMosaicoHorizontal.Size = New System.Drawing.Size(175, 22)
        Me.tsmMosaicoHorizontal.Text = "Mosaico &horizontal"
        '
        'tsmMosaicoVertical
        '
        Me.tsmMosaicoVertical.Image = CType(resources.GetObject("tsmMosaicoVertical.Image"), System.Drawing.Image)
        Me.tsmMosaicoVertical.Name = "tsmMosaicoVertical"
        Me.tsmMosaicoVertical.Size = New System.Drawing.Size(175, 22)
        Me.tsmMosaicoVertical.Text = "Mosaico &vertical"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(172, 6)
        '
        'tsmCascada
        '
        Me.tsmCascada.Image = CType(resources.GetObject("tsmCascada.Image"), System.Drawing.Image)
        Me.tsmCascada.Name = "tsmCascada"
        Me.tsmCascada.Size = New System.Drawing.Size(175, 22)
        Me.tsmCascada.Text = "&Cascada"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(172, 6)
        '
        'tsmOrganizarIcono
        '
        Me.tsmOrganizarIcono.Name = "tsmOrganizarIcono"
        Me.tsmOrganizarIcono.Size = New System.Drawing.Size(175, 22)
        Me.tsmOrganizarIcono.Text = "&Organizar íconos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(172, 6)
        '
        'tsmCerrarVentana
        '
        Me.tsmCerrarVentana.Image = CType(resources.GetObject("tsmCerrarVentana.Image"), System.Drawing.Image)
        Me.tsmCerrarVentana.Name = "tsmCerrarVentana"
        Me.tsmCerrarVentana.Size = New System.Drawing.Size(175, 22)
        Me.tsmCerrarVentana.Text = "Cerrar &todo"
        '
        'tsmAyuda
        '
        Me.tsmAyuda.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsmAyuda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmContenido, Me.ToolStripMenuItem6, Me.tsmAcercaDe})
        Me.tsmAyuda.Image = CType(resources.GetObject("tsmAyuda.Image"), System.Drawing.Image)
        Me.tsmAyuda.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.tsmAyuda.Name = "tsmAyuda"
        Me.tsmAyuda.Size = New System.Drawing.Size(28, 20)
        Me.tsmAyuda.Text = "Ay&uda"
        Me.tsmAyuda.ToolTipText = "Ayuda"
        '
        'tsmContenido
        '
        Me.tsmContenido.Name = "tsmContenido"
        Me.tsmContenido.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmContenido.Size = New System.Drawing.Size(158, 22)
        Me.tsmContenido.Text = "&Contenido..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(155, 6)
        '
        'tsmAcercaDe
        '
        Me.tsmAcercaDe.Image = CType(resources.GetObject("tsmAcercaDe.Image"), System.Drawing.Image)
        Me.tsmAcercaDe.Name = "tsmAcercaDe"
        Me.tsmAcercaDe.Size = New System.Drawing.Size(158, 22)
        Me.tsmAcercaDe.Text = "Acerca de..."
        '
        'sstGeneral
        '
        Me.sstGeneral.AutoSize = False
        Me.sstGeneral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLogin, Me.tsbUsuario, Me.tsbNombres, Me.tsbNomCompleto, Me.tsbEntidad, Me.tsbNombreEntidad, Me.tsbLinkSyS, Me.tsbNombrePC, Me.tsbAño})
        Me.sstGeneral.Location = New System.Drawing.Point(0, 292)
        Me.sstGeneral.Name = "sstGeneral"
        Me.sstGeneral.Size = New System.Drawing.Size(813, 15)
        Me.sstGeneral.TabIndex = 51
        '
        'tsbLogin
        '
        Me.tsbLogin.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsbLogin.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsbLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbLogin.ForeColor = System.Drawing.Color.Maroon
        Me.tsbLogin.Image = CType(resources.GetObject("tsbLogin.Image"), System.Drawing.Image)
        Me.tsbLogin.Margin = New System.Windows.Forms.Padding(0)
        Me.tsbLogin.Name = "tsbLogin"
        Me.tsbLogin.Size = New System.Drawing.Size(47, 15)
        Me.tsbLogin.Text = "Login"
        '
        'tsbUsuario
        '
        Me.tsbUsuario.AutoSize = False
        Me.tsbUsuario.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsbUsuario.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsbUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbUsuario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsbUsuario.Margin = New System.Windows.Forms.Padding(0)
        Me.tsbUsuario.Name = "tsbUsuario"
        Me.tsbUsuario.Size = New System.Drawing.Size(100, 15)
        Me.tsbUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsbNombres
        '
        Me.tsbNombres.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsbNombres.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsbNombres.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbNombres.ForeColor = System.Drawing.Color.Maroon
        Me.tsbNombres.Margin = New System.Windows.Forms.Padding(0)
        Me.tsbNombres.Name = "tsbNombres"
        Me.tsbNombres.Size = New System.Drawing.Size(47, 15)
        Me.tsbNombres.Text = "Nombres"
        '
        'tsbNomCompleto
        '
        Me.tsbNomCompleto.AutoSize = False
        Me.tsbNomCompleto.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsbNomCompleto.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsbNomCompleto.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbNomCompleto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsbNomCompleto.Margin = New System.Windows.Forms.Padding(0)
        Me.tsbNomCompleto.Name = "tsbNomCompleto"
        Me.tsbNomCompleto.Size = New System.Drawing.Size(200, 15)
        Me.tsbNomCompleto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsbEntidad
        '
        Me.tsbEntidad.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsbEntidad.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsbEntidad.Font = New System.Drawing.Font("Segoe UI", 6.75!)
        Me.tsbEntidad.ForeColor = System.Drawing.Color.Maroon
        Me.tsbEntidad.Image = CType(resources.GetObject("tsbEntidad.Image"), System.Drawing.Image)
        Me.tsbEntidad.Margin = New System.Windows.Forms.Padding(0)
        Me.tsbEntidad.Name = "tsbEntidad"
        Me.tsbEntidad.Size = New System.Drawing.Size(55, 15)
        Me.tsbEntidad.Text = "Entidad"
        '
        'tsbNombreEntidad
        '
        Me.tsbNombreEntidad.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsbNombreEntidad.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsbNombreEntidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbNombreEntidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsbNombreEntidad.Margin = New System.Windows.Forms.Padding(0)
        Me.tsbNombreEntidad.Name = "tsbNombreEntidad"
        Me.tsbNombreEntidad.Size = New System.Drawing.Size(11, 15)
        Me.tsbNombreEntidad.Spring = True
        Me.tsbNombreEntidad.Text = "-"
        Me.tsbNombreEntidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNombreEntidad.ToolTipText = "Nombre de la Entidad"
        '
        'tsbLinkSyS
        '
        Me.tsbLinkSyS.AutoSize = False
        Me.tsbLinkSyS.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsbLinkSyS.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsbLinkSyS.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbLinkSyS.IsLink = True
        Me.tsbLinkSyS.Margin = New System.Windows.Forms.Padding(0)
        Me.tsbLinkSyS.Name = "tsbLinkSyS"
        Me.tsbLinkSyS.Size = New System.Drawing.Size(140, 15)
        '
        'tsbNombrePC
        '
        Me.tsbNombrePC.AutoSize = False
        Me.tsbNombrePC.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsbNombrePC.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsbNombrePC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbNombrePC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tsbNombrePC.Margin = New System.Windows.Forms.Padding(0)
        Me.tsbNombrePC.Name = "tsbNombrePC"
        Me.tsbNombrePC.Size = New System.Drawing.Size(170, 15)
        Me.tsbNombrePC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNombrePC.ToolTipText = "Nombre del PC"
        '
        'tsbAño
        '
        Me.tsbAño.AutoSize = False
        Me.tsbAño.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsbAño.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsbAño.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbAño.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tsbAño.Margin = New System.Windows.Forms.Padding(0)
        Me.tsbAño.Name = "tsbAño"
        Me.tsbAño.Size = New System.Drawing.Size(28, 15)
        Me.tsbAño.Text = "-"
        Me.tsbAño.ToolTipText = "Año Actual"
        '
        'mdiMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(813, 307)
        Me.Controls.Add(Me.sstGeneral)
        Me.Controls.Add(Me.tsBarra)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "mdiMenu"
        Me.Text = "Rennovel Mipyme Seguridad"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tsBarra.ResumeLayout(False)
        Me.tsBarra.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.sstGeneral.ResumeLayout(False)
        Me.sstGeneral.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents tsBarra As System.Windows.Forms.ToolStrip
    Public WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Public WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
    Public WithEvents tsbSep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsbModificar As System.Windows.Forms.ToolStripButton
    Public WithEvents tsbEliminar As System.Windows.Forms.ToolStripButton
    Public WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsbBuscar As System.Windows.Forms.ToolStripButton
    Public WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsbImprimir As System.Windows.Forms.ToolStripButton
    Public WithEvents tsbSep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRefrescar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsbCerrar As System.Windows.Forms.ToolStripButton
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmConfiguracion As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmProgramas As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmOpciones As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSeguridad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmUsuarios As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmVentana As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmMosaicoHorizontal As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmMosaicoVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmCascada As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmOrganizarIcono As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCerrarVentana As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmAyuda As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmContenido As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAcercaDe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDesactivarUsuario As ToolStripButton
    Friend WithEvents tsmUsuariosInhabilitados As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents sstGeneral As StatusStrip
    Friend WithEvents tsbLogin As ToolStripStatusLabel
    Friend WithEvents tsbUsuario As ToolStripStatusLabel
    Friend WithEvents tsbNombres As ToolStripStatusLabel
    Friend WithEvents tsbNomCompleto As ToolStripStatusLabel
    Friend WithEvents tsbEntidad As ToolStripStatusLabel
    Friend WithEvents tsbNombreEntidad As ToolStripStatusLabel
    Friend WithEvents tsbLinkSyS As ToolStripStatusLabel
    Friend WithEvents tsbNombrePC As ToolStripStatusLabel
    Friend WithEvents tsbAño As ToolStripStatusLabel
    Friend WithEvents BuscarAToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BuscarActualizacionesToolStripMenuItem As ToolStripMenuItem
End Class
