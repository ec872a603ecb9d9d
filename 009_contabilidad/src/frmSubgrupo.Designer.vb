<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubgrupo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRefrescar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.spc = New System.Windows.Forms.SplitContainer()
        Me.dgvGrupo = New System.Windows.Forms.DataGridView()
        Me.cod_tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvcuentas = New System.Windows.Forms.DataGridView()
        Me.cod_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSubgrupo = New System.Windows.Forms.DataGridView()
        Me.cod_concepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_concepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.orden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1.SuspendLayout()
        Me.spc.Panel1.SuspendLayout()
        Me.spc.Panel2.SuspendLayout()
        Me.spc.SuspendLayout()
        CType(Me.dgvGrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvcuentas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSubgrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(612, 24)
        Me.MainMenu1.TabIndex = 12
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmCerrar, Me.tsmSep1, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmRefrescar, Me.ToolStripMenuItem1, Me.tsmImprimir, Me.tsmSep5, Me.tsmSalir})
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
        'tsmRefrescar
        '
        Me.tsmRefrescar.Name = "tsmRefrescar"
        Me.tsmRefrescar.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmRefrescar.Size = New System.Drawing.Size(170, 22)
        Me.tsmRefrescar.Text = "&Refrescar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(167, 6)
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
        'spc
        '
        Me.spc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spc.Location = New System.Drawing.Point(0, 0)
        Me.spc.Name = "spc"
        Me.spc.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spc.Panel1
        '
        Me.spc.Panel1.Controls.Add(Me.dgvGrupo)
        '
        'spc.Panel2
        '
        Me.spc.Panel2.Controls.Add(Me.Panel1)
        Me.spc.Panel2.Controls.Add(Me.dgvSubgrupo)
        Me.spc.Size = New System.Drawing.Size(506, 528)
        Me.spc.SplitterDistance = 107
        Me.spc.TabIndex = 13
        '
        'dgvGrupo
        '
        Me.dgvGrupo.AllowUserToAddRows = False
        Me.dgvGrupo.AllowUserToDeleteRows = False
        Me.dgvGrupo.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvGrupo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGrupo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_tipo, Me.nom_tipo})
        Me.dgvGrupo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGrupo.Location = New System.Drawing.Point(0, 0)
        Me.dgvGrupo.Name = "dgvGrupo"
        Me.dgvGrupo.ReadOnly = True
        Me.dgvGrupo.RowTemplate.Height = 18
        Me.dgvGrupo.Size = New System.Drawing.Size(506, 107)
        Me.dgvGrupo.TabIndex = 2
        '
        'cod_tipo
        '
        Me.cod_tipo.DataPropertyName = "cod_tipo"
        Me.cod_tipo.HeaderText = "Código"
        Me.cod_tipo.Name = "cod_tipo"
        Me.cod_tipo.ReadOnly = True
        '
        'nom_tipo
        '
        Me.nom_tipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nom_tipo.DataPropertyName = "nom_tipo"
        Me.nom_tipo.HeaderText = "Nombre Tipo NIIF"
        Me.nom_tipo.Name = "nom_tipo"
        Me.nom_tipo.ReadOnly = True
        Me.nom_tipo.Width = 116
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvcuentas)
        Me.Panel1.Location = New System.Drawing.Point(6, 144)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1366, 528)
        Me.Panel1.TabIndex = 5
        '
        'dgvcuentas
        '
        Me.dgvcuentas.AllowUserToAddRows = False
        Me.dgvcuentas.AllowUserToDeleteRows = False
        Me.dgvcuentas.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvcuentas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvcuentas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_cue, Me.nom_cue})
        Me.dgvcuentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvcuentas.Location = New System.Drawing.Point(0, 0)
        Me.dgvcuentas.Name = "dgvcuentas"
        Me.dgvcuentas.ReadOnly = True
        Me.dgvcuentas.RowTemplate.Height = 18
        Me.dgvcuentas.Size = New System.Drawing.Size(1366, 528)
        Me.dgvcuentas.TabIndex = 5
        '
        'cod_cue
        '
        Me.cod_cue.DataPropertyName = "cod_cue"
        Me.cod_cue.HeaderText = "Código Cuenta"
        Me.cod_cue.Name = "cod_cue"
        Me.cod_cue.ReadOnly = True
        '
        'nom_cue
        '
        Me.nom_cue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nom_cue.DataPropertyName = "nom_cue"
        Me.nom_cue.HeaderText = "Nombre Cuenta"
        Me.nom_cue.Name = "nom_cue"
        Me.nom_cue.ReadOnly = True
        Me.nom_cue.Width = 106
        '
        'dgvSubgrupo
        '
        Me.dgvSubgrupo.AllowUserToAddRows = False
        Me.dgvSubgrupo.AllowUserToDeleteRows = False
        Me.dgvSubgrupo.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvSubgrupo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSubgrupo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_concepto, Me.nom_concepto, Me.orden})
        Me.dgvSubgrupo.Location = New System.Drawing.Point(0, 3)
        Me.dgvSubgrupo.Name = "dgvSubgrupo"
        Me.dgvSubgrupo.ReadOnly = True
        Me.dgvSubgrupo.RowTemplate.Height = 18
        Me.dgvSubgrupo.Size = New System.Drawing.Size(1366, 137)
        Me.dgvSubgrupo.TabIndex = 3
        '
        'cod_concepto
        '
        Me.cod_concepto.DataPropertyName = "cod_concepto"
        Me.cod_concepto.HeaderText = "Código"
        Me.cod_concepto.Name = "cod_concepto"
        Me.cod_concepto.ReadOnly = True
        '
        'nom_concepto
        '
        Me.nom_concepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nom_concepto.DataPropertyName = "nom_concepto"
        Me.nom_concepto.HeaderText = "Concepto NIIF"
        Me.nom_concepto.Name = "nom_concepto"
        Me.nom_concepto.ReadOnly = True
        Me.nom_concepto.Width = 101
        '
        'orden
        '
        Me.orden.DataPropertyName = "orden"
        Me.orden.HeaderText = "Orden"
        Me.orden.Name = "orden"
        Me.orden.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cod_tipo"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "nom_tipo"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nombre Tipo NIIF"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "cod_cue"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Código Cuenta"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "nom_cue"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Nombre Cuenta"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "cod_concepto"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "nom_concepto"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Concepto NIIF"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "orden"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Orden"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'frmSubgrupo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 528)
        Me.Controls.Add(Me.spc)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmSubgrupo"
        Me.Text = "Conceptos NIIF"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.spc.Panel1.ResumeLayout(False)
        Me.spc.Panel2.ResumeLayout(False)
        Me.spc.ResumeLayout(False)
        CType(Me.dgvGrupo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvcuentas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSubgrupo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents spc As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvSubgrupo As System.Windows.Forms.DataGridView
    Friend WithEvents dgvGrupo As System.Windows.Forms.DataGridView
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCerrar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRefrescar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmImprimir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cod_tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_concepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_concepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents orden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvcuentas As System.Windows.Forms.DataGridView
    Friend WithEvents cod_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cue As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
