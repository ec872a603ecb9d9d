<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArticulovnrContabilidad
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
        Dim dgvCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtporcentajegasto = New SySObjects.SySTextBox()
        Me.txtvalorgasto = New SySObjects.SySTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtpromedioprecios = New System.Windows.Forms.RadioButton()
        Me.rbtpromedioventas = New System.Windows.Forms.RadioButton()
        Me.rbtmanual = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboGrupo = New SySObjects.SySComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSubgrupo = New SySObjects.SySComboBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtArticulo = New System.Windows.Forms.RadioButton()
        Me.rbtCodigo = New System.Windows.Forms.RadioButton()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtArticulo = New SySObjects.SySTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoDebito = New SySObjects.SySTextBox()
        Me.btnAsignar = New System.Windows.Forms.Button()
        Me.btnSeleccionarCodigoDebito = New System.Windows.Forms.Button()
        Me.txtCuentaDebito = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvArticulo = New System.Windows.Forms.DataGridView()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ide_registro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio_estimado_venta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor_estimado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rango_promedio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.porcentaje_gasto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor_gasto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vnr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvArticulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.GroupBox4)
        Me.grp.Controls.Add(Me.GroupBox3)
        Me.grp.Controls.Add(Me.GroupBox2)
        Me.grp.Controls.Add(Me.GroupBox1)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Location = New System.Drawing.Point(65, 3)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(684, 354)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.txtporcentajegasto)
        Me.GroupBox4.Controls.Add(Me.txtvalorgasto)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 291)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(662, 57)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Gasto Estimado"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(231, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "% Gasto Calculado:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Valor Gasto Digitado:"
        '
        'txtporcentajegasto
        '
        Me.txtporcentajegasto.Location = New System.Drawing.Point(336, 19)
        Me.txtporcentajegasto.MaxLength = 25
        Me.txtporcentajegasto.Name = "txtporcentajegasto"
        Me.txtporcentajegasto.Size = New System.Drawing.Size(139, 20)
        Me.txtporcentajegasto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtporcentajegasto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtporcentajegasto.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType._Decimal
        Me.txtporcentajegasto.SyS.FormatText = Nothing
        Me.txtporcentajegasto.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtporcentajegasto.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtporcentajegasto.SyS.NullValue = "0"
        Me.txtporcentajegasto.TabIndex = 11
        Me.txtporcentajegasto.Text = "0"
        Me.txtporcentajegasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtvalorgasto
        '
        Me.txtvalorgasto.Location = New System.Drawing.Point(122, 23)
        Me.txtvalorgasto.MaxLength = 25
        Me.txtvalorgasto.Name = "txtvalorgasto"
        Me.txtvalorgasto.Size = New System.Drawing.Size(103, 20)
        Me.txtvalorgasto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalorgasto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalorgasto.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType._Decimal
        Me.txtvalorgasto.SyS.FormatText = Nothing
        Me.txtvalorgasto.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtvalorgasto.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtvalorgasto.SyS.NullValue = "0"
        Me.txtvalorgasto.TabIndex = 10
        Me.txtvalorgasto.Text = "0"
        Me.txtvalorgasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 223)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(662, 57)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Precio Estimado"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtpromedioprecios)
        Me.Panel1.Controls.Add(Me.rbtpromedioventas)
        Me.Panel1.Controls.Add(Me.rbtmanual)
        Me.Panel1.Location = New System.Drawing.Point(90, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(395, 32)
        Me.Panel1.TabIndex = 3
        '
        'rbtpromedioprecios
        '
        Me.rbtpromedioprecios.Checked = True
        Me.rbtpromedioprecios.Location = New System.Drawing.Point(214, 7)
        Me.rbtpromedioprecios.Name = "rbtpromedioprecios"
        Me.rbtpromedioprecios.Size = New System.Drawing.Size(126, 20)
        Me.rbtpromedioprecios.TabIndex = 2
        Me.rbtpromedioprecios.TabStop = True
        Me.rbtpromedioprecios.Text = "Promedio de Precios:"
        Me.rbtpromedioprecios.UseVisualStyleBackColor = True
        '
        'rbtpromedioventas
        '
        Me.rbtpromedioventas.Location = New System.Drawing.Point(82, 7)
        Me.rbtpromedioventas.Name = "rbtpromedioventas"
        Me.rbtpromedioventas.Size = New System.Drawing.Size(126, 20)
        Me.rbtpromedioventas.TabIndex = 1
        Me.rbtpromedioventas.Text = "Promedio de Ventas:"
        Me.rbtpromedioventas.UseVisualStyleBackColor = True
        '
        'rbtmanual
        '
        Me.rbtmanual.Location = New System.Drawing.Point(12, 7)
        Me.rbtmanual.Name = "rbtmanual"
        Me.rbtmanual.Size = New System.Drawing.Size(64, 20)
        Me.rbtmanual.TabIndex = 0
        Me.rbtmanual.Text = "Manual:"
        Me.rbtmanual.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cboGrupo)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cboSubgrupo)
        Me.GroupBox2.Controls.Add(Me.panel2)
        Me.GroupBox2.Controls.Add(Me.txtCodigo)
        Me.GroupBox2.Controls.Add(Me.txtArticulo)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 36)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(526, 112)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Artículo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Grupo:"
        '
        'cboGrupo
        '
        Me.cboGrupo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboGrupo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboGrupo.BackColor = System.Drawing.Color.White
        Me.cboGrupo.FormattingEnabled = True
        Me.cboGrupo.Location = New System.Drawing.Point(102, 9)
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.Size = New System.Drawing.Size(413, 21)
        Me.cboGrupo.SyS.AllowNullValue = False
        Me.cboGrupo.SyS.AutoTab = False
        Me.cboGrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboGrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboGrupo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Subgrupo:"
        '
        'cboSubgrupo
        '
        Me.cboSubgrupo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSubgrupo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSubgrupo.BackColor = System.Drawing.Color.White
        Me.cboSubgrupo.FormattingEnabled = True
        Me.cboSubgrupo.Location = New System.Drawing.Point(103, 34)
        Me.cboSubgrupo.Name = "cboSubgrupo"
        Me.cboSubgrupo.Size = New System.Drawing.Size(413, 21)
        Me.cboSubgrupo.SyS.AllowNullValue = False
        Me.cboSubgrupo.SyS.AutoTab = False
        Me.cboSubgrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSubgrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSubgrupo.TabIndex = 2
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtArticulo)
        Me.panel2.Controls.Add(Me.rbtCodigo)
        Me.panel2.Location = New System.Drawing.Point(6, 51)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(84, 58)
        Me.panel2.TabIndex = 2
        '
        'rbtArticulo
        '
        Me.rbtArticulo.Location = New System.Drawing.Point(12, 32)
        Me.rbtArticulo.Name = "rbtArticulo"
        Me.rbtArticulo.Size = New System.Drawing.Size(64, 20)
        Me.rbtArticulo.TabIndex = 1
        Me.rbtArticulo.TabStop = True
        Me.rbtArticulo.Text = "Artículo:"
        Me.rbtArticulo.UseVisualStyleBackColor = True
        '
        'rbtCodigo
        '
        Me.rbtCodigo.Checked = True
        Me.rbtCodigo.Location = New System.Drawing.Point(12, 7)
        Me.rbtCodigo.Name = "rbtCodigo"
        Me.rbtCodigo.Size = New System.Drawing.Size(64, 20)
        Me.rbtCodigo.TabIndex = 0
        Me.rbtCodigo.TabStop = True
        Me.rbtCodigo.Text = "Código:"
        Me.rbtCodigo.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(104, 59)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(412, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0R
        Me.txtCodigo.SyS.MinValue = 0R
        Me.txtCodigo.TabIndex = 3
        '
        'txtArticulo
        '
        Me.txtArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticulo.Enabled = False
        Me.txtArticulo.Location = New System.Drawing.Point(104, 85)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(412, 20)
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.MaxValue = 0R
        Me.txtArticulo.SyS.MinValue = 0R
        Me.txtArticulo.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCodigoDebito)
        Me.GroupBox1.Controls.Add(Me.btnAsignar)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoDebito)
        Me.GroupBox1.Controls.Add(Me.txtCuentaDebito)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 154)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(662, 63)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Enlace contabilidad"
        '
        'txtCodigoDebito
        '
        Me.txtCodigoDebito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoDebito.Enabled = False
        Me.txtCodigoDebito.Location = New System.Drawing.Point(76, 21)
        Me.txtCodigoDebito.MaxLength = 20
        Me.txtCodigoDebito.Name = "txtCodigoDebito"
        Me.txtCodigoDebito.Size = New System.Drawing.Size(117, 20)
        Me.txtCodigoDebito.SyS.AutoTab = False
        Me.txtCodigoDebito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebito.SyS.FormatText = Nothing
        Me.txtCodigoDebito.SyS.MaxValue = 0R
        Me.txtCodigoDebito.SyS.MinValue = 0R
        Me.txtCodigoDebito.TabIndex = 1
        Me.txtCodigoDebito.Text = "5406"
        '
        'btnAsignar
        '
        Me.btnAsignar.Enabled = False
        Me.btnAsignar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAsignar.Location = New System.Drawing.Point(554, 21)
        Me.btnAsignar.Name = "btnAsignar"
        Me.btnAsignar.Size = New System.Drawing.Size(88, 26)
        Me.btnAsignar.TabIndex = 8
        Me.btnAsignar.Text = "&Asignar"
        Me.btnAsignar.UseCompatibleTextRendering = True
        Me.btnAsignar.UseVisualStyleBackColor = True
        '
        'btnSeleccionarCodigoDebito
        '
        Me.btnSeleccionarCodigoDebito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoDebito.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoDebito.Enabled = False
        Me.btnSeleccionarCodigoDebito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoDebito.Location = New System.Drawing.Point(197, 19)
        Me.btnSeleccionarCodigoDebito.Name = "btnSeleccionarCodigoDebito"
        Me.btnSeleccionarCodigoDebito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoDebito.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoDebito.TabIndex = 2
        Me.btnSeleccionarCodigoDebito.Text = "..."
        Me.btnSeleccionarCodigoDebito.UseVisualStyleBackColor = False
        '
        'txtCuentaDebito
        '
        Me.txtCuentaDebito.AcceptsReturn = True
        Me.txtCuentaDebito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaDebito.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCuentaDebito.Enabled = False
        Me.txtCuentaDebito.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCuentaDebito.Location = New System.Drawing.Point(228, 21)
        Me.txtCuentaDebito.Name = "txtCuentaDebito"
        Me.txtCuentaDebito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCuentaDebito.Size = New System.Drawing.Size(300, 20)
        Me.txtCuentaDebito.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "C. Debito:"
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(564, 87)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 26)
        Me.btnBuscar.TabIndex = 4
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseCompatibleTextRendering = True
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'dgvArticulo
        '
        Me.dgvArticulo.AllowUserToAddRows = False
        Me.dgvArticulo.AllowUserToDeleteRows = False
        Me.dgvArticulo.AllowUserToResizeRows = False
        dgvCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvArticulo.AlternatingRowsDefaultCellStyle = dgvCellStyle1
        Me.dgvArticulo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvArticulo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_registro, Me.cod_articulo, Me.nom_articulo, Me.precio_estimado_venta, Me.valor_estimado, Me.rango_promedio, Me.porcentaje, Me.valor, Me.porcentaje_gasto, Me.valor_gasto, Me.vnr, Me.debito_codigo, Me.debito_cuenta, Me.credito_codigo, Me.credito_cuenta})
        Me.dgvArticulo.Location = New System.Drawing.Point(0, 363)
        Me.dgvArticulo.Name = "dgvArticulo"
        dgvCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dgvCellStyle2.BackColor = System.Drawing.SystemColors.Control
        dgvCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        dgvCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        dgvCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dgvCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dgvCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArticulo.RowHeadersDefaultCellStyle = dgvCellStyle2
        Me.dgvArticulo.RowHeadersWidth = 24
        Me.dgvArticulo.RowTemplate.Height = 18
        Me.dgvArticulo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArticulo.Size = New System.Drawing.Size(805, 139)
        Me.dgvArticulo.TabIndex = 1
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(574, 24)
        Me.MainMenu1.TabIndex = 5
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCerrar, Me.ToolStripMenuItem2, Me.tsmGuardar, Me.ToolStripMenuItem1, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmCerrar
        '
        Me.tsmCerrar.Name = "tsmCerrar"
        Me.tsmCerrar.Size = New System.Drawing.Size(158, 22)
        Me.tsmCerrar.Text = "&Cerrar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(155, 6)
        '
        'tsmGuardar
        '
        Me.tsmGuardar.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsmGuardar.Name = "tsmGuardar"
        Me.tsmGuardar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmGuardar.Size = New System.Drawing.Size(158, 22)
        Me.tsmGuardar.Text = "&Guardar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(155, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(158, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'Button1
        '
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(554, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 26)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "&Calcular"
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ide_registro
        '
        Me.ide_registro.DataPropertyName = "ide_registro"
        Me.ide_registro.HeaderText = "Registro"
        Me.ide_registro.Name = "ide_registro"
        '
        'cod_articulo
        '
        Me.cod_articulo.DataPropertyName = "cod_articulo"
        Me.cod_articulo.HeaderText = "Código"
        Me.cod_articulo.Name = "cod_articulo"
        '
        'nom_articulo
        '
        Me.nom_articulo.DataPropertyName = "nom_articulo"
        Me.nom_articulo.HeaderText = "Artículo"
        Me.nom_articulo.Name = "nom_articulo"
        Me.nom_articulo.ReadOnly = True
        Me.nom_articulo.Width = 200
        '
        'precio_estimado_venta
        '
        Me.precio_estimado_venta.DataPropertyName = "precio_estimado_venta"
        Me.precio_estimado_venta.HeaderText = "Precio estimado Venta"
        Me.precio_estimado_venta.Name = "precio_estimado_venta"
        Me.precio_estimado_venta.ReadOnly = True
        '
        'valor_estimado
        '
        Me.valor_estimado.DataPropertyName = "valor_estimado"
        Me.valor_estimado.HeaderText = "Valor Estimado"
        Me.valor_estimado.Name = "valor_estimado"
        '
        'rango_promedio
        '
        Me.rango_promedio.DataPropertyName = "rango_promedio"
        Me.rango_promedio.HeaderText = "Rango Promedio"
        Me.rango_promedio.Name = "rango_promedio"
        '
        'porcentaje
        '
        Me.porcentaje.DataPropertyName = "porcentaje"
        Me.porcentaje.HeaderText = "Valor Calulo %"
        Me.porcentaje.Name = "porcentaje"
        Me.porcentaje.Width = 150
        '
        'valor
        '
        Me.valor.DataPropertyName = "valor"
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.valor.DefaultCellStyle = DataGridViewCellStyle1
        Me.valor.HeaderText = "Valor  Manual"
        Me.valor.Name = "valor"
        '
        'porcentaje_gasto
        '
        Me.porcentaje_gasto.DataPropertyName = "porcentaje_gasto"
        Me.porcentaje_gasto.HeaderText = "Porcentaje gasto"
        Me.porcentaje_gasto.Name = "porcentaje_gasto"
        '
        'valor_gasto
        '
        Me.valor_gasto.DataPropertyName = "valor_gasto"
        Me.valor_gasto.HeaderText = "Valor Gasto"
        Me.valor_gasto.Name = "valor_gasto"
        '
        'vnr
        '
        Me.vnr.DataPropertyName = "vna"
        Me.vnr.HeaderText = "VNR"
        Me.vnr.Name = "vnr"
        Me.vnr.ReadOnly = True
        '
        'debito_codigo
        '
        Me.debito_codigo.DataPropertyName = "debito_codigo"
        Me.debito_codigo.HeaderText = "Código debito"
        Me.debito_codigo.Name = "debito_codigo"
        Me.debito_codigo.ReadOnly = True
        '
        'debito_cuenta
        '
        Me.debito_cuenta.DataPropertyName = "debito_cuenta"
        Me.debito_cuenta.HeaderText = "Cuenta debito"
        Me.debito_cuenta.Name = "debito_cuenta"
        Me.debito_cuenta.ReadOnly = True
        '
        'credito_codigo
        '
        Me.credito_codigo.DataPropertyName = "credito_codigo"
        Me.credito_codigo.HeaderText = "Código crédito"
        Me.credito_codigo.Name = "credito_codigo"
        Me.credito_codigo.ReadOnly = True
        '
        'credito_cuenta
        '
        Me.credito_cuenta.DataPropertyName = "credito_cuenta"
        Me.credito_cuenta.HeaderText = "Cuenta crédito"
        Me.credito_cuenta.Name = "credito_cuenta"
        Me.credito_cuenta.ReadOnly = True
        '
        'frmArticulovnrContabilidad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 498)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.dgvArticulo)
        Me.Name = "frmArticulovnrContabilidad"
        Me.Text = "Enlace de artículos con tipo de ingreso - contabilidad"
        Me.grp.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvArticulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents btnBuscar As System.Windows.Forms.Button
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Private WithEvents rbtArticulo As System.Windows.Forms.RadioButton
    Private WithEvents rbtCodigo As System.Windows.Forms.RadioButton
    Friend WithEvents dgvArticulo As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents btnAsignar As System.Windows.Forms.Button
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtArticulo As SySObjects.SySTextBox
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodigoDebito As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoDebito As System.Windows.Forms.Button
    Public WithEvents txtCuentaDebito As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSubgrupo As SySObjects.SySComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboGrupo As SySObjects.SySComboBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents rbtpromedioprecios As System.Windows.Forms.RadioButton
    Private WithEvents rbtpromedioventas As System.Windows.Forms.RadioButton
    Private WithEvents rbtmanual As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtporcentajegasto As SySObjects.SySTextBox
    Friend WithEvents txtvalorgasto As SySObjects.SySTextBox
    Private WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ide_registro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents precio_estimado_venta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor_estimado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rango_promedio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents porcentaje_gasto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor_gasto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vnr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debito_codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debito_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credito_codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credito_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
