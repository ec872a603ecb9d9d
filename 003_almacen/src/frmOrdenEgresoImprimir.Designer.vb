<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdenEgresoImprimir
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkDetalles = New SySObjects.SySCheckBox()
        Me.rbtGrupoSubgrupo = New SySObjects.SySRadioButton()
        Me.rbtResumenTipoMovimiento = New SySObjects.SySRadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtTodos = New SySObjects.SySRadioButton()
        Me.rbtDevolutivo = New SySObjects.SySRadioButton()
        Me.rbtConsumo = New SySObjects.SySRadioButton()
        Me.rbtResumenArticulo = New SySObjects.SySRadioButton()
        Me.rbtResumenProveedor = New SySObjects.SySRadioButton()
        Me.rbtResumen = New SySObjects.SySRadioButton()
        Me.rbtOrdenEgreso = New SySObjects.SySRadioButton()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpOrdenEgreso = New System.Windows.Forms.TabPage()
        Me.txtHasta = New SySObjects.SySTextBox()
        Me.txtDesde = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskFechaHasta = New SySObjects.SySMaskedTextBox()
        Me.mskFechaDesde = New SySObjects.SySMaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFechaOrden = New SySObjects.SySCheckBox()
        Me.chkNumOrden = New SySObjects.SySCheckBox()
        Me.tbpArticulo = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtArticulo = New SySObjects.SySTextBox()
        Me.btnSeleccionarArticulo = New System.Windows.Forms.Button()
        Me.txtCodigoArticulo = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkArticulo = New SySObjects.SySCheckBox()
        Me.tbpProveedor = New System.Windows.Forms.TabPage()
        Me.chkIncluirProveedores = New SySObjects.SySCheckBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtTercero = New SySObjects.SySTextBox()
        Me.btnSeleccionarTercero = New System.Windows.Forms.Button()
        Me.txtIdentificacionTercero = New SySObjects.SySTextBox()
        Me.lblIdentificacion = New System.Windows.Forms.Label()
        Me.chkTodosProveedores = New SySObjects.SySCheckBox()
        Me.tbpCentroUtilidad = New System.Windows.Forms.TabPage()
        Me.chkIncluirCentroUtilidad = New SySObjects.SySCheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCentroCosto = New SySObjects.SySTextBox()
        Me.btnSeleccionarCentroUtilidad = New System.Windows.Forms.Button()
        Me.txtCodigoCentroCosto = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkTodosCentroUtilidad = New SySObjects.SySCheckBox()
        Me.tbpTipoMovimiento = New System.Windows.Forms.TabPage()
        Me.cboTipoMovimiento = New SySObjects.SySComboBox()
        Me.chkTipoMovimiento = New SySObjects.SySCheckBox()
        Me.tbpGrupoSubgrupo = New System.Windows.Forms.TabPage()
        Me.chkGrupo = New SySObjects.SySCheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboSubgrupo = New SySObjects.SySComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboGrupo = New SySObjects.SySComboBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tbc.SuspendLayout()
        Me.tbpOrdenEgreso.SuspendLayout()
        Me.tbpArticulo.SuspendLayout()
        Me.tbpProveedor.SuspendLayout()
        Me.tbpCentroUtilidad.SuspendLayout()
        Me.tbpTipoMovimiento.SuspendLayout()
        Me.tbpGrupoSubgrupo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDetalles)
        Me.GroupBox1.Controls.Add(Me.rbtGrupoSubgrupo)
        Me.GroupBox1.Controls.Add(Me.rbtResumenTipoMovimiento)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.rbtResumenArticulo)
        Me.GroupBox1.Controls.Add(Me.rbtResumenProveedor)
        Me.GroupBox1.Controls.Add(Me.rbtResumen)
        Me.GroupBox1.Controls.Add(Me.rbtOrdenEgreso)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(520, 160)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'chkDetalles
        '
        Me.chkDetalles.AutoSize = True
        Me.chkDetalles.Location = New System.Drawing.Point(188, 139)
        Me.chkDetalles.Name = "chkDetalles"
        Me.chkDetalles.Size = New System.Drawing.Size(64, 17)
        Me.chkDetalles.TabIndex = 7
        Me.chkDetalles.Text = "Detalles"
        Me.chkDetalles.UseVisualStyleBackColor = True
        '
        'rbtGrupoSubgrupo
        '
        Me.rbtGrupoSubgrupo.AutoSize = True
        Me.rbtGrupoSubgrupo.Location = New System.Drawing.Point(12, 137)
        Me.rbtGrupoSubgrupo.Name = "rbtGrupoSubgrupo"
        Me.rbtGrupoSubgrupo.Size = New System.Drawing.Size(167, 17)
        Me.rbtGrupoSubgrupo.SyS.AutoTab = True
        Me.rbtGrupoSubgrupo.TabIndex = 6
        Me.rbtGrupoSubgrupo.TabStop = True
        Me.rbtGrupoSubgrupo.Text = "Resumen por grupo/subgrupo"
        Me.rbtGrupoSubgrupo.UseVisualStyleBackColor = True
        '
        'rbtResumenTipoMovimiento
        '
        Me.rbtResumenTipoMovimiento.AutoSize = True
        Me.rbtResumenTipoMovimiento.Location = New System.Drawing.Point(12, 113)
        Me.rbtResumenTipoMovimiento.Name = "rbtResumenTipoMovimiento"
        Me.rbtResumenTipoMovimiento.Size = New System.Drawing.Size(179, 17)
        Me.rbtResumenTipoMovimiento.SyS.AutoTab = True
        Me.rbtResumenTipoMovimiento.TabIndex = 5
        Me.rbtResumenTipoMovimiento.TabStop = True
        Me.rbtResumenTipoMovimiento.Text = "Resumen por tipo de movimiento"
        Me.rbtResumenTipoMovimiento.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtTodos)
        Me.GroupBox2.Controls.Add(Me.rbtDevolutivo)
        Me.GroupBox2.Controls.Add(Me.rbtConsumo)
        Me.GroupBox2.Location = New System.Drawing.Point(392, 28)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(120, 108)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo de artículo"
        '
        'rbtTodos
        '
        Me.rbtTodos.AutoSize = True
        Me.rbtTodos.Checked = True
        Me.rbtTodos.Location = New System.Drawing.Point(22, 76)
        Me.rbtTodos.Name = "rbtTodos"
        Me.rbtTodos.Size = New System.Drawing.Size(55, 17)
        Me.rbtTodos.SyS.AutoTab = True
        Me.rbtTodos.TabIndex = 2
        Me.rbtTodos.TabStop = True
        Me.rbtTodos.Text = "Todos"
        Me.rbtTodos.UseVisualStyleBackColor = True
        '
        'rbtDevolutivo
        '
        Me.rbtDevolutivo.AutoSize = True
        Me.rbtDevolutivo.Location = New System.Drawing.Point(22, 50)
        Me.rbtDevolutivo.Name = "rbtDevolutivo"
        Me.rbtDevolutivo.Size = New System.Drawing.Size(76, 17)
        Me.rbtDevolutivo.SyS.AutoTab = True
        Me.rbtDevolutivo.TabIndex = 1
        Me.rbtDevolutivo.TabStop = True
        Me.rbtDevolutivo.Text = "Devolutivo"
        Me.rbtDevolutivo.UseVisualStyleBackColor = True
        '
        'rbtConsumo
        '
        Me.rbtConsumo.AutoSize = True
        Me.rbtConsumo.Location = New System.Drawing.Point(22, 26)
        Me.rbtConsumo.Name = "rbtConsumo"
        Me.rbtConsumo.Size = New System.Drawing.Size(69, 17)
        Me.rbtConsumo.SyS.AutoTab = True
        Me.rbtConsumo.TabIndex = 0
        Me.rbtConsumo.TabStop = True
        Me.rbtConsumo.Text = "Consumo"
        Me.rbtConsumo.UseVisualStyleBackColor = True
        '
        'rbtResumenArticulo
        '
        Me.rbtResumenArticulo.AutoSize = True
        Me.rbtResumenArticulo.Location = New System.Drawing.Point(12, 89)
        Me.rbtResumenArticulo.Name = "rbtResumenArticulo"
        Me.rbtResumenArticulo.Size = New System.Drawing.Size(132, 17)
        Me.rbtResumenArticulo.SyS.AutoTab = True
        Me.rbtResumenArticulo.TabIndex = 3
        Me.rbtResumenArticulo.TabStop = True
        Me.rbtResumenArticulo.Text = "Resumen por artículos"
        Me.rbtResumenArticulo.UseVisualStyleBackColor = True
        '
        'rbtResumenProveedor
        '
        Me.rbtResumenProveedor.AutoSize = True
        Me.rbtResumenProveedor.Location = New System.Drawing.Point(12, 66)
        Me.rbtResumenProveedor.Name = "rbtResumenProveedor"
        Me.rbtResumenProveedor.Size = New System.Drawing.Size(218, 17)
        Me.rbtResumenProveedor.SyS.AutoTab = True
        Me.rbtResumenProveedor.TabIndex = 2
        Me.rbtResumenProveedor.TabStop = True
        Me.rbtResumenProveedor.Text = "Resumen por proveedor/centro de costo"
        Me.rbtResumenProveedor.UseVisualStyleBackColor = True
        '
        'rbtResumen
        '
        Me.rbtResumen.AutoSize = True
        Me.rbtResumen.Location = New System.Drawing.Point(12, 45)
        Me.rbtResumen.Name = "rbtResumen"
        Me.rbtResumen.Size = New System.Drawing.Size(70, 17)
        Me.rbtResumen.SyS.AutoTab = True
        Me.rbtResumen.TabIndex = 1
        Me.rbtResumen.TabStop = True
        Me.rbtResumen.Text = "Resumen"
        Me.rbtResumen.UseVisualStyleBackColor = True
        '
        'rbtOrdenEgreso
        '
        Me.rbtOrdenEgreso.AutoSize = True
        Me.rbtOrdenEgreso.Checked = True
        Me.rbtOrdenEgreso.Location = New System.Drawing.Point(12, 20)
        Me.rbtOrdenEgreso.Name = "rbtOrdenEgreso"
        Me.rbtOrdenEgreso.Size = New System.Drawing.Size(115, 17)
        Me.rbtOrdenEgreso.SyS.AutoTab = True
        Me.rbtOrdenEgreso.TabIndex = 0
        Me.rbtOrdenEgreso.TabStop = True
        Me.rbtOrdenEgreso.Text = "Ordenes de egreso"
        Me.rbtOrdenEgreso.UseVisualStyleBackColor = True
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbpOrdenEgreso)
        Me.tbc.Controls.Add(Me.tbpArticulo)
        Me.tbc.Controls.Add(Me.tbpProveedor)
        Me.tbc.Controls.Add(Me.tbpCentroUtilidad)
        Me.tbc.Controls.Add(Me.tbpTipoMovimiento)
        Me.tbc.Controls.Add(Me.tbpGrupoSubgrupo)
        Me.tbc.Location = New System.Drawing.Point(8, 175)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(524, 136)
        Me.tbc.TabIndex = 1
        '
        'tbpOrdenEgreso
        '
        Me.tbpOrdenEgreso.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpOrdenEgreso.Controls.Add(Me.txtHasta)
        Me.tbpOrdenEgreso.Controls.Add(Me.txtDesde)
        Me.tbpOrdenEgreso.Controls.Add(Me.Label4)
        Me.tbpOrdenEgreso.Controls.Add(Me.Label3)
        Me.tbpOrdenEgreso.Controls.Add(Me.mskFechaHasta)
        Me.tbpOrdenEgreso.Controls.Add(Me.mskFechaDesde)
        Me.tbpOrdenEgreso.Controls.Add(Me.Label2)
        Me.tbpOrdenEgreso.Controls.Add(Me.Label1)
        Me.tbpOrdenEgreso.Controls.Add(Me.chkFechaOrden)
        Me.tbpOrdenEgreso.Controls.Add(Me.chkNumOrden)
        Me.tbpOrdenEgreso.Location = New System.Drawing.Point(4, 22)
        Me.tbpOrdenEgreso.Name = "tbpOrdenEgreso"
        Me.tbpOrdenEgreso.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpOrdenEgreso.Size = New System.Drawing.Size(516, 110)
        Me.tbpOrdenEgreso.TabIndex = 0
        Me.tbpOrdenEgreso.Text = "Orden de egreso"
        '
        'txtHasta
        '
        Me.txtHasta.BackColor = System.Drawing.SystemColors.Control
        Me.txtHasta.Enabled = False
        Me.txtHasta.Location = New System.Drawing.Point(308, 27)
        Me.txtHasta.Name = "txtHasta"
        Me.txtHasta.Size = New System.Drawing.Size(92, 20)
        Me.txtHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtHasta.SyS.FormatText = Nothing
        Me.txtHasta.SyS.MaxValue = 0R
        Me.txtHasta.SyS.MinValue = 0R
        Me.txtHasta.TabIndex = 4
        '
        'txtDesde
        '
        Me.txtDesde.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesde.Enabled = False
        Me.txtDesde.Location = New System.Drawing.Point(164, 27)
        Me.txtDesde.Name = "txtDesde"
        Me.txtDesde.Size = New System.Drawing.Size(92, 20)
        Me.txtDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDesde.SyS.FormatText = Nothing
        Me.txtDesde.SyS.MaxValue = 0R
        Me.txtDesde.SyS.MinValue = 0R
        Me.txtDesde.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(268, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Hasta"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(120, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Desde:"
        '
        'mskFechaHasta
        '
        Me.mskFechaHasta.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaHasta.Enabled = False
        Me.mskFechaHasta.Location = New System.Drawing.Point(308, 54)
        Me.mskFechaHasta.Mask = "##/##/####"
        Me.mskFechaHasta.Name = "mskFechaHasta"
        Me.mskFechaHasta.Size = New System.Drawing.Size(92, 20)
        Me.mskFechaHasta.SyS.AllowNullValue = False
        Me.mskFechaHasta.SyS.AutoSelect = True
        Me.mskFechaHasta.SyS.AutoTab = False
        Me.mskFechaHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaHasta.SyS.MaxValue = ""
        Me.mskFechaHasta.SyS.MinValue = ""
        Me.mskFechaHasta.SyS.NullValue = ""
        Me.mskFechaHasta.TabIndex = 9
        '
        'mskFechaDesde
        '
        Me.mskFechaDesde.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaDesde.Enabled = False
        Me.mskFechaDesde.Location = New System.Drawing.Point(164, 54)
        Me.mskFechaDesde.Mask = "##/##/####"
        Me.mskFechaDesde.Name = "mskFechaDesde"
        Me.mskFechaDesde.Size = New System.Drawing.Size(92, 20)
        Me.mskFechaDesde.SyS.AllowNullValue = False
        Me.mskFechaDesde.SyS.AutoSelect = True
        Me.mskFechaDesde.SyS.AutoTab = True
        Me.mskFechaDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaDesde.SyS.MaxValue = ""
        Me.mskFechaDesde.SyS.MinValue = ""
        Me.mskFechaDesde.SyS.NullValue = ""
        Me.mskFechaDesde.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hasta"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(120, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Desde:"
        '
        'chkFechaOrden
        '
        Me.chkFechaOrden.AutoSize = True
        Me.chkFechaOrden.Location = New System.Drawing.Point(8, 58)
        Me.chkFechaOrden.Name = "chkFechaOrden"
        Me.chkFechaOrden.Size = New System.Drawing.Size(56, 17)
        Me.chkFechaOrden.TabIndex = 5
        Me.chkFechaOrden.Text = "Fecha"
        Me.chkFechaOrden.UseVisualStyleBackColor = True
        '
        'chkNumOrden
        '
        Me.chkNumOrden.AutoSize = True
        Me.chkNumOrden.Location = New System.Drawing.Point(8, 31)
        Me.chkNumOrden.Name = "chkNumOrden"
        Me.chkNumOrden.Size = New System.Drawing.Size(108, 17)
        Me.chkNumOrden.TabIndex = 0
        Me.chkNumOrden.Text = "Numero de orden"
        Me.chkNumOrden.UseVisualStyleBackColor = True
        '
        'tbpArticulo
        '
        Me.tbpArticulo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpArticulo.Controls.Add(Me.Label5)
        Me.tbpArticulo.Controls.Add(Me.txtArticulo)
        Me.tbpArticulo.Controls.Add(Me.btnSeleccionarArticulo)
        Me.tbpArticulo.Controls.Add(Me.txtCodigoArticulo)
        Me.tbpArticulo.Controls.Add(Me.Label9)
        Me.tbpArticulo.Controls.Add(Me.chkArticulo)
        Me.tbpArticulo.Location = New System.Drawing.Point(4, 22)
        Me.tbpArticulo.Name = "tbpArticulo"
        Me.tbpArticulo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpArticulo.Size = New System.Drawing.Size(516, 110)
        Me.tbpArticulo.TabIndex = 1
        Me.tbpArticulo.Text = "Artículo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(152, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Artículo"
        '
        'txtArticulo
        '
        Me.txtArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticulo.Enabled = False
        Me.txtArticulo.Location = New System.Drawing.Point(148, 68)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(360, 20)
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.MaxValue = 0R
        Me.txtArticulo.SyS.MinValue = 0R
        Me.txtArticulo.TabIndex = 5
        '
        'btnSeleccionarArticulo
        '
        Me.btnSeleccionarArticulo.Enabled = False
        Me.btnSeleccionarArticulo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarArticulo.Location = New System.Drawing.Point(108, 64)
        Me.btnSeleccionarArticulo.Name = "btnSeleccionarArticulo"
        Me.btnSeleccionarArticulo.Size = New System.Drawing.Size(32, 26)
        Me.btnSeleccionarArticulo.TabIndex = 3
        Me.btnSeleccionarArticulo.Text = "..."
        Me.btnSeleccionarArticulo.UseVisualStyleBackColor = True
        '
        'txtCodigoArticulo
        '
        Me.txtCodigoArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoArticulo.Enabled = False
        Me.txtCodigoArticulo.Location = New System.Drawing.Point(12, 68)
        Me.txtCodigoArticulo.MaxLength = 15
        Me.txtCodigoArticulo.Name = "txtCodigoArticulo"
        Me.txtCodigoArticulo.Size = New System.Drawing.Size(84, 20)
        Me.txtCodigoArticulo.SyS.AutoTab = False
        Me.txtCodigoArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoArticulo.SyS.FormatText = Nothing
        Me.txtCodigoArticulo.SyS.MaxValue = 0R
        Me.txtCodigoArticulo.SyS.MinValue = 0R
        Me.txtCodigoArticulo.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Código:"
        '
        'chkArticulo
        '
        Me.chkArticulo.AutoSize = True
        Me.chkArticulo.Location = New System.Drawing.Point(8, 20)
        Me.chkArticulo.Name = "chkArticulo"
        Me.chkArticulo.Size = New System.Drawing.Size(63, 17)
        Me.chkArticulo.TabIndex = 0
        Me.chkArticulo.Text = "Artículo"
        Me.chkArticulo.UseVisualStyleBackColor = True
        '
        'tbpProveedor
        '
        Me.tbpProveedor.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpProveedor.Controls.Add(Me.chkIncluirProveedores)
        Me.tbpProveedor.Controls.Add(Me.lblNombre)
        Me.tbpProveedor.Controls.Add(Me.txtTercero)
        Me.tbpProveedor.Controls.Add(Me.btnSeleccionarTercero)
        Me.tbpProveedor.Controls.Add(Me.txtIdentificacionTercero)
        Me.tbpProveedor.Controls.Add(Me.lblIdentificacion)
        Me.tbpProveedor.Controls.Add(Me.chkTodosProveedores)
        Me.tbpProveedor.Location = New System.Drawing.Point(4, 22)
        Me.tbpProveedor.Name = "tbpProveedor"
        Me.tbpProveedor.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpProveedor.Size = New System.Drawing.Size(516, 110)
        Me.tbpProveedor.TabIndex = 2
        Me.tbpProveedor.Text = "Proveedor"
        '
        'chkIncluirProveedores
        '
        Me.chkIncluirProveedores.AutoSize = True
        Me.chkIncluirProveedores.Checked = True
        Me.chkIncluirProveedores.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncluirProveedores.Location = New System.Drawing.Point(8, 8)
        Me.chkIncluirProveedores.Name = "chkIncluirProveedores"
        Me.chkIncluirProveedores.Size = New System.Drawing.Size(117, 17)
        Me.chkIncluirProveedores.TabIndex = 6
        Me.chkIncluirProveedores.Text = "Incluir Proveedores"
        Me.chkIncluirProveedores.UseVisualStyleBackColor = True
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Location = New System.Drawing.Point(144, 56)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(59, 13)
        Me.lblNombre.TabIndex = 4
        Me.lblNombre.Text = "Proveedor:"
        '
        'txtTercero
        '
        Me.txtTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtTercero.Enabled = False
        Me.txtTercero.Location = New System.Drawing.Point(144, 80)
        Me.txtTercero.Name = "txtTercero"
        Me.txtTercero.Size = New System.Drawing.Size(360, 20)
        Me.txtTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTercero.SyS.FormatText = Nothing
        Me.txtTercero.SyS.MaxValue = 0R
        Me.txtTercero.SyS.MinValue = 0R
        Me.txtTercero.TabIndex = 5
        '
        'btnSeleccionarTercero
        '
        Me.btnSeleccionarTercero.Enabled = False
        Me.btnSeleccionarTercero.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarTercero.Location = New System.Drawing.Point(108, 76)
        Me.btnSeleccionarTercero.Name = "btnSeleccionarTercero"
        Me.btnSeleccionarTercero.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarTercero.TabIndex = 3
        Me.btnSeleccionarTercero.Text = "..."
        Me.btnSeleccionarTercero.UseVisualStyleBackColor = True
        '
        'txtIdentificacionTercero
        '
        Me.txtIdentificacionTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtIdentificacionTercero.Enabled = False
        Me.txtIdentificacionTercero.Location = New System.Drawing.Point(16, 80)
        Me.txtIdentificacionTercero.MaxLength = 15
        Me.txtIdentificacionTercero.Name = "txtIdentificacionTercero"
        Me.txtIdentificacionTercero.Size = New System.Drawing.Size(84, 20)
        Me.txtIdentificacionTercero.SyS.AutoTab = False
        Me.txtIdentificacionTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacionTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacionTercero.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Int64
        Me.txtIdentificacionTercero.SyS.FormatText = Nothing
        Me.txtIdentificacionTercero.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtIdentificacionTercero.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtIdentificacionTercero.TabIndex = 2
        '
        'lblIdentificacion
        '
        Me.lblIdentificacion.AutoSize = True
        Me.lblIdentificacion.Location = New System.Drawing.Point(12, 56)
        Me.lblIdentificacion.Name = "lblIdentificacion"
        Me.lblIdentificacion.Size = New System.Drawing.Size(73, 13)
        Me.lblIdentificacion.TabIndex = 1
        Me.lblIdentificacion.Text = "Identificación:"
        '
        'chkTodosProveedores
        '
        Me.chkTodosProveedores.AutoSize = True
        Me.chkTodosProveedores.Checked = True
        Me.chkTodosProveedores.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTodosProveedores.Location = New System.Drawing.Point(16, 32)
        Me.chkTodosProveedores.Name = "chkTodosProveedores"
        Me.chkTodosProveedores.Size = New System.Drawing.Size(56, 17)
        Me.chkTodosProveedores.TabIndex = 0
        Me.chkTodosProveedores.Text = "Todos"
        Me.chkTodosProveedores.UseVisualStyleBackColor = True
        '
        'tbpCentroUtilidad
        '
        Me.tbpCentroUtilidad.Controls.Add(Me.chkIncluirCentroUtilidad)
        Me.tbpCentroUtilidad.Controls.Add(Me.Label6)
        Me.tbpCentroUtilidad.Controls.Add(Me.txtCentroCosto)
        Me.tbpCentroUtilidad.Controls.Add(Me.btnSeleccionarCentroUtilidad)
        Me.tbpCentroUtilidad.Controls.Add(Me.txtCodigoCentroCosto)
        Me.tbpCentroUtilidad.Controls.Add(Me.Label7)
        Me.tbpCentroUtilidad.Controls.Add(Me.chkTodosCentroUtilidad)
        Me.tbpCentroUtilidad.Location = New System.Drawing.Point(4, 22)
        Me.tbpCentroUtilidad.Name = "tbpCentroUtilidad"
        Me.tbpCentroUtilidad.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpCentroUtilidad.Size = New System.Drawing.Size(516, 110)
        Me.tbpCentroUtilidad.TabIndex = 3
        Me.tbpCentroUtilidad.Text = "Centro de costo"
        Me.tbpCentroUtilidad.UseVisualStyleBackColor = True
        '
        'chkIncluirCentroUtilidad
        '
        Me.chkIncluirCentroUtilidad.AutoSize = True
        Me.chkIncluirCentroUtilidad.Checked = True
        Me.chkIncluirCentroUtilidad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncluirCentroUtilidad.Location = New System.Drawing.Point(10, 8)
        Me.chkIncluirCentroUtilidad.Name = "chkIncluirCentroUtilidad"
        Me.chkIncluirCentroUtilidad.Size = New System.Drawing.Size(138, 17)
        Me.chkIncluirCentroUtilidad.TabIndex = 13
        Me.chkIncluirCentroUtilidad.Text = "Incluir Centros de Costo"
        Me.chkIncluirCentroUtilidad.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(146, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Centro de costo"
        '
        'txtCentroCosto
        '
        Me.txtCentroCosto.BackColor = System.Drawing.SystemColors.Control
        Me.txtCentroCosto.Enabled = False
        Me.txtCentroCosto.Location = New System.Drawing.Point(146, 80)
        Me.txtCentroCosto.Name = "txtCentroCosto"
        Me.txtCentroCosto.Size = New System.Drawing.Size(362, 20)
        Me.txtCentroCosto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCentroCosto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCentroCosto.SyS.FormatText = Nothing
        Me.txtCentroCosto.SyS.MaxValue = 0R
        Me.txtCentroCosto.SyS.MinValue = 0R
        Me.txtCentroCosto.TabIndex = 12
        '
        'btnSeleccionarCentroUtilidad
        '
        Me.btnSeleccionarCentroUtilidad.Enabled = False
        Me.btnSeleccionarCentroUtilidad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCentroUtilidad.Location = New System.Drawing.Point(110, 76)
        Me.btnSeleccionarCentroUtilidad.Name = "btnSeleccionarCentroUtilidad"
        Me.btnSeleccionarCentroUtilidad.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCentroUtilidad.TabIndex = 10
        Me.btnSeleccionarCentroUtilidad.Text = "..."
        Me.btnSeleccionarCentroUtilidad.UseVisualStyleBackColor = True
        '
        'txtCodigoCentroCosto
        '
        Me.txtCodigoCentroCosto.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoCentroCosto.Enabled = False
        Me.txtCodigoCentroCosto.Location = New System.Drawing.Point(18, 80)
        Me.txtCodigoCentroCosto.MaxLength = 15
        Me.txtCodigoCentroCosto.Name = "txtCodigoCentroCosto"
        Me.txtCodigoCentroCosto.Size = New System.Drawing.Size(84, 20)
        Me.txtCodigoCentroCosto.SyS.AutoTab = False
        Me.txtCodigoCentroCosto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCentroCosto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCentroCosto.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Int64
        Me.txtCodigoCentroCosto.SyS.FormatText = Nothing
        Me.txtCodigoCentroCosto.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoCentroCosto.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoCentroCosto.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Código"
        '
        'chkTodosCentroUtilidad
        '
        Me.chkTodosCentroUtilidad.AutoSize = True
        Me.chkTodosCentroUtilidad.Checked = True
        Me.chkTodosCentroUtilidad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTodosCentroUtilidad.Location = New System.Drawing.Point(18, 32)
        Me.chkTodosCentroUtilidad.Name = "chkTodosCentroUtilidad"
        Me.chkTodosCentroUtilidad.Size = New System.Drawing.Size(56, 17)
        Me.chkTodosCentroUtilidad.TabIndex = 7
        Me.chkTodosCentroUtilidad.Text = "Todos"
        Me.chkTodosCentroUtilidad.UseVisualStyleBackColor = True
        '
        'tbpTipoMovimiento
        '
        Me.tbpTipoMovimiento.Controls.Add(Me.cboTipoMovimiento)
        Me.tbpTipoMovimiento.Controls.Add(Me.chkTipoMovimiento)
        Me.tbpTipoMovimiento.Location = New System.Drawing.Point(4, 22)
        Me.tbpTipoMovimiento.Name = "tbpTipoMovimiento"
        Me.tbpTipoMovimiento.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpTipoMovimiento.Size = New System.Drawing.Size(516, 110)
        Me.tbpTipoMovimiento.TabIndex = 4
        Me.tbpTipoMovimiento.Text = "Tipo de movimiento"
        Me.tbpTipoMovimiento.UseVisualStyleBackColor = True
        '
        'cboTipoMovimiento
        '
        Me.cboTipoMovimiento.BackColor = System.Drawing.SystemColors.Control
        Me.cboTipoMovimiento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoMovimiento.Enabled = False
        Me.cboTipoMovimiento.FormattingEnabled = True
        Me.cboTipoMovimiento.Location = New System.Drawing.Point(22, 59)
        Me.cboTipoMovimiento.Name = "cboTipoMovimiento"
        Me.cboTipoMovimiento.Size = New System.Drawing.Size(482, 21)
        Me.cboTipoMovimiento.SyS.AllowNullValue = False
        Me.cboTipoMovimiento.SyS.AutoTab = True
        Me.cboTipoMovimiento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoMovimiento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoMovimiento.TabIndex = 1
        '
        'chkTipoMovimiento
        '
        Me.chkTipoMovimiento.AutoSize = True
        Me.chkTipoMovimiento.Location = New System.Drawing.Point(10, 31)
        Me.chkTipoMovimiento.Name = "chkTipoMovimiento"
        Me.chkTipoMovimiento.Size = New System.Drawing.Size(118, 17)
        Me.chkTipoMovimiento.TabIndex = 0
        Me.chkTipoMovimiento.Text = "Tipo de movimiento"
        Me.chkTipoMovimiento.UseVisualStyleBackColor = True
        '
        'tbpGrupoSubgrupo
        '
        Me.tbpGrupoSubgrupo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpGrupoSubgrupo.Controls.Add(Me.chkGrupo)
        Me.tbpGrupoSubgrupo.Controls.Add(Me.Label8)
        Me.tbpGrupoSubgrupo.Controls.Add(Me.cboSubgrupo)
        Me.tbpGrupoSubgrupo.Controls.Add(Me.Label10)
        Me.tbpGrupoSubgrupo.Controls.Add(Me.cboGrupo)
        Me.tbpGrupoSubgrupo.Location = New System.Drawing.Point(4, 22)
        Me.tbpGrupoSubgrupo.Name = "tbpGrupoSubgrupo"
        Me.tbpGrupoSubgrupo.Size = New System.Drawing.Size(516, 110)
        Me.tbpGrupoSubgrupo.TabIndex = 5
        Me.tbpGrupoSubgrupo.Text = "Grupo/Subgrupo"
        '
        'chkGrupo
        '
        Me.chkGrupo.AutoSize = True
        Me.chkGrupo.Location = New System.Drawing.Point(15, 16)
        Me.chkGrupo.Name = "chkGrupo"
        Me.chkGrupo.Size = New System.Drawing.Size(110, 17)
        Me.chkGrupo.TabIndex = 0
        Me.chkGrupo.Text = "Grupo - Subgrupo"
        Me.chkGrupo.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Subgrupo:"
        '
        'cboSubgrupo
        '
        Me.cboSubgrupo.BackColor = System.Drawing.SystemColors.Control
        Me.cboSubgrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubgrupo.Enabled = False
        Me.cboSubgrupo.FormattingEnabled = True
        Me.cboSubgrupo.Location = New System.Drawing.Point(69, 69)
        Me.cboSubgrupo.Name = "cboSubgrupo"
        Me.cboSubgrupo.Size = New System.Drawing.Size(435, 21)
        Me.cboSubgrupo.SyS.AllowNullValue = False
        Me.cboSubgrupo.SyS.AutoTab = True
        Me.cboSubgrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSubgrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSubgrupo.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Grupo:"
        '
        'cboGrupo
        '
        Me.cboGrupo.BackColor = System.Drawing.SystemColors.Control
        Me.cboGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrupo.Enabled = False
        Me.cboGrupo.FormattingEnabled = True
        Me.cboGrupo.Location = New System.Drawing.Point(69, 42)
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.Size = New System.Drawing.Size(435, 21)
        Me.cboGrupo.SyS.AllowNullValue = False
        Me.cboGrupo.SyS.AutoTab = True
        Me.cboGrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboGrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboGrupo.TabIndex = 2
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(274, 321)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 17
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(178, 321)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 16
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmOrdenEgresoImprimir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(538, 361)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrdenEgresoImprimir"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir - Ordenes de egreso"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tbc.ResumeLayout(False)
        Me.tbpOrdenEgreso.ResumeLayout(False)
        Me.tbpOrdenEgreso.PerformLayout()
        Me.tbpArticulo.ResumeLayout(False)
        Me.tbpArticulo.PerformLayout()
        Me.tbpProveedor.ResumeLayout(False)
        Me.tbpProveedor.PerformLayout()
        Me.tbpCentroUtilidad.ResumeLayout(False)
        Me.tbpCentroUtilidad.PerformLayout()
        Me.tbpTipoMovimiento.ResumeLayout(False)
        Me.tbpTipoMovimiento.PerformLayout()
        Me.tbpGrupoSubgrupo.ResumeLayout(False)
        Me.tbpGrupoSubgrupo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtResumenArticulo As SySObjects.SySRadioButton
    Friend WithEvents rbtResumenProveedor As SySObjects.SySRadioButton
    Friend WithEvents rbtResumen As SySObjects.SySRadioButton
    Friend WithEvents rbtOrdenEgreso As SySObjects.SySRadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtTodos As SySObjects.SySRadioButton
    Friend WithEvents rbtDevolutivo As SySObjects.SySRadioButton
    Friend WithEvents rbtConsumo As SySObjects.SySRadioButton
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents tbpOrdenEgreso As System.Windows.Forms.TabPage
    Friend WithEvents mskFechaDesde As SySObjects.SySMaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkFechaOrden As SySObjects.SySCheckBox
    Friend WithEvents chkNumOrden As SySObjects.SySCheckBox
    Friend WithEvents tbpArticulo As System.Windows.Forms.TabPage
    Friend WithEvents txtHasta As SySObjects.SySTextBox
    Friend WithEvents txtDesde As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskFechaHasta As SySObjects.SySMaskedTextBox
    Friend WithEvents chkArticulo As SySObjects.SySCheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtArticulo As SySObjects.SySTextBox
    Friend WithEvents btnSeleccionarArticulo As System.Windows.Forms.Button
    Friend WithEvents txtCodigoArticulo As SySObjects.SySTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbpProveedor As System.Windows.Forms.TabPage
    Friend WithEvents chkTodosProveedores As SySObjects.SySCheckBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtTercero As SySObjects.SySTextBox
    Friend WithEvents btnSeleccionarTercero As System.Windows.Forms.Button
    Friend WithEvents txtIdentificacionTercero As SySObjects.SySTextBox
    Friend WithEvents lblIdentificacion As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents rbtResumenTipoMovimiento As SySObjects.SySRadioButton
    Friend WithEvents chkIncluirProveedores As SySObjects.SySCheckBox
    Friend WithEvents tbpCentroUtilidad As System.Windows.Forms.TabPage
    Friend WithEvents chkIncluirCentroUtilidad As SySObjects.SySCheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCentroCosto As SySObjects.SySTextBox
    Friend WithEvents btnSeleccionarCentroUtilidad As System.Windows.Forms.Button
    Friend WithEvents txtCodigoCentroCosto As SySObjects.SySTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkTodosCentroUtilidad As SySObjects.SySCheckBox
    Friend WithEvents tbpTipoMovimiento As System.Windows.Forms.TabPage
    Friend WithEvents cboTipoMovimiento As SySObjects.SySComboBox
    Friend WithEvents chkTipoMovimiento As SySObjects.SySCheckBox
    Friend WithEvents tbpGrupoSubgrupo As System.Windows.Forms.TabPage
    Friend WithEvents chkGrupo As SySObjects.SySCheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboSubgrupo As SySObjects.SySComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboGrupo As SySObjects.SySComboBox
    Friend WithEvents rbtGrupoSubgrupo As SySObjects.SySRadioButton
    Friend WithEvents chkDetalles As SySObjects.SySCheckBox
End Class
