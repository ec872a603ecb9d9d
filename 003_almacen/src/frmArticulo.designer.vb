<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArticulo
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
        Dim PrecioVenta1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArticulo))
        Me.dgvArticulo = New System.Windows.Forms.DataGridView()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.invima = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ubicacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_vencimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_articulo_servicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.existencias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_Unidad_Medida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_Presentacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_grupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_grupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_subgrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_subgrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_marca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pre_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbogrupo = New SySObjects.SySComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSubgrupo = New SySObjects.SySComboBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtArticulo = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtCodigo = New SySObjects.SySRadioButton()
        Me.rbtArticulo = New SySObjects.SySRadioButton()
        CType(Me.dgvArticulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvArticulo
        '
        Me.dgvArticulo.AllowUserToAddRows = False
        Me.dgvArticulo.AllowUserToDeleteRows = False
        Me.dgvArticulo.AllowUserToResizeRows = False
        PrecioVenta1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvArticulo.AlternatingRowsDefaultCellStyle = PrecioVenta1
        Me.dgvArticulo.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvArticulo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_articulo, Me.nom_articulo, Me.invima, Me.lote, Me.ubicacion, Me.fec_ingreso, Me.fec_vencimiento, Me.tipo_articulo_servicio, Me.existencias, Me.Nom_Unidad_Medida, Me.Nom_Presentacion, Me.cod_grupo, Me.nom_grupo, Me.cod_subgrupo, Me.nom_subgrupo, Me.nom_marca, Me.pre_articulo})
        Me.dgvArticulo.Location = New System.Drawing.Point(-2, 152)
        Me.dgvArticulo.Name = "dgvArticulo"
        Me.dgvArticulo.ReadOnly = True
        Me.dgvArticulo.RowHeadersWidth = 24
        Me.dgvArticulo.RowTemplate.Height = 18
        Me.dgvArticulo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArticulo.Size = New System.Drawing.Size(699, 120)
        Me.dgvArticulo.TabIndex = 1
        '
        'cod_articulo
        '
        Me.cod_articulo.DataPropertyName = "cod_articulo"
        Me.cod_articulo.HeaderText = "Código"
        Me.cod_articulo.Name = "cod_articulo"
        Me.cod_articulo.ReadOnly = True
        '
        'nom_articulo
        '
        Me.nom_articulo.DataPropertyName = "nom_articulo"
        Me.nom_articulo.HeaderText = "Artículo"
        Me.nom_articulo.Name = "nom_articulo"
        Me.nom_articulo.ReadOnly = True
        Me.nom_articulo.Width = 200
        '
        'invima
        '
        Me.invima.DataPropertyName = "invima"
        Me.invima.HeaderText = "invima"
        Me.invima.Name = "invima"
        Me.invima.ReadOnly = True
        '
        'lote
        '
        Me.lote.DataPropertyName = "lote"
        Me.lote.HeaderText = "lote"
        Me.lote.Name = "lote"
        Me.lote.ReadOnly = True
        '
        'ubicacion
        '
        Me.ubicacion.DataPropertyName = "ubicacion"
        Me.ubicacion.HeaderText = "ubicacion"
        Me.ubicacion.Name = "ubicacion"
        Me.ubicacion.ReadOnly = True
        '
        'fec_ingreso
        '
        Me.fec_ingreso.DataPropertyName = "fec_ingreso"
        Me.fec_ingreso.HeaderText = "Fecha ingreso"
        Me.fec_ingreso.Name = "fec_ingreso"
        Me.fec_ingreso.ReadOnly = True
        '
        'fec_vencimiento
        '
        Me.fec_vencimiento.DataPropertyName = "fec_vencimiento"
        Me.fec_vencimiento.FillWeight = 110.0!
        Me.fec_vencimiento.HeaderText = "fecha Vencimiento"
        Me.fec_vencimiento.Name = "fec_vencimiento"
        Me.fec_vencimiento.ReadOnly = True
        '
        'tipo_articulo_servicio
        '
        Me.tipo_articulo_servicio.DataPropertyName = "tipo_articulo_servicio"
        Me.tipo_articulo_servicio.HeaderText = "Tipo artículo/servicio"
        Me.tipo_articulo_servicio.Name = "tipo_articulo_servicio"
        Me.tipo_articulo_servicio.ReadOnly = True
        Me.tipo_articulo_servicio.Width = 130
        '
        'existencias
        '
        Me.existencias.DataPropertyName = "existencias"
        Me.existencias.HeaderText = "can_articulo"
        Me.existencias.Name = "existencias"
        Me.existencias.ReadOnly = True
        '
        'Nom_Unidad_Medida
        '
        Me.Nom_Unidad_Medida.DataPropertyName = "Nom_Unidad_Medida"
        Me.Nom_Unidad_Medida.HeaderText = "Unid. Medida"
        Me.Nom_Unidad_Medida.Name = "Nom_Unidad_Medida"
        Me.Nom_Unidad_Medida.ReadOnly = True
        '
        'Nom_Presentacion
        '
        Me.Nom_Presentacion.DataPropertyName = "Nom_Presentacion"
        Me.Nom_Presentacion.HeaderText = "Presentación"
        Me.Nom_Presentacion.Name = "Nom_Presentacion"
        Me.Nom_Presentacion.ReadOnly = True
        '
        'cod_grupo
        '
        Me.cod_grupo.DataPropertyName = "cod_grupo"
        Me.cod_grupo.HeaderText = "Código grupo"
        Me.cod_grupo.Name = "cod_grupo"
        Me.cod_grupo.ReadOnly = True
        '
        'nom_grupo
        '
        Me.nom_grupo.DataPropertyName = "nom_grupo"
        Me.nom_grupo.HeaderText = "Grupo"
        Me.nom_grupo.Name = "nom_grupo"
        Me.nom_grupo.ReadOnly = True
        '
        'cod_subgrupo
        '
        Me.cod_subgrupo.DataPropertyName = "cod_subgrupo"
        Me.cod_subgrupo.HeaderText = "Código subgrupo"
        Me.cod_subgrupo.Name = "cod_subgrupo"
        Me.cod_subgrupo.ReadOnly = True
        '
        'nom_subgrupo
        '
        Me.nom_subgrupo.DataPropertyName = "nom_subgrupo"
        Me.nom_subgrupo.HeaderText = "Subgrupo"
        Me.nom_subgrupo.Name = "nom_subgrupo"
        Me.nom_subgrupo.ReadOnly = True
        '
        'nom_marca
        '
        Me.nom_marca.DataPropertyName = "nom_marca"
        Me.nom_marca.HeaderText = "Marca"
        Me.nom_marca.Name = "nom_marca"
        Me.nom_marca.ReadOnly = True
        '
        'pre_articulo
        '
        Me.pre_articulo.DataPropertyName = "pre_articulo"
        Me.pre_articulo.HeaderText = "Precio Venta"
        Me.pre_articulo.Name = "pre_articulo"
        Me.pre_articulo.ReadOnly = True
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(722, 24)
        Me.MainMenu1.TabIndex = 11
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmCerrar, Me.tsmSep1, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmBuscar, Me.tsmSep4, Me.tsmImprimir, Me.tsmSep5, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmNuevo.Size = New System.Drawing.Size(170, 22)
        Me.tsmNuevo.Text = "&Nuevo"
        '
        'tsmCerrar
        '
        Me.tsmCerrar.Name = "tsmCerrar"
        Me.tsmCerrar.Size = New System.Drawing.Size(170, 22)
        Me.tsmCerrar.Text = "&Cerrar"
        '
        'tsmSep1
        '
        Me.tsmSep1.Name = "tsmSep1"
        Me.tsmSep1.Size = New System.Drawing.Size(167, 6)
        '
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmModificar.Size = New System.Drawing.Size(170, 22)
        Me.tsmModificar.Text = "&Modificar"
        '
        'tsmEliminar
        '
        Me.tsmEliminar.Name = "tsmEliminar"
        Me.tsmEliminar.Size = New System.Drawing.Size(170, 22)
        Me.tsmEliminar.Text = "&Eliminar"
        '
        'tsmSep3
        '
        Me.tsmSep3.Name = "tsmSep3"
        Me.tsmSep3.Size = New System.Drawing.Size(167, 6)
        '
        'tsmBuscar
        '
        Me.tsmBuscar.Name = "tsmBuscar"
        Me.tsmBuscar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.tsmBuscar.Size = New System.Drawing.Size(170, 22)
        Me.tsmBuscar.Text = "&Buscar"
        '
        'tsmSep4
        '
        Me.tsmSep4.Name = "tsmSep4"
        Me.tsmSep4.Size = New System.Drawing.Size(167, 6)
        '
        'tsmImprimir
        '
        Me.tsmImprimir.Name = "tsmImprimir"
        Me.tsmImprimir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmImprimir.Size = New System.Drawing.Size(170, 22)
        Me.tsmImprimir.Text = "Im&primir"
        '
        'tsmSep5
        '
        Me.tsmSep5.Name = "tsmSep5"
        Me.tsmSep5.Size = New System.Drawing.Size(167, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'grp
        '
        Me.grp.Controls.Add(Me.Label1)
        Me.grp.Controls.Add(Me.cbogrupo)
        Me.grp.Controls.Add(Me.Label2)
        Me.grp.Controls.Add(Me.cboSubgrupo)
        Me.grp.Controls.Add(Me.txtCodigo)
        Me.grp.Controls.Add(Me.txtArticulo)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(36, 12)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(637, 134)
        Me.grp.TabIndex = 12
        Me.grp.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Grupo:"
        '
        'cbogrupo
        '
        Me.cbogrupo.BackColor = System.Drawing.Color.White
        Me.cbogrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbogrupo.FormattingEnabled = True
        Me.cbogrupo.Location = New System.Drawing.Point(108, 17)
        Me.cbogrupo.Name = "cbogrupo"
        Me.cbogrupo.Size = New System.Drawing.Size(416, 21)
        Me.cbogrupo.SyS.AllowNullValue = False
        Me.cbogrupo.SyS.AutoTab = True
        Me.cbogrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cbogrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cbogrupo.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Subgrupo:"
        '
        'cboSubgrupo
        '
        Me.cboSubgrupo.BackColor = System.Drawing.Color.White
        Me.cboSubgrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubgrupo.FormattingEnabled = True
        Me.cboSubgrupo.Location = New System.Drawing.Point(108, 44)
        Me.cboSubgrupo.Name = "cboSubgrupo"
        Me.cboSubgrupo.Size = New System.Drawing.Size(416, 21)
        Me.cboSubgrupo.SyS.AllowNullValue = False
        Me.cboSubgrupo.SyS.AutoTab = True
        Me.cboSubgrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSubgrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSubgrupo.TabIndex = 1
        '
        'txtCodigo
        '
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(108, 108)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(416, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0.0R
        Me.txtCodigo.SyS.MinValue = 0.0R
        Me.txtCodigo.TabIndex = 4
        '
        'txtArticulo
        '
        Me.txtArticulo.Location = New System.Drawing.Point(108, 75)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(416, 20)
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.MaxValue = 0.0R
        Me.txtArticulo.SyS.MinValue = 0.0R
        Me.txtArticulo.TabIndex = 3
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(530, 68)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 24)
        Me.btnBuscar.TabIndex = 5
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtCodigo)
        Me.panel2.Controls.Add(Me.rbtArticulo)
        Me.panel2.Location = New System.Drawing.Point(10, 68)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(92, 60)
        Me.panel2.TabIndex = 2
        '
        'rbtCodigo
        '
        Me.rbtCodigo.AutoSize = True
        Me.rbtCodigo.Location = New System.Drawing.Point(12, 33)
        Me.rbtCodigo.Name = "rbtCodigo"
        Me.rbtCodigo.Size = New System.Drawing.Size(61, 17)
        Me.rbtCodigo.SyS.AutoTab = True
        Me.rbtCodigo.TabIndex = 1
        Me.rbtCodigo.Text = "Código:"
        Me.rbtCodigo.UseVisualStyleBackColor = True
        '
        'rbtArticulo
        '
        Me.rbtArticulo.AutoSize = True
        Me.rbtArticulo.Checked = True
        Me.rbtArticulo.Location = New System.Drawing.Point(12, 7)
        Me.rbtArticulo.Name = "rbtArticulo"
        Me.rbtArticulo.Size = New System.Drawing.Size(65, 17)
        Me.rbtArticulo.SyS.AutoTab = True
        Me.rbtArticulo.TabIndex = 0
        Me.rbtArticulo.TabStop = True
        Me.rbtArticulo.Text = "Artículo:"
        Me.rbtArticulo.UseVisualStyleBackColor = True
        '
        'frmArticulo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(722, 327)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.dgvArticulo)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmArticulo"
        Me.Text = "Artículos"
        CType(Me.dgvArticulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvArticulo As DataGridView
    Public WithEvents MainMenu1 As MenuStrip
    Private WithEvents tsmRegistro As ToolStripMenuItem
    Friend WithEvents tsmNuevo As ToolStripMenuItem
    Public WithEvents tsmSep1 As ToolStripSeparator
    Public WithEvents tsmModificar As ToolStripMenuItem
    Public WithEvents tsmEliminar As ToolStripMenuItem
    Public WithEvents tsmSep3 As ToolStripSeparator
    Public WithEvents tsmBuscar As ToolStripMenuItem
    Public WithEvents tsmSep4 As ToolStripSeparator
    Public WithEvents tsmImprimir As ToolStripMenuItem
    Public WithEvents tsmSep5 As ToolStripSeparator
    Public WithEvents tsmSalir As ToolStripMenuItem
    Friend WithEvents tsmCerrar As ToolStripMenuItem
    Private WithEvents grp As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cboSubgrupo As SySObjects.SySComboBox
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents txtArticulo As SySObjects.SySTextBox
    Private WithEvents btnBuscar As Button
    Private WithEvents panel2 As Panel
    Friend WithEvents rbtCodigo As SySObjects.SySRadioButton
    Friend WithEvents rbtArticulo As SySObjects.SySRadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents cbogrupo As SySObjects.SySComboBox
    Friend WithEvents cod_articulo As DataGridViewTextBoxColumn
    Friend WithEvents nom_articulo As DataGridViewTextBoxColumn
    Friend WithEvents invima As DataGridViewTextBoxColumn
    Friend WithEvents lote As DataGridViewTextBoxColumn
    Friend WithEvents ubicacion As DataGridViewTextBoxColumn
    Friend WithEvents fec_ingreso As DataGridViewTextBoxColumn
    Friend WithEvents fec_vencimiento As DataGridViewTextBoxColumn
    Friend WithEvents tipo_articulo_servicio As DataGridViewTextBoxColumn
    Friend WithEvents existencias As DataGridViewTextBoxColumn
    Friend WithEvents Nom_Unidad_Medida As DataGridViewTextBoxColumn
    Friend WithEvents Nom_Presentacion As DataGridViewTextBoxColumn
    Friend WithEvents cod_grupo As DataGridViewTextBoxColumn
    Friend WithEvents nom_grupo As DataGridViewTextBoxColumn
    Friend WithEvents cod_subgrupo As DataGridViewTextBoxColumn
    Friend WithEvents nom_subgrupo As DataGridViewTextBoxColumn
    Friend WithEvents nom_marca As DataGridViewTextBoxColumn
    Friend WithEvents pre_articulo As DataGridViewTextBoxColumn
End Class
