<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArticulovnraplicar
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.mskfechacomprobante = New SySObjects.SySMaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnsalir = New System.Windows.Forms.Button()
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
        Me.btnAsignar = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvArticulo = New System.Windows.Forms.DataGridView()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkseleccionartodovna = New SySObjects.SySCheckBox()
        Me.ide_registro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aplica_vnr = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.existencias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vnr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor_estimado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.diferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_ajustes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.porcentaje_gasto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor_gasto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio_estimado_venta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rango_promedio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvArticulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.Button2)
        Me.grp.Controls.Add(Me.btnguardar)
        Me.grp.Controls.Add(Me.mskfechacomprobante)
        Me.grp.Controls.Add(Me.Label1)
        Me.grp.Controls.Add(Me.btnsalir)
        Me.grp.Controls.Add(Me.GroupBox2)
        Me.grp.Controls.Add(Me.btnAsignar)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Location = New System.Drawing.Point(65, 3)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(684, 197)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'Button2
        '
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(564, 161)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 26)
        Me.Button2.TabIndex = 42
        Me.Button2.Text = "&Exportar "
        Me.Button2.UseCompatibleTextRendering = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnguardar
        '
        Me.btnguardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnguardar.Location = New System.Drawing.Point(405, 161)
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.Size = New System.Drawing.Size(120, 26)
        Me.btnguardar.TabIndex = 41
        Me.btnguardar.Text = "&Guardar VNR"
        Me.btnguardar.UseCompatibleTextRendering = True
        Me.btnguardar.UseVisualStyleBackColor = True
        '
        'mskfechacomprobante
        '
        Me.mskfechacomprobante.BackColor = System.Drawing.SystemColors.Window
        Me.mskfechacomprobante.Location = New System.Drawing.Point(134, 167)
        Me.mskfechacomprobante.Mask = "##/##/####"
        Me.mskfechacomprobante.Name = "mskfechacomprobante"
        Me.mskfechacomprobante.Size = New System.Drawing.Size(91, 20)
        Me.mskfechacomprobante.SyS.AllowNullValue = False
        Me.mskfechacomprobante.SyS.AutoSelect = True
        Me.mskfechacomprobante.SyS.AutoTab = True
        Me.mskfechacomprobante.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskfechacomprobante.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskfechacomprobante.SyS.MaxValue = ""
        Me.mskfechacomprobante.SyS.MinValue = ""
        Me.mskfechacomprobante.SyS.NullValue = ""
        Me.mskfechacomprobante.TabIndex = 40
        Me.mskfechacomprobante.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskfechacomprobante.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 170)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Fecha Comprobante:"
        '
        'btnsalir
        '
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Location = New System.Drawing.Point(564, 94)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Size = New System.Drawing.Size(88, 26)
        Me.btnsalir.TabIndex = 9
        Me.btnsalir.Text = "&Salir"
        Me.btnsalir.UseCompatibleTextRendering = True
        Me.btnsalir.UseVisualStyleBackColor = True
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
        'btnAsignar
        '
        Me.btnAsignar.Enabled = False
        Me.btnAsignar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAsignar.Location = New System.Drawing.Point(245, 163)
        Me.btnAsignar.Name = "btnAsignar"
        Me.btnAsignar.Size = New System.Drawing.Size(120, 26)
        Me.btnAsignar.TabIndex = 8
        Me.btnAsignar.Text = "&Calcular VNR"
        Me.btnAsignar.UseCompatibleTextRendering = True
        Me.btnAsignar.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(564, 52)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 26)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseCompatibleTextRendering = True
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'dgvArticulo
        '
        Me.dgvArticulo.AllowUserToAddRows = False
        Me.dgvArticulo.AllowUserToDeleteRows = False
        Me.dgvArticulo.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvArticulo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvArticulo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvArticulo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_registro, Me.cod_articulo, Me.nom_articulo, Me.aplica_vnr, Me.existencias, Me.vnr, Me.valor_estimado, Me.diferencia, Me.total_ajustes, Me.porcentaje_gasto, Me.valor_gasto, Me.debito_codigo, Me.debito_cuenta, Me.credito_codigo, Me.credito_cuenta, Me.precio_estimado_venta, Me.rango_promedio, Me.porcentaje, Me.valor})
        Me.dgvArticulo.Location = New System.Drawing.Point(0, 241)
        Me.dgvArticulo.Name = "dgvArticulo"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArticulo.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvArticulo.RowHeadersWidth = 24
        Me.dgvArticulo.RowTemplate.Height = 18
        Me.dgvArticulo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArticulo.Size = New System.Drawing.Size(805, 208)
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
        'chkseleccionartodovna
        '
        Me.chkseleccionartodovna.AutoSize = True
        Me.chkseleccionartodovna.Checked = True
        Me.chkseleccionartodovna.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkseleccionartodovna.Location = New System.Drawing.Point(423, 221)
        Me.chkseleccionartodovna.Name = "chkseleccionartodovna"
        Me.chkseleccionartodovna.Size = New System.Drawing.Size(106, 17)
        Me.chkseleccionartodovna.TabIndex = 6
        Me.chkseleccionartodovna.Text = "Seleccionar todo"
        Me.chkseleccionartodovna.UseVisualStyleBackColor = True
        '
        'ide_registro
        '
        Me.ide_registro.DataPropertyName = "ide_registro"
        Me.ide_registro.HeaderText = "Registro"
        Me.ide_registro.Name = "ide_registro"
        Me.ide_registro.ReadOnly = True
        Me.ide_registro.Width = 80
        '
        'cod_articulo
        '
        Me.cod_articulo.DataPropertyName = "cod_articulo"
        Me.cod_articulo.HeaderText = "Código"
        Me.cod_articulo.Name = "cod_articulo"
        Me.cod_articulo.ReadOnly = True
        Me.cod_articulo.Width = 80
        '
        'nom_articulo
        '
        Me.nom_articulo.DataPropertyName = "nom_articulo"
        Me.nom_articulo.HeaderText = "Artículo"
        Me.nom_articulo.Name = "nom_articulo"
        Me.nom_articulo.ReadOnly = True
        Me.nom_articulo.Width = 150
        '
        'aplica_vnr
        '
        Me.aplica_vnr.HeaderText = "Aplica VNR"
        Me.aplica_vnr.Name = "aplica_vnr"
        Me.aplica_vnr.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.aplica_vnr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.aplica_vnr.Width = 90
        '
        'existencias
        '
        Me.existencias.DataPropertyName = "can_articulo"
        Me.existencias.HeaderText = "Existencias"
        Me.existencias.Name = "existencias"
        Me.existencias.Width = 80
        '
        'vnr
        '
        Me.vnr.DataPropertyName = "vna"
        Me.vnr.HeaderText = "VNR"
        Me.vnr.Name = "vnr"
        Me.vnr.ReadOnly = True
        Me.vnr.Width = 80
        '
        'valor_estimado
        '
        Me.valor_estimado.DataPropertyName = "valor_estimado"
        Me.valor_estimado.HeaderText = "Valor Estimado"
        Me.valor_estimado.Name = "valor_estimado"
        '
        'diferencia
        '
        Me.diferencia.HeaderText = "Diferencia"
        Me.diferencia.Name = "diferencia"
        Me.diferencia.ReadOnly = True
        '
        'total_ajustes
        '
        Me.total_ajustes.HeaderText = "Total Ajustes"
        Me.total_ajustes.Name = "total_ajustes"
        Me.total_ajustes.ReadOnly = True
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
        'debito_codigo
        '
        Me.debito_codigo.DataPropertyName = "debito_codigo"
        Me.debito_codigo.HeaderText = "Código debito"
        Me.debito_codigo.Name = "debito_codigo"
        '
        'debito_cuenta
        '
        Me.debito_cuenta.DataPropertyName = "debito_cuenta"
        Me.debito_cuenta.HeaderText = "Cuenta debito"
        Me.debito_cuenta.Name = "debito_cuenta"
        '
        'credito_codigo
        '
        Me.credito_codigo.DataPropertyName = "credito_codigo"
        Me.credito_codigo.HeaderText = "Código crédito"
        Me.credito_codigo.Name = "credito_codigo"
        '
        'credito_cuenta
        '
        Me.credito_cuenta.DataPropertyName = "credito_cuenta"
        Me.credito_cuenta.HeaderText = "Cuenta crédito"
        Me.credito_cuenta.Name = "credito_cuenta"
        '
        'precio_estimado_venta
        '
        Me.precio_estimado_venta.DataPropertyName = "precio_estimado_venta"
        Me.precio_estimado_venta.HeaderText = "Precio estimado Venta"
        Me.precio_estimado_venta.Name = "precio_estimado_venta"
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
        Me.porcentaje.HeaderText = "Aplica porcentajes"
        Me.porcentaje.Name = "porcentaje"
        '
        'valor
        '
        Me.valor.DataPropertyName = "valor"
        Me.valor.HeaderText = "Aplica Valor "
        Me.valor.Name = "valor"
        '
        'frmArticulovnraplicar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 445)
        Me.Controls.Add(Me.chkseleccionartodovna)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.dgvArticulo)
        Me.Name = "frmArticulovnraplicar"
        Me.Text = "Enlace de artículos con tipo de ingreso - contabilidad"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.panel2.ResumeLayout(False)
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSubgrupo As SySObjects.SySComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboGrupo As SySObjects.SySComboBox
    Private WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents chkseleccionartodovna As SySObjects.SySCheckBox
    Friend WithEvents mskfechacomprobante As SySObjects.SySMaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents btnguardar As System.Windows.Forms.Button
    Private WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ide_registro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aplica_vnr As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents existencias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vnr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor_estimado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents diferencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_ajustes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents porcentaje_gasto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor_gasto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debito_codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debito_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credito_codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credito_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents precio_estimado_venta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rango_promedio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
