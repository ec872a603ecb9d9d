Imports SySObjects

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonal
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersonal))
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.txtPersonal = New SySObjects.SySTextBox()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtTercero = New System.Windows.Forms.RadioButton()
        Me.rbtIdentificacion = New System.Windows.Forms.RadioButton()
        Me.dgvTercero = New System.Windows.Forms.DataGridView()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_centro_costo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sexo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.TxtPersonalim = New SySObjects.SySTextBox()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvTercero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.txtPersonal)
        Me.grp.Controls.Add(Me.txtIdentificacion)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(29, 6)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(523, 74)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'btnBuscar
        '
        Me.btnBuscar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(416, 24)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseCompatibleTextRendering = True
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'txtPersonal
        '
        Me.txtPersonal.BackColor = System.Drawing.SystemColors.Control
        Me.txtPersonal.Enabled = False
        Me.txtPersonal.Location = New System.Drawing.Point(140, 43)
        Me.txtPersonal.MaxLength = 70
        Me.txtPersonal.Name = "txtPersonal"
        Me.txtPersonal.Size = New System.Drawing.Size(256, 20)
        Me.txtPersonal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPersonal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPersonal.SyS.FormatText = Nothing
        Me.txtPersonal.SyS.MaxValue = 0R
        Me.txtPersonal.SyS.MinValue = 0R
        Me.txtPersonal.TabIndex = 2
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.Location = New System.Drawing.Point(140, 16)
        Me.txtIdentificacion.MaxLength = 15
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(256, 20)
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0R
        Me.txtIdentificacion.SyS.MinValue = 0R
        Me.txtIdentificacion.TabIndex = 1
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtTercero)
        Me.panel2.Controls.Add(Me.rbtIdentificacion)
        Me.panel2.Location = New System.Drawing.Point(8, 8)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(124, 60)
        Me.panel2.TabIndex = 0
        '
        'rbtTercero
        '
        Me.rbtTercero.Location = New System.Drawing.Point(12, 35)
        Me.rbtTercero.Name = "rbtTercero"
        Me.rbtTercero.Size = New System.Drawing.Size(100, 20)
        Me.rbtTercero.TabIndex = 1
        Me.rbtTercero.TabStop = True
        Me.rbtTercero.Text = "Personal:"
        Me.rbtTercero.UseVisualStyleBackColor = True
        '
        'rbtIdentificacion
        '
        Me.rbtIdentificacion.Checked = True
        Me.rbtIdentificacion.Location = New System.Drawing.Point(12, 8)
        Me.rbtIdentificacion.Name = "rbtIdentificacion"
        Me.rbtIdentificacion.Size = New System.Drawing.Size(96, 20)
        Me.rbtIdentificacion.TabIndex = 0
        Me.rbtIdentificacion.TabStop = True
        Me.rbtIdentificacion.Text = "Identificación:"
        Me.rbtIdentificacion.UseVisualStyleBackColor = True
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
        Me.dgvTercero.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_ter, Me.nit_ter, Me.nom_ter, Me.nom_cargo, Me.nom_centro_costo, Me.fec_ingreso, Me.sexo})
        Me.dgvTercero.Location = New System.Drawing.Point(3, 101)
        Me.dgvTercero.Name = "dgvTercero"
        Me.dgvTercero.ReadOnly = True
        Me.dgvTercero.RowTemplate.Height = 18
        Me.dgvTercero.Size = New System.Drawing.Size(578, 279)
        Me.dgvTercero.TabIndex = 1
        '
        'cod_ter
        '
        Me.cod_ter.DataPropertyName = "cod_ter"
        Me.cod_ter.HeaderText = "Código"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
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
        Me.nom_ter.HeaderText = "Funcionario"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.Width = 300
        '
        'nom_cargo
        '
        Me.nom_cargo.DataPropertyName = "nom_cargo"
        Me.nom_cargo.HeaderText = "Cargo"
        Me.nom_cargo.Name = "nom_cargo"
        Me.nom_cargo.ReadOnly = True
        '
        'nom_centro_costo
        '
        Me.nom_centro_costo.DataPropertyName = "nom_centro_costo"
        Me.nom_centro_costo.HeaderText = "Centro de costo"
        Me.nom_centro_costo.Name = "nom_centro_costo"
        Me.nom_centro_costo.ReadOnly = True
        '
        'fec_ingreso
        '
        Me.fec_ingreso.DataPropertyName = "fec_ingreso"
        Me.fec_ingreso.HeaderText = "Fec. ingreso"
        Me.fec_ingreso.Name = "fec_ingreso"
        Me.fec_ingreso.ReadOnly = True
        '
        'sexo
        '
        Me.sexo.DataPropertyName = "sex_tercero"
        Me.sexo.HeaderText = "Sexo"
        Me.sexo.Name = "sexo"
        Me.sexo.ReadOnly = True
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(584, 24)
        Me.MainMenu1.TabIndex = 2
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmModificar, Me.tsmSep3, Me.tsmBuscar, Me.tsmSep4, Me.tsmImprimir, Me.tsmSep5, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmModificar.Size = New System.Drawing.Size(170, 22)
        Me.tsmModificar.Text = "&Modificar"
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
        'TxtPersonalim
        '
        Me.TxtPersonalim.BackColor = System.Drawing.SystemColors.Control
        Me.TxtPersonalim.Enabled = False
        Me.TxtPersonalim.Location = New System.Drawing.Point(548, 75)
        Me.TxtPersonalim.MaxLength = 70
        Me.TxtPersonalim.Name = "TxtPersonalim"
        Me.TxtPersonalim.Size = New System.Drawing.Size(24, 20)
        Me.TxtPersonalim.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.TxtPersonalim.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.TxtPersonalim.SyS.FormatText = Nothing
        Me.TxtPersonalim.SyS.MaxValue = 0R
        Me.TxtPersonalim.SyS.MinValue = 0R
        Me.TxtPersonalim.TabIndex = 3
        Me.TxtPersonalim.Text = "T"
        Me.TxtPersonalim.Visible = False
        '
        'frmPersonal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(584, 386)
        Me.Controls.Add(Me.TxtPersonalim)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.dgvTercero)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPersonal"
        Me.Text = "Personal"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        CType(Me.dgvTercero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents grp As GroupBox
    Private WithEvents txtPersonal As SySObjects.SySTextBox
    Private WithEvents txtIdentificacion As SySObjects.SySTextBox
    Private WithEvents panel2 As Panel
    Private WithEvents rbtTercero As RadioButton
    Private WithEvents rbtIdentificacion As RadioButton
    Friend WithEvents dgvTercero As DataGridView
    Private WithEvents btnBuscar As Button
    Public WithEvents MainMenu1 As MenuStrip
    Private WithEvents tsmRegistro As ToolStripMenuItem
    Public WithEvents tsmModificar As ToolStripMenuItem
    Public WithEvents tsmSep3 As ToolStripSeparator
    Public WithEvents tsmBuscar As ToolStripMenuItem
    Public WithEvents tsmSep4 As ToolStripSeparator
    Public WithEvents tsmImprimir As ToolStripMenuItem
    Public WithEvents tsmSep5 As ToolStripSeparator
    Public WithEvents tsmSalir As ToolStripMenuItem
    Private WithEvents TxtPersonalim As SySTextBox
    Friend WithEvents cod_ter As DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As DataGridViewTextBoxColumn
    Friend WithEvents nom_cargo As DataGridViewTextBoxColumn
    Friend WithEvents nom_centro_costo As DataGridViewTextBoxColumn
    Friend WithEvents fec_ingreso As DataGridViewTextBoxColumn
    Friend WithEvents sexo As DataGridViewTextBoxColumn
End Class
