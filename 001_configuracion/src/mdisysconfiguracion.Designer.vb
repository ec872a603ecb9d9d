<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdisysconfiguracion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdisysconfiguracion))
        Me.MenuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPesonal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmUbicacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.CentroCosto = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMunicipio = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDepartamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCargo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MonedaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalarioMinimoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AñoDeTrabajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.VendedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntosClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.NormaInternacionalNIIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturaDigitalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvioDeCorreoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDatosGenerales = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReconectar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMosaicoVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCascada = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmOrganizarIcono = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarActualizacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.stsInformacion = New System.Windows.Forms.StatusStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Usuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsUsuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsNombreCompleto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsBarra = New System.Windows.Forms.ToolStrip()
        Me.MenuPrincipal.SuspendLayout()
        Me.stsInformacion.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuPrincipal
        '
        Me.MenuPrincipal.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro, Me.ConfiguracionToolStripMenuItem, Me.HerramientasToolStripMenuItem, Me.tsmVentana, Me.AyudaToolStripMenuItem})
        Me.MenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.MenuPrincipal.MdiWindowListItem = Me.tsmVentana
        Me.MenuPrincipal.Name = "MenuPrincipal"
        Me.MenuPrincipal.Size = New System.Drawing.Size(632, 24)
        Me.MenuPrincipal.TabIndex = 5
        Me.MenuPrincipal.Text = "MenuStrip"
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSalir})
        Me.tsmRegistro.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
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
        'ConfiguracionToolStripMenuItem
        '
        Me.ConfiguracionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPesonal, Me.ToolStripMenuItem1, Me.tsmUbicacion, Me.ToolStripMenuItem2, Me.tsmCargo, Me.ToolStripSeparator5, Me.MonedaToolStripMenuItem, Me.ToolStripSeparator3, Me.SalarioMinimoToolStripMenuItem, Me.ToolStripSeparator4, Me.AñoDeTrabajoToolStripMenuItem, Me.ToolStripSeparator6, Me.VendedorToolStripMenuItem, Me.PuntosClienteToolStripMenuItem, Me.ToolStripSeparator7, Me.NormaInternacionalNIIFToolStripMenuItem, Me.FacturaDigitalToolStripMenuItem, Me.EnvioDeCorreoToolStripMenuItem, Me.tsmDatosGenerales})
        Me.ConfiguracionToolStripMenuItem.Name = "ConfiguracionToolStripMenuItem"
        Me.ConfiguracionToolStripMenuItem.Size = New System.Drawing.Size(95, 20)
        Me.ConfiguracionToolStripMenuItem.Text = "&Configuración"
        '
        'tsmPesonal
        '
        Me.tsmPesonal.Name = "tsmPesonal"
        Me.tsmPesonal.Size = New System.Drawing.Size(216, 22)
        Me.tsmPesonal.Text = "Pesonal..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(213, 6)
        '
        'tsmUbicacion
        '
        Me.tsmUbicacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CentroCosto, Me.tsmMunicipio, Me.tsmDepartamento})
        Me.tsmUbicacion.Name = "tsmUbicacion"
        Me.tsmUbicacion.Size = New System.Drawing.Size(216, 22)
        Me.tsmUbicacion.Text = "Ubicación"
        '
        'CentroCosto
        '
        Me.CentroCosto.Image = CType(resources.GetObject("CentroCosto.Image"), System.Drawing.Image)
        Me.CentroCosto.Name = "CentroCosto"
        Me.CentroCosto.Size = New System.Drawing.Size(172, 22)
        Me.CentroCosto.Text = "Centros de costo..."
        '
        'tsmMunicipio
        '
        Me.tsmMunicipio.Name = "tsmMunicipio"
        Me.tsmMunicipio.Size = New System.Drawing.Size(172, 22)
        Me.tsmMunicipio.Text = "Municipios..."
        '
        'tsmDepartamento
        '
        Me.tsmDepartamento.Image = CType(resources.GetObject("tsmDepartamento.Image"), System.Drawing.Image)
        Me.tsmDepartamento.Name = "tsmDepartamento"
        Me.tsmDepartamento.Size = New System.Drawing.Size(172, 22)
        Me.tsmDepartamento.Text = "Departamentos..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(213, 6)
        '
        'tsmCargo
        '
        Me.tsmCargo.Name = "tsmCargo"
        Me.tsmCargo.Size = New System.Drawing.Size(216, 22)
        Me.tsmCargo.Text = "Cargos..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(213, 6)
        '
        'MonedaToolStripMenuItem
        '
        Me.MonedaToolStripMenuItem.Name = "MonedaToolStripMenuItem"
        Me.MonedaToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.MonedaToolStripMenuItem.Text = "Moneda..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(213, 6)
        '
        'SalarioMinimoToolStripMenuItem
        '
        Me.SalarioMinimoToolStripMenuItem.Name = "SalarioMinimoToolStripMenuItem"
        Me.SalarioMinimoToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.SalarioMinimoToolStripMenuItem.Text = "Salario Minimo..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(213, 6)
        '
        'AñoDeTrabajoToolStripMenuItem
        '
        Me.AñoDeTrabajoToolStripMenuItem.Name = "AñoDeTrabajoToolStripMenuItem"
        Me.AñoDeTrabajoToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.AñoDeTrabajoToolStripMenuItem.Text = "Año de Trabajo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(213, 6)
        '
        'VendedorToolStripMenuItem
        '
        Me.VendedorToolStripMenuItem.Name = "VendedorToolStripMenuItem"
        Me.VendedorToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.VendedorToolStripMenuItem.Text = "Vendedor..."
        '
        'PuntosClienteToolStripMenuItem
        '
        Me.PuntosClienteToolStripMenuItem.Name = "PuntosClienteToolStripMenuItem"
        Me.PuntosClienteToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.PuntosClienteToolStripMenuItem.Text = "Puntos Cliente..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(213, 6)
        '
        'NormaInternacionalNIIFToolStripMenuItem
        '
        Me.NormaInternacionalNIIFToolStripMenuItem.Name = "NormaInternacionalNIIFToolStripMenuItem"
        Me.NormaInternacionalNIIFToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.NormaInternacionalNIIFToolStripMenuItem.Text = "Norma internacional NIIF..."
        '
        'FacturaDigitalToolStripMenuItem
        '
        Me.FacturaDigitalToolStripMenuItem.Name = "FacturaDigitalToolStripMenuItem"
        Me.FacturaDigitalToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.FacturaDigitalToolStripMenuItem.Text = "Factura Digital..."
        '
        'EnvioDeCorreoToolStripMenuItem
        '
        Me.EnvioDeCorreoToolStripMenuItem.Name = "EnvioDeCorreoToolStripMenuItem"
        Me.EnvioDeCorreoToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.EnvioDeCorreoToolStripMenuItem.Text = "Envio de Correo..."
        '
        'tsmDatosGenerales
        '
        Me.tsmDatosGenerales.Image = CType(resources.GetObject("tsmDatosGenerales.Image"), System.Drawing.Image)
        Me.tsmDatosGenerales.Name = "tsmDatosGenerales"
        Me.tsmDatosGenerales.Size = New System.Drawing.Size(216, 22)
        Me.tsmDatosGenerales.Text = "Datos generales...."
        '
        'HerramientasToolStripMenuItem
        '
        Me.HerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmReconectar})
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        Me.HerramientasToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.HerramientasToolStripMenuItem.Text = "&Herramientas"
        '
        'tsmReconectar
        '
        Me.tsmReconectar.Image = CType(resources.GetObject("tsmReconectar.Image"), System.Drawing.Image)
        Me.tsmReconectar.Name = "tsmReconectar"
        Me.tsmReconectar.Size = New System.Drawing.Size(133, 22)
        Me.tsmReconectar.Text = "Reconectar"
        '
        'tsmVentana
        '
        Me.tsmVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMosaicoHorizontal, Me.tsmMosaicoVertical, Me.ToolStripSeparator1, Me.tsmCascada, Me.ToolStripSeparator2, Me.tsmOrganizarIcono, Me.tsmCerrar})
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(172, 6)
        '
        'tsmCascada
        '
        Me.tsmCascada.Image = CType(resources.GetObject("tsmCascada.Image"), System.Drawing.Image)
        Me.tsmCascada.Name = "tsmCascada"
        Me.tsmCascada.Size = New System.Drawing.Size(175, 22)
        Me.tsmCascada.Text = "&Cascada"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(172, 6)
        '
        'tsmOrganizarIcono
        '
        Me.tsmOrganizarIcono.Name = "tsmOrganizarIcono"
        Me.tsmOrganizarIcono.Size = New System.Drawing.Size(175, 22)
        Me.tsmOrganizarIcono.Text = "&Organizar iconos"
        '
        'tsmCerrar
        '
        Me.tsmCerrar.Image = CType(resources.GetObject("tsmCerrar.Image"), System.Drawing.Image)
        Me.tsmCerrar.Name = "tsmCerrar"
        Me.tsmCerrar.Size = New System.Drawing.Size(175, 22)
        Me.tsmCerrar.Text = "Cerrar"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarActualizacionesToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'BuscarActualizacionesToolStripMenuItem
        '
        Me.BuscarActualizacionesToolStripMenuItem.Image = CType(resources.GetObject("BuscarActualizacionesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BuscarActualizacionesToolStripMenuItem.Name = "BuscarActualizacionesToolStripMenuItem"
        Me.BuscarActualizacionesToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.BuscarActualizacionesToolStripMenuItem.Text = "Buscar Actualizaciones..."
        '
        'imgMenu
        '
        Me.imgMenu.ImageStream = CType(resources.GetObject("imgMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.imgMenu.Images.SetKeyName(0, "Salir")
        Me.imgMenu.Images.SetKeyName(1, "Buscar")
        Me.imgMenu.Images.SetKeyName(2, "Nuevo")
        Me.imgMenu.Images.SetKeyName(3, "Modificar")
        Me.imgMenu.Images.SetKeyName(4, "Imprimir")
        Me.imgMenu.Images.SetKeyName(5, "Guardar")
        Me.imgMenu.Images.SetKeyName(6, "Refrescar")
        Me.imgMenu.Images.SetKeyName(7, "Eliminar")
        Me.imgMenu.Images.SetKeyName(8, "Cerrar")
        Me.imgMenu.Images.SetKeyName(9, "Ok")
        Me.imgMenu.Images.SetKeyName(10, "Prohibido")
        Me.imgMenu.Images.SetKeyName(11, "Menos.ico")
        Me.imgMenu.Images.SetKeyName(12, "Mas.ico")
        '
        'stsInformacion
        '
        Me.stsInformacion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.stsInformacion.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.Usuario, Me.stsUsuario, Me.ToolStripStatusLabel1, Me.stsNombreCompleto, Me.ToolStripStatusLabel2})
        Me.stsInformacion.Location = New System.Drawing.Point(0, 431)
        Me.stsInformacion.Name = "stsInformacion"
        Me.stsInformacion.Size = New System.Drawing.Size(632, 22)
        Me.stsInformacion.TabIndex = 9
        Me.stsInformacion.TabStop = True
        Me.stsInformacion.Text = "StatusStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 20)
        Me.ToolStripDropDownButton1.ToolTipText = vbCrLf
        '
        'Usuario
        '
        Me.Usuario.Name = "Usuario"
        Me.Usuario.Size = New System.Drawing.Size(0, 17)
        '
        'stsUsuario
        '
        Me.stsUsuario.Name = "stsUsuario"
        Me.stsUsuario.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel1.Text = "|"
        '
        'stsNombreCompleto
        '
        Me.stsNombreCompleto.Name = "stsNombreCompleto"
        Me.stsNombreCompleto.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'tsBarra
        '
        Me.tsBarra.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tsBarra.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsBarra.Location = New System.Drawing.Point(0, 24)
        Me.tsBarra.Name = "tsBarra"
        Me.tsBarra.Size = New System.Drawing.Size(632, 25)
        Me.tsBarra.TabIndex = 37
        Me.tsBarra.Text = "ts"
        '
        'mdisysconfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.BackgroundImage = My.Resources.Resources.FONDO__1A_GE_1
        Me.ClientSize = New System.Drawing.Size(632, 453)
        Me.Controls.Add(Me.tsBarra)
        Me.Controls.Add(Me.stsInformacion)
        Me.Controls.Add(Me.MenuPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuPrincipal
        Me.Name = "mdisysconfiguracion"
        Me.Text = "SYS GERENCIE MYPYME - Configuración"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuPrincipal.ResumeLayout(False)
        Me.MenuPrincipal.PerformLayout()
        Me.stsInformacion.ResumeLayout(False)
        Me.stsInformacion.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents ConfiguracionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgMenu As System.Windows.Forms.ImageList
    Friend WithEvents stsInformacion As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Usuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsUsuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsNombreCompleto As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsmUbicacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDepartamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMunicipio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CentroCosto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCargo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HerramientasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReconectar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDatosGenerales As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmVentana As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmMosaicoHorizontal As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmMosaicoVertical As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmCascada As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmOrganizarIcono As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPesonal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsBarra As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MonedaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalarioMinimoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuscarActualizacionesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AñoDeTrabajoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents VendedorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents PuntosClienteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NormaInternacionalNIIFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FacturaDigitalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnvioDeCorreoToolStripMenuItem As ToolStripMenuItem
End Class
