<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdenIngresoImprimir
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtResumenGrupoSubgrupo = New SySObjects.SySRadioButton
        Me.rbtResumenTipoMovimiento = New SySObjects.SySRadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbtTodos = New SySObjects.SySRadioButton
        Me.rbtDevolutivo = New SySObjects.SySRadioButton
        Me.rbtConsumo = New SySObjects.SySRadioButton
        Me.rbtResumenArticulo = New SySObjects.SySRadioButton
        Me.rbtResumenProveedor = New SySObjects.SySRadioButton
        Me.rbtResumen = New SySObjects.SySRadioButton
        Me.rbtOrdenIngreso = New SySObjects.SySRadioButton
        Me.tbcIngreso = New System.Windows.Forms.TabControl
        Me.tbpOrdenIngreso = New System.Windows.Forms.TabPage
        Me.txtHasta = New SySObjects.SySTextBox
        Me.txtDesde = New SySObjects.SySTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.mskFechaHasta = New SySObjects.SySMaskedTextBox
        Me.mskFechaDesde = New SySObjects.SySMaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkFechaOrden = New SySObjects.SySCheckBox
        Me.chkNumOrden = New SySObjects.SySCheckBox
        Me.tbpArticulo = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtArticulo = New SySObjects.SySTextBox
        Me.btnSeleccionarArticulo = New System.Windows.Forms.Button
        Me.txtCodigoArticulo = New SySObjects.SySTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkArticulo = New SySObjects.SySCheckBox
        Me.tbpProveedor = New System.Windows.Forms.TabPage
        Me.chkIncluirProveedores = New SySObjects.SySCheckBox
        Me.lblNombre = New System.Windows.Forms.Label
        Me.txtTercero = New SySObjects.SySTextBox
        Me.btnSeleccionarTercero = New System.Windows.Forms.Button
        Me.txtIdentificacionTercero = New SySObjects.SySTextBox
        Me.lblIdentificacion = New System.Windows.Forms.Label
        Me.chkTodosProveedores = New SySObjects.SySCheckBox
        Me.tbpCentroCosto = New System.Windows.Forms.TabPage
        Me.chkIncluirCentroCosto = New SySObjects.SySCheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCentroCosto = New SySObjects.SySTextBox
        Me.btnSeleccionarCentroCosto = New System.Windows.Forms.Button
        Me.txtCodigoCentroCosto = New SySObjects.SySTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkTodosCentroUtilidad = New SySObjects.SySCheckBox
        Me.tbpTipoMovimiento = New System.Windows.Forms.TabPage
        Me.cboTipoMovimiento = New SySObjects.SySComboBox
        Me.chkTipoMovimiento = New SySObjects.SySCheckBox
        Me.tbpGrupoSubgrupo = New System.Windows.Forms.TabPage
        Me.chkDetallesGrupoSubgrupo = New SySObjects.SySCheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboSubgrupo = New SySObjects.SySComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboGrupo = New SySObjects.SySComboBox
        Me.chkGrupo = New SySObjects.SySCheckBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tbcIngreso.SuspendLayout()
        Me.tbpOrdenIngreso.SuspendLayout()
        Me.tbpArticulo.SuspendLayout()
        Me.tbpProveedor.SuspendLayout()
        Me.tbpCentroCosto.SuspendLayout()
        Me.tbpTipoMovimiento.SuspendLayout()
        Me.tbpGrupoSubgrupo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtResumenGrupoSubgrupo)
        Me.GroupBox1.Controls.Add(Me.rbtResumenTipoMovimiento)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.rbtResumenArticulo)
        Me.GroupBox1.Controls.Add(Me.rbtResumenProveedor)
        Me.GroupBox1.Controls.Add(Me.rbtResumen)
        Me.GroupBox1.Controls.Add(Me.rbtOrdenIngreso)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(496, 176)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'rbtResumenGrupoSubgrupo
        '
        Me.rbtResumenGrupoSubgrupo.AutoSize = True
        Me.rbtResumenGrupoSubgrupo.Location = New System.Drawing.Point(12, 150)
        Me.rbtResumenGrupoSubgrupo.Name = "rbtResumenGrupoSubgrupo"
        Me.rbtResumenGrupoSubgrupo.Size = New System.Drawing.Size(167, 17)
        Me.rbtResumenGrupoSubgrupo.SyS.AutoTab = True
        Me.rbtResumenGrupoSubgrupo.TabIndex = 6
        Me.rbtResumenGrupoSubgrupo.TabStop = True
        Me.rbtResumenGrupoSubgrupo.Text = "Resumen por grupo/subgrupo"
        Me.rbtResumenGrupoSubgrupo.UseVisualStyleBackColor = True
        '
        'rbtResumenTipoMovimiento
        '
        Me.rbtResumenTipoMovimiento.AutoSize = True
        Me.rbtResumenTipoMovimiento.Location = New System.Drawing.Point(12, 124)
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
        Me.GroupBox2.Location = New System.Drawing.Point(288, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(128, 88)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo de artículo"
        '
        'rbtTodos
        '
        Me.rbtTodos.AutoSize = True
        Me.rbtTodos.Checked = True
        Me.rbtTodos.Location = New System.Drawing.Point(27, 65)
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
        Me.rbtDevolutivo.Location = New System.Drawing.Point(27, 44)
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
        Me.rbtConsumo.Location = New System.Drawing.Point(27, 23)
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
        Me.rbtResumenArticulo.Location = New System.Drawing.Point(12, 96)
        Me.rbtResumenArticulo.Name = "rbtResumenArticulo"
        Me.rbtResumenArticulo.Size = New System.Drawing.Size(130, 17)
        Me.rbtResumenArticulo.SyS.AutoTab = True
        Me.rbtResumenArticulo.TabIndex = 3
        Me.rbtResumenArticulo.TabStop = True
        Me.rbtResumenArticulo.Text = "Resumen por articulos"
        Me.rbtResumenArticulo.UseVisualStyleBackColor = True
        '
        'rbtResumenProveedor
        '
        Me.rbtResumenProveedor.AutoSize = True
        Me.rbtResumenProveedor.Location = New System.Drawing.Point(12, 71)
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
        Me.rbtResumen.Location = New System.Drawing.Point(12, 47)
        Me.rbtResumen.Name = "rbtResumen"
        Me.rbtResumen.Size = New System.Drawing.Size(70, 17)
        Me.rbtResumen.SyS.AutoTab = True
        Me.rbtResumen.TabIndex = 1
        Me.rbtResumen.TabStop = True
        Me.rbtResumen.Text = "Resumen"
        Me.rbtResumen.UseVisualStyleBackColor = True
        '
        'rbtOrdenIngreso
        '
        Me.rbtOrdenIngreso.AutoSize = True
        Me.rbtOrdenIngreso.Checked = True
        Me.rbtOrdenIngreso.Location = New System.Drawing.Point(12, 21)
        Me.rbtOrdenIngreso.Name = "rbtOrdenIngreso"
        Me.rbtOrdenIngreso.Size = New System.Drawing.Size(118, 17)
        Me.rbtOrdenIngreso.SyS.AutoTab = True
        Me.rbtOrdenIngreso.TabIndex = 0
        Me.rbtOrdenIngreso.TabStop = True
        Me.rbtOrdenIngreso.Text = "Ordenes de Ingreso"
        Me.rbtOrdenIngreso.UseVisualStyleBackColor = True
        '
        'tbcIngreso
        '
        Me.tbcIngreso.Controls.Add(Me.tbpOrdenIngreso)
        Me.tbcIngreso.Controls.Add(Me.tbpArticulo)
        Me.tbcIngreso.Controls.Add(Me.tbpProveedor)
        Me.tbcIngreso.Controls.Add(Me.tbpCentroCosto)
        Me.tbcIngreso.Controls.Add(Me.tbpTipoMovimiento)
        Me.tbcIngreso.Controls.Add(Me.tbpGrupoSubgrupo)
        Me.tbcIngreso.Location = New System.Drawing.Point(8, 187)
        Me.tbcIngreso.Name = "tbcIngreso"
        Me.tbcIngreso.SelectedIndex = 0
        Me.tbcIngreso.Size = New System.Drawing.Size(500, 136)
        Me.tbcIngreso.TabIndex = 1
        '
        'tbpOrdenIngreso
        '
        Me.tbpOrdenIngreso.Controls.Add(Me.txtHasta)
        Me.tbpOrdenIngreso.Controls.Add(Me.txtDesde)
        Me.tbpOrdenIngreso.Controls.Add(Me.Label4)
        Me.tbpOrdenIngreso.Controls.Add(Me.Label3)
        Me.tbpOrdenIngreso.Controls.Add(Me.mskFechaHasta)
        Me.tbpOrdenIngreso.Controls.Add(Me.mskFechaDesde)
        Me.tbpOrdenIngreso.Controls.Add(Me.Label2)
        Me.tbpOrdenIngreso.Controls.Add(Me.Label1)
        Me.tbpOrdenIngreso.Controls.Add(Me.chkFechaOrden)
        Me.tbpOrdenIngreso.Controls.Add(Me.chkNumOrden)
        Me.tbpOrdenIngreso.Location = New System.Drawing.Point(4, 22)
        Me.tbpOrdenIngreso.Name = "tbpOrdenIngreso"
        Me.tbpOrdenIngreso.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpOrdenIngreso.Size = New System.Drawing.Size(492, 110)
        Me.tbpOrdenIngreso.TabIndex = 0
        Me.tbpOrdenIngreso.Text = "Orden de ingreso"
        Me.tbpOrdenIngreso.UseVisualStyleBackColor = True
        '
        'txtHasta
        '
        Me.txtHasta.BackColor = System.Drawing.SystemColors.Control
        Me.txtHasta.Enabled = False
        Me.txtHasta.Location = New System.Drawing.Point(308, 31)
        Me.txtHasta.Name = "txtHasta"
        Me.txtHasta.Size = New System.Drawing.Size(92, 20)
        Me.txtHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtHasta.SyS.FormatText = Nothing
        Me.txtHasta.SyS.MaxValue = 0
        Me.txtHasta.SyS.MinValue = 0
        Me.txtHasta.TabIndex = 4
        '
        'txtDesde
        '
        Me.txtDesde.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesde.Enabled = False
        Me.txtDesde.Location = New System.Drawing.Point(164, 31)
        Me.txtDesde.Name = "txtDesde"
        Me.txtDesde.Size = New System.Drawing.Size(92, 20)
        Me.txtDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDesde.SyS.FormatText = Nothing
        Me.txtDesde.SyS.MaxValue = 0
        Me.txtDesde.SyS.MinValue = 0
        Me.txtDesde.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(268, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Hasta"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(120, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Desde:"
        '
        'mskFechaHasta
        '
        Me.mskFechaHasta.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaHasta.Enabled = False
        Me.mskFechaHasta.Location = New System.Drawing.Point(308, 58)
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
        Me.mskFechaHasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaHasta.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskFechaDesde
        '
        Me.mskFechaDesde.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaDesde.Enabled = False
        Me.mskFechaDesde.Location = New System.Drawing.Point(164, 58)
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
        Me.mskFechaDesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaDesde.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hasta"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(120, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Desde:"
        '
        'chkFechaOrden
        '
        Me.chkFechaOrden.AutoSize = True
        Me.chkFechaOrden.Location = New System.Drawing.Point(10, 62)
        Me.chkFechaOrden.Name = "chkFechaOrden"
        Me.chkFechaOrden.Size = New System.Drawing.Size(56, 17)
        Me.chkFechaOrden.TabIndex = 5
        Me.chkFechaOrden.Text = "Fecha"
        Me.chkFechaOrden.UseVisualStyleBackColor = True
        '
        'chkNumOrden
        '
        Me.chkNumOrden.AutoSize = True
        Me.chkNumOrden.Location = New System.Drawing.Point(10, 35)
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
        Me.tbpArticulo.Size = New System.Drawing.Size(492, 110)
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
        Me.txtArticulo.Size = New System.Drawing.Size(332, 20)
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.MaxValue = 0
        Me.txtArticulo.SyS.MinValue = 0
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
        Me.txtCodigoArticulo.Size = New System.Drawing.Size(92, 20)
        Me.txtCodigoArticulo.SyS.AutoTab = False
        Me.txtCodigoArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoArticulo.SyS.FormatText = Nothing
        Me.txtCodigoArticulo.SyS.MaxValue = 0
        Me.txtCodigoArticulo.SyS.MinValue = 0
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
        Me.chkArticulo.Location = New System.Drawing.Point(10, 8)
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
        Me.tbpProveedor.Size = New System.Drawing.Size(492, 110)
        Me.tbpProveedor.TabIndex = 2
        Me.tbpProveedor.Text = "Proveedor"
        '
        'chkIncluirProveedores
        '
        Me.chkIncluirProveedores.AutoSize = True
        Me.chkIncluirProveedores.Checked = True
        Me.chkIncluirProveedores.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncluirProveedores.Location = New System.Drawing.Point(10, 8)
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
        Me.txtTercero.Size = New System.Drawing.Size(336, 20)
        Me.txtTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTercero.SyS.FormatText = Nothing
        Me.txtTercero.SyS.MaxValue = 0
        Me.txtTercero.SyS.MinValue = 0
        Me.txtTercero.TabIndex = 5
        '
        'btnSeleccionarTercero
        '
        Me.btnSeleccionarTercero.Enabled = False
        Me.btnSeleccionarTercero.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarTercero.Location = New System.Drawing.Point(110, 76)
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
        Me.txtIdentificacionTercero.Location = New System.Drawing.Point(18, 80)
        Me.txtIdentificacionTercero.MaxLength = 15
        Me.txtIdentificacionTercero.Name = "txtIdentificacionTercero"
        Me.txtIdentificacionTercero.Size = New System.Drawing.Size(84, 20)
        Me.txtIdentificacionTercero.SyS.AutoTab = False
        Me.txtIdentificacionTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacionTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacionTercero.SyS.FormatText = Nothing
        Me.txtIdentificacionTercero.SyS.MaxValue = 0
        Me.txtIdentificacionTercero.SyS.MinValue = 0
        Me.txtIdentificacionTercero.TabIndex = 2
        '
        'lblIdentificacion
        '
        Me.lblIdentificacion.AutoSize = True
        Me.lblIdentificacion.Location = New System.Drawing.Point(18, 56)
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
        Me.chkTodosProveedores.Location = New System.Drawing.Point(18, 32)
        Me.chkTodosProveedores.Name = "chkTodosProveedores"
        Me.chkTodosProveedores.Size = New System.Drawing.Size(56, 17)
        Me.chkTodosProveedores.TabIndex = 0
        Me.chkTodosProveedores.Text = "Todos"
        Me.chkTodosProveedores.UseVisualStyleBackColor = True
        '
        'tbpCentroCosto
        '
        Me.tbpCentroCosto.Controls.Add(Me.chkIncluirCentroCosto)
        Me.tbpCentroCosto.Controls.Add(Me.Label6)
        Me.tbpCentroCosto.Controls.Add(Me.txtCentroCosto)
        Me.tbpCentroCosto.Controls.Add(Me.btnSeleccionarCentroCosto)
        Me.tbpCentroCosto.Controls.Add(Me.txtCodigoCentroCosto)
        Me.tbpCentroCosto.Controls.Add(Me.Label7)
        Me.tbpCentroCosto.Controls.Add(Me.chkTodosCentroUtilidad)
        Me.tbpCentroCosto.Location = New System.Drawing.Point(4, 22)
        Me.tbpCentroCosto.Name = "tbpCentroCosto"
        Me.tbpCentroCosto.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpCentroCosto.Size = New System.Drawing.Size(492, 110)
        Me.tbpCentroCosto.TabIndex = 3
        Me.tbpCentroCosto.Text = "Centro de costo"
        Me.tbpCentroCosto.UseVisualStyleBackColor = True
        '
        'chkIncluirCentroCosto
        '
        Me.chkIncluirCentroCosto.AutoSize = True
        Me.chkIncluirCentroCosto.Checked = True
        Me.chkIncluirCentroCosto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncluirCentroCosto.Location = New System.Drawing.Point(10, 8)
        Me.chkIncluirCentroCosto.Name = "chkIncluirCentroCosto"
        Me.chkIncluirCentroCosto.Size = New System.Drawing.Size(136, 17)
        Me.chkIncluirCentroCosto.TabIndex = 13
        Me.chkIncluirCentroCosto.Text = "Incluir centros de costo"
        Me.chkIncluirCentroCosto.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(144, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Centro de Costo"
        '
        'txtCentroCosto
        '
        Me.txtCentroCosto.BackColor = System.Drawing.SystemColors.Control
        Me.txtCentroCosto.Enabled = False
        Me.txtCentroCosto.Location = New System.Drawing.Point(144, 80)
        Me.txtCentroCosto.Name = "txtCentroCosto"
        Me.txtCentroCosto.Size = New System.Drawing.Size(336, 20)
        Me.txtCentroCosto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCentroCosto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCentroCosto.SyS.FormatText = Nothing
        Me.txtCentroCosto.SyS.MaxValue = 0
        Me.txtCentroCosto.SyS.MinValue = 0
        Me.txtCentroCosto.TabIndex = 12
        '
        'btnSeleccionarCentroCosto
        '
        Me.btnSeleccionarCentroCosto.Enabled = False
        Me.btnSeleccionarCentroCosto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCentroCosto.Location = New System.Drawing.Point(110, 76)
        Me.btnSeleccionarCentroCosto.Name = "btnSeleccionarCentroCosto"
        Me.btnSeleccionarCentroCosto.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCentroCosto.TabIndex = 10
        Me.btnSeleccionarCentroCosto.Text = "..."
        Me.btnSeleccionarCentroCosto.UseVisualStyleBackColor = True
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
        Me.txtCodigoCentroCosto.SyS.FormatText = Nothing
        Me.txtCodigoCentroCosto.SyS.MaxValue = 0
        Me.txtCodigoCentroCosto.SyS.MinValue = 0
        Me.txtCodigoCentroCosto.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 56)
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
        Me.tbpTipoMovimiento.Size = New System.Drawing.Size(492, 110)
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
        Me.cboTipoMovimiento.Size = New System.Drawing.Size(454, 21)
        Me.cboTipoMovimiento.SyS.AllowNullValue = False
        Me.cboTipoMovimiento.SyS.AutoTab = True
        Me.cboTipoMovimiento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoMovimiento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoMovimiento.TabIndex = 1
        '
        'chkTipoMovimiento
        '
        Me.chkTipoMovimiento.AutoSize = True
        Me.chkTipoMovimiento.Location = New System.Drawing.Point(18, 32)
        Me.chkTipoMovimiento.Name = "chkTipoMovimiento"
        Me.chkTipoMovimiento.Size = New System.Drawing.Size(119, 17)
        Me.chkTipoMovimiento.TabIndex = 0
        Me.chkTipoMovimiento.Text = "Tipo de Movimiento"
        Me.chkTipoMovimiento.UseVisualStyleBackColor = True
        '
        'tbpGrupoSubgrupo
        '
        Me.tbpGrupoSubgrupo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpGrupoSubgrupo.Controls.Add(Me.chkDetallesGrupoSubgrupo)
        Me.tbpGrupoSubgrupo.Controls.Add(Me.Label8)
        Me.tbpGrupoSubgrupo.Controls.Add(Me.cboSubgrupo)
        Me.tbpGrupoSubgrupo.Controls.Add(Me.Label10)
        Me.tbpGrupoSubgrupo.Controls.Add(Me.cboGrupo)
        Me.tbpGrupoSubgrupo.Controls.Add(Me.chkGrupo)
        Me.tbpGrupoSubgrupo.Location = New System.Drawing.Point(4, 22)
        Me.tbpGrupoSubgrupo.Name = "tbpGrupoSubgrupo"
        Me.tbpGrupoSubgrupo.Size = New System.Drawing.Size(492, 110)
        Me.tbpGrupoSubgrupo.TabIndex = 5
        Me.tbpGrupoSubgrupo.Text = "Grupo/Subgrupo"
        '
        'chkDetallesGrupoSubgrupo
        '
        Me.chkDetallesGrupoSubgrupo.AutoSize = True
        Me.chkDetallesGrupoSubgrupo.Location = New System.Drawing.Point(196, 12)
        Me.chkDetallesGrupoSubgrupo.Name = "chkDetallesGrupoSubgrupo"
        Me.chkDetallesGrupoSubgrupo.Size = New System.Drawing.Size(81, 17)
        Me.chkDetallesGrupoSubgrupo.TabIndex = 10
        Me.chkDetallesGrupoSubgrupo.Text = "Ver detalles"
        Me.chkDetallesGrupoSubgrupo.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Subgrupo:"
        '
        'cboSubgrupo
        '
        Me.cboSubgrupo.BackColor = System.Drawing.SystemColors.Control
        Me.cboSubgrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubgrupo.Enabled = False
        Me.cboSubgrupo.FormattingEnabled = True
        Me.cboSubgrupo.Location = New System.Drawing.Point(65, 68)
        Me.cboSubgrupo.Name = "cboSubgrupo"
        Me.cboSubgrupo.Size = New System.Drawing.Size(419, 21)
        Me.cboSubgrupo.SyS.AllowNullValue = False
        Me.cboSubgrupo.SyS.AutoTab = True
        Me.cboSubgrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSubgrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSubgrupo.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Grupo:"
        '
        'cboGrupo
        '
        Me.cboGrupo.BackColor = System.Drawing.SystemColors.Control
        Me.cboGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrupo.Enabled = False
        Me.cboGrupo.FormattingEnabled = True
        Me.cboGrupo.Location = New System.Drawing.Point(65, 41)
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.Size = New System.Drawing.Size(419, 21)
        Me.cboGrupo.SyS.AllowNullValue = False
        Me.cboGrupo.SyS.AutoTab = True
        Me.cboGrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboGrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboGrupo.TabIndex = 7
        '
        'chkGrupo
        '
        Me.chkGrupo.AutoSize = True
        Me.chkGrupo.Location = New System.Drawing.Point(12, 12)
        Me.chkGrupo.Name = "chkGrupo"
        Me.chkGrupo.Size = New System.Drawing.Size(110, 17)
        Me.chkGrupo.TabIndex = 5
        Me.chkGrupo.Text = "Grupo - Subgrupo"
        Me.chkGrupo.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(261, 333)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(165, 333)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 2
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmOrdenIngresoImprimir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(513, 372)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbcIngreso)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrdenIngresoImprimir"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir - Ordenes de ingreso"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tbcIngreso.ResumeLayout(False)
        Me.tbpOrdenIngreso.ResumeLayout(False)
        Me.tbpOrdenIngreso.PerformLayout()
        Me.tbpArticulo.ResumeLayout(False)
        Me.tbpArticulo.PerformLayout()
        Me.tbpProveedor.ResumeLayout(False)
        Me.tbpProveedor.PerformLayout()
        Me.tbpCentroCosto.ResumeLayout(False)
        Me.tbpCentroCosto.PerformLayout()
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
    Friend WithEvents rbtOrdenIngreso As SySObjects.SySRadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtTodos As SySObjects.SySRadioButton
    Friend WithEvents rbtDevolutivo As SySObjects.SySRadioButton
    Friend WithEvents rbtConsumo As SySObjects.SySRadioButton
    Friend WithEvents tbcIngreso As System.Windows.Forms.TabControl
    Friend WithEvents tbpOrdenIngreso As System.Windows.Forms.TabPage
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
    Friend WithEvents tbpCentroCosto As System.Windows.Forms.TabPage
    Friend WithEvents chkIncluirCentroCosto As SySObjects.SySCheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCentroCosto As SySObjects.SySTextBox
    Friend WithEvents btnSeleccionarCentroCosto As System.Windows.Forms.Button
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
    Friend WithEvents rbtResumenGrupoSubgrupo As SySObjects.SySRadioButton
    Friend WithEvents chkDetallesGrupoSubgrupo As SySObjects.SySCheckBox
End Class
