<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class mdiMenu
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiMenu))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmConfiguracion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSeccionPersonal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContratacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmActivarTerceroNomina = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPersonal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAsignacionLaboral = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteGeneracionNomina = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModificarUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmsRefrescarDatosEntidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmReconectar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEstadoRed = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCascada = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmOrganizarIcono = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCerrarVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyudaContenido = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AcercaDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarActualizacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.tsBarra = New System.Windows.Forms.ToolStrip()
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
        Me.MainMenu1.SuspendLayout()
        Me.sstGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro, Me.tsmConfiguracion, Me.mnuContratacion, Me.ReportesToolStripMenuItem, Me.mnuHerramientas, Me.tsmVentana, Me.mnuAyuda})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.MdiWindowListItem = Me.tsmVentana
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(813, 24)
        Me.MainMenu1.TabIndex = 5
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
        Me.tsmSalir.Size = New System.Drawing.Size(96, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'tsmConfiguracion
        '
        Me.tsmConfiguracion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSeccionPersonal})
        Me.tsmConfiguracion.Name = "tsmConfiguracion"
        Me.tsmConfiguracion.Size = New System.Drawing.Size(95, 20)
        Me.tsmConfiguracion.Text = "Configuración"
        '
        'tsmSeccionPersonal
        '
        Me.tsmSeccionPersonal.Image = CType(resources.GetObject("tsmSeccionPersonal.Image"), System.Drawing.Image)
        Me.tsmSeccionPersonal.Name = "tsmSeccionPersonal"
        Me.tsmSeccionPersonal.Size = New System.Drawing.Size(172, 22)
        Me.tsmSeccionPersonal.Text = "Sección personal..."
        '
        'mnuContratacion
        '
        Me.mnuContratacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmActivarTerceroNomina, Me.ToolStripMenuItem5, Me.tsmPersonal, Me.ToolStripMenuItem3, Me.tsmAsignacionLaboral})
        Me.mnuContratacion.Name = "mnuContratacion"
        Me.mnuContratacion.Size = New System.Drawing.Size(107, 20)
        Me.mnuContratacion.Text = "Talento Humano"
        '
        'tsmActivarTerceroNomina
        '
        Me.tsmActivarTerceroNomina.Name = "tsmActivarTerceroNomina"
        Me.tsmActivarTerceroNomina.Size = New System.Drawing.Size(245, 22)
        Me.tsmActivarTerceroNomina.Text = "Activar tercero a nómina..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(242, 6)
        '
        'tsmPersonal
        '
        Me.tsmPersonal.Image = CType(resources.GetObject("tsmPersonal.Image"), System.Drawing.Image)
        Me.tsmPersonal.Name = "tsmPersonal"
        Me.tsmPersonal.Size = New System.Drawing.Size(245, 22)
        Me.tsmPersonal.Text = "Registro Personal/Hoja de vida..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(242, 6)
        '
        'tsmAsignacionLaboral
        '
        Me.tsmAsignacionLaboral.Name = "tsmAsignacionLaboral"
        Me.tsmAsignacionLaboral.Size = New System.Drawing.Size(245, 22)
        Me.tsmAsignacionLaboral.Text = "Asignación Laboral..."
        '
        'ReportesToolStripMenuItem
        '
        Me.ReportesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReporteGeneracionNomina})
        Me.ReportesToolStripMenuItem.Name = "ReportesToolStripMenuItem"
        Me.ReportesToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ReportesToolStripMenuItem.Text = "&Reportes"
        '
        'ReporteGeneracionNomina
        '
        Me.ReporteGeneracionNomina.Name = "ReporteGeneracionNomina"
        Me.ReporteGeneracionNomina.Size = New System.Drawing.Size(203, 22)
        Me.ReporteGeneracionNomina.Text = "Generación de nomina..."
        '
        'mnuHerramientas
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModificarUsuario, Me.ToolStripSeparator1, Me.tmsRefrescarDatosEntidad, Me.ToolStripSeparator2, Me.tsmReconectar, Me.tsmEstadoRed})
        Me.mnuHerramientas.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(90, 20)
        Me.mnuHerramientas.Text = "&Herramientas"
        '
        'mnuModificarUsuario
        '
        Me.mnuModificarUsuario.Image = CType(resources.GetObject("mnuModificarUsuario.Image"), System.Drawing.Image)
        Me.mnuModificarUsuario.Name = "mnuModificarUsuario"
        Me.mnuModificarUsuario.Size = New System.Drawing.Size(226, 22)
        Me.mnuModificarUsuario.Text = "&Modificar datos de usuario..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(223, 6)
        '
        'tmsRefrescarDatosEntidad
        '
        Me.tmsRefrescarDatosEntidad.Name = "tmsRefrescarDatosEntidad"
        Me.tmsRefrescarDatosEntidad.Size = New System.Drawing.Size(226, 22)
        Me.tmsRefrescarDatosEntidad.Text = "Refrescar Datos de la Entidad"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(223, 6)
        '
        'tsmReconectar
        '
        Me.tsmReconectar.Image = CType(resources.GetObject("tsmReconectar.Image"), System.Drawing.Image)
        Me.tsmReconectar.Name = "tsmReconectar"
        Me.tsmReconectar.Size = New System.Drawing.Size(226, 22)
        Me.tsmReconectar.Text = "&Reconectar"
        '
        'tsmEstadoRed
        '
        Me.tsmEstadoRed.Name = "tsmEstadoRed"
        Me.tsmEstadoRed.Size = New System.Drawing.Size(226, 22)
        Me.tsmEstadoRed.Text = "&Estado de Red"
        '
        'tsmVentana
        '
        Me.tsmVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMosaicoHorizontal, Me.tsmMosaicoVertical, Me.ToolStripSeparator6, Me.tsmCascada, Me.ToolStripMenuItem2, Me.tsmOrganizarIcono, Me.ToolStripMenuItem1, Me.tsmCerrarVentana})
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
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(172, 6)
        '
        'tsmCerrarVentana
        '
        Me.tsmCerrarVentana.Image = CType(resources.GetObject("tsmCerrarVentana.Image"), System.Drawing.Image)
        Me.tsmCerrarVentana.Name = "tsmCerrarVentana"
        Me.tsmCerrarVentana.Size = New System.Drawing.Size(175, 22)
        Me.tsmCerrarVentana.Text = "Cerrar &todo"
        '
        'mnuAyuda
        '
        Me.mnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAyudaContenido, Me.ToolStripMenuItem4, Me.AcercaDe, Me.BuscarActualizacionesToolStripMenuItem})
        Me.mnuAyuda.Image = CType(resources.GetObject("mnuAyuda.Image"), System.Drawing.Image)
        Me.mnuAyuda.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuAyuda.Name = "mnuAyuda"
        Me.mnuAyuda.Size = New System.Drawing.Size(69, 20)
        Me.mnuAyuda.Text = "Ay&uda"
        '
        'mnuAyudaContenido
        '
        Me.mnuAyudaContenido.Name = "mnuAyudaContenido"
        Me.mnuAyudaContenido.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuAyudaContenido.Size = New System.Drawing.Size(203, 22)
        Me.mnuAyudaContenido.Text = "&Contenido"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(200, 6)
        '
        'AcercaDe
        '
        Me.AcercaDe.Name = "AcercaDe"
        Me.AcercaDe.Size = New System.Drawing.Size(203, 22)
        Me.AcercaDe.Text = "Acerca de..."
        '
        'BuscarActualizacionesToolStripMenuItem
        '
        Me.BuscarActualizacionesToolStripMenuItem.Image = My.Resources.Resources.refrescar16
        Me.BuscarActualizacionesToolStripMenuItem.Name = "BuscarActualizacionesToolStripMenuItem"
        Me.BuscarActualizacionesToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.BuscarActualizacionesToolStripMenuItem.Text = "&Buscar Actualizaciones..."
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "Factura")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "Factura Detallada")
        Me.ImageList1.Images.SetKeyName(6, "Predio")
        Me.ImageList1.Images.SetKeyName(7, "Salir")
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.img.Images.SetKeyName(0, "Nuevo")
        Me.img.Images.SetKeyName(1, "Guardar")
        Me.img.Images.SetKeyName(2, "Modificar")
        Me.img.Images.SetKeyName(3, "Eliminar")
        Me.img.Images.SetKeyName(4, "Buscar")
        Me.img.Images.SetKeyName(5, "Refrescar")
        Me.img.Images.SetKeyName(6, "Imprimir")
        Me.img.Images.SetKeyName(7, "Cerrar")
        Me.img.Images.SetKeyName(8, "Factura")
        Me.img.Images.SetKeyName(9, "Factura Detallada")
        Me.img.Images.SetKeyName(10, "Salir")
        '
        'tsBarra
        '
        Me.tsBarra.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.tsBarra.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsBarra.Location = New System.Drawing.Point(0, 24)
        Me.tsBarra.Name = "tsBarra"
        Me.tsBarra.Size = New System.Drawing.Size(813, 25)
        Me.tsBarra.TabIndex = 40
        Me.tsBarra.Text = "ToolStrip2"
        '
        'sstGeneral
        '
        Me.sstGeneral.AutoSize = False
        Me.sstGeneral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLogin, Me.tsbUsuario, Me.tsbNombres, Me.tsbNomCompleto, Me.tsbEntidad, Me.tsbNombreEntidad, Me.tsbLinkSyS, Me.tsbNombrePC, Me.tsbAño})
        Me.sstGeneral.Location = New System.Drawing.Point(0, 292)
        Me.sstGeneral.Name = "sstGeneral"
        Me.sstGeneral.Size = New System.Drawing.Size(813, 15)
        Me.sstGeneral.TabIndex = 48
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
        Me.tsbLinkSyS.Text = "www.proveedor.example"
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
        Me.BackgroundImage = My.Resources.Resources.FONDO__1A_GE_
        Me.ClientSize = New System.Drawing.Size(813, 307)
        Me.Controls.Add(Me.sstGeneral)
        Me.Controls.Add(Me.tsBarra)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "mdiMenu"
        Me.Text = "GERENCIE MYPYME - Talento Humano"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.sstGeneral.ResumeLayout(False)
        Me.sstGeneral.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As MenuStrip
    Public WithEvents mnuHerramientas As ToolStripMenuItem
    Public WithEvents mnuModificarUsuario As ToolStripMenuItem
    Public WithEvents mnuAyuda As ToolStripMenuItem
    Public WithEvents mnuAyudaContenido As ToolStripMenuItem
    Public WithEvents ImageList1 As ImageList
    Public WithEvents img As ImageList
    Private WithEvents tsmRegistro As ToolStripMenuItem
    Public WithEvents tsmSalir As ToolStripMenuItem
    Friend WithEvents mnuContratacion As ToolStripMenuItem
    Public WithEvents tsBarra As ToolStrip
    Friend WithEvents ReportesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents AcercaDe As ToolStripMenuItem
    Friend WithEvents tsmPersonal As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents ReporteGeneracionNomina As ToolStripMenuItem
    Friend WithEvents tsmAsignacionLaboral As ToolStripMenuItem
    Friend WithEvents tsmConfiguracion As ToolStripMenuItem
    Friend WithEvents tsmSeccionPersonal As ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As ToolStripSeparator
    Public WithEvents tsmReconectar As ToolStripMenuItem
    Friend WithEvents tmsRefrescarDatosEntidad As ToolStripMenuItem
    Public WithEvents tsmVentana As ToolStripMenuItem
    Public WithEvents tsmMosaicoHorizontal As ToolStripMenuItem
    Public WithEvents tsmMosaicoVertical As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Public WithEvents tsmCascada As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Public WithEvents tsmOrganizarIcono As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents tsmCerrarVentana As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsmEstadoRed As ToolStripMenuItem
    Friend WithEvents tsmActivarTerceroNomina As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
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
    Friend WithEvents BuscarActualizacionesToolStripMenuItem As ToolStripMenuItem
End Class
