<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTercero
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
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.txtNit = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtNombre = New SySObjects.SySRadioButton()
        Me.rbtNit = New SySObjects.SySRadioButton()
        Me.dgvTercero = New System.Windows.Forms.DataGridView()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rep_legal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_dep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_mun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dir_tel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tel_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvTercero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.txtNombre)
        Me.grp.Controls.Add(Me.txtNit)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(29, 6)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(523, 74)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombre.Enabled = False
        Me.txtNombre.Location = New System.Drawing.Point(140, 44)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(256, 20)
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0R
        Me.txtNombre.SyS.MinValue = 0R
        Me.txtNombre.TabIndex = 2
        '
        'txtNit
        '
        Me.txtNit.Location = New System.Drawing.Point(140, 16)
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Size = New System.Drawing.Size(256, 20)
        Me.txtNit.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNit.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNit.SyS.FormatText = Nothing
        Me.txtNit.SyS.MaxValue = 0R
        Me.txtNit.SyS.MinValue = 0R
        Me.txtNit.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(416, 31)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 24)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtNombre)
        Me.panel2.Controls.Add(Me.rbtNit)
        Me.panel2.Location = New System.Drawing.Point(8, 8)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(124, 64)
        Me.panel2.TabIndex = 0
        '
        'rbtNombre
        '
        Me.rbtNombre.AutoSize = True
        Me.rbtNombre.Location = New System.Drawing.Point(13, 36)
        Me.rbtNombre.Name = "rbtNombre"
        Me.rbtNombre.Size = New System.Drawing.Size(65, 17)
        Me.rbtNombre.SyS.AutoTab = True
        Me.rbtNombre.TabIndex = 1
        Me.rbtNombre.TabStop = True
        Me.rbtNombre.Text = "Nombre:"
        Me.rbtNombre.UseVisualStyleBackColor = True
        '
        'rbtNit
        '
        Me.rbtNit.AutoSize = True
        Me.rbtNit.Checked = True
        Me.rbtNit.Location = New System.Drawing.Point(13, 8)
        Me.rbtNit.Name = "rbtNit"
        Me.rbtNit.Size = New System.Drawing.Size(91, 17)
        Me.rbtNit.SyS.AutoTab = True
        Me.rbtNit.TabIndex = 0
        Me.rbtNit.TabStop = True
        Me.rbtNit.Text = "Identificación:"
        Me.rbtNit.UseVisualStyleBackColor = True
        '
        'dgvTercero
        '
        Me.dgvTercero.AllowUserToAddRows = False
        Me.dgvTercero.AllowUserToDeleteRows = False
        Me.dgvTercero.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvTercero.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTercero.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTercero.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvTercero.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_ter, Me.nit_ter, Me.nom_ter, Me.rep_legal, Me.nom_dep, Me.nom_mun, Me.dir_tel, Me.tel_ter})
        Me.dgvTercero.Location = New System.Drawing.Point(3, 92)
        Me.dgvTercero.Name = "dgvTercero"
        Me.dgvTercero.ReadOnly = True
        Me.dgvTercero.RowHeadersWidth = 24
        Me.dgvTercero.RowTemplate.Height = 18
        Me.dgvTercero.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTercero.Size = New System.Drawing.Size(578, 288)
        Me.dgvTercero.TabIndex = 1
        '
        'cod_ter
        '
        Me.cod_ter.DataPropertyName = "cod_ter"
        Me.cod_ter.HeaderText = "Código"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.Width = 50
        '
        'nit_ter
        '
        Me.nit_ter.DataPropertyName = "nit_ter"
        Me.nit_ter.HeaderText = "Identificación"
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        '
        'nom_ter
        '
        Me.nom_ter.DataPropertyName = "nom_ter"
        Me.nom_ter.HeaderText = "Razón social"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.Width = 230
        '
        'rep_legal
        '
        Me.rep_legal.DataPropertyName = "rep_legal"
        Me.rep_legal.HeaderText = "Representante legal"
        Me.rep_legal.Name = "rep_legal"
        Me.rep_legal.ReadOnly = True
        '
        'nom_dep
        '
        Me.nom_dep.DataPropertyName = "nom_dep"
        Me.nom_dep.HeaderText = "Departamento"
        Me.nom_dep.Name = "nom_dep"
        Me.nom_dep.ReadOnly = True
        '
        'nom_mun
        '
        Me.nom_mun.DataPropertyName = "nom_mun"
        Me.nom_mun.HeaderText = "Ciudad"
        Me.nom_mun.Name = "nom_mun"
        Me.nom_mun.ReadOnly = True
        '
        'dir_tel
        '
        Me.dir_tel.DataPropertyName = "dir_ter"
        Me.dir_tel.HeaderText = "Dirección"
        Me.dir_tel.Name = "dir_tel"
        Me.dir_tel.ReadOnly = True
        '
        'tel_ter
        '
        Me.tel_ter.DataPropertyName = "tel_ter"
        Me.tel_ter.HeaderText = "Teléfono"
        Me.tel_ter.Name = "tel_ter"
        Me.tel_ter.ReadOnly = True
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(584, 24)
        Me.MainMenu1.TabIndex = 12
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
        'frmTercero
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(584, 386)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.dgvTercero)
        Me.Name = "frmTercero"
        Me.Text = "Terceros"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        CType(Me.dgvTercero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents btnBuscar As System.Windows.Forms.Button
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvTercero As System.Windows.Forms.DataGridView
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmBuscar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmImprimir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rbtNit As SySObjects.SySRadioButton
    Friend WithEvents rbtNombre As SySObjects.SySRadioButton
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents txtNit As SySObjects.SySTextBox
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rep_legal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_dep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_mun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dir_tel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tel_ter As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
