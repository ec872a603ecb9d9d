<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubgrupo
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
        Me.cod_grupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_grupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSubgrupo = New System.Windows.Forms.DataGridView()
        Me.cod_subgrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_subgrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1.SuspendLayout()
        CType(Me.spc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spc.Panel1.SuspendLayout()
        Me.spc.Panel2.SuspendLayout()
        Me.spc.SuspendLayout()
        CType(Me.dgvGrupo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.spc.Panel2.Controls.Add(Me.dgvSubgrupo)
        Me.spc.Size = New System.Drawing.Size(612, 340)
        Me.spc.SplitterDistance = 171
        Me.spc.TabIndex = 13
        '
        'dgvGrupo
        '
        Me.dgvGrupo.AllowUserToAddRows = False
        Me.dgvGrupo.AllowUserToDeleteRows = False
        Me.dgvGrupo.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvGrupo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGrupo.BackgroundColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvGrupo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_grupo, Me.nom_grupo})
        Me.dgvGrupo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGrupo.Location = New System.Drawing.Point(0, 0)
        Me.dgvGrupo.Name = "dgvGrupo"
        Me.dgvGrupo.ReadOnly = True
        Me.dgvGrupo.RowTemplate.Height = 18
        Me.dgvGrupo.Size = New System.Drawing.Size(612, 171)
        Me.dgvGrupo.TabIndex = 2
        '
        'cod_grupo
        '
        Me.cod_grupo.DataPropertyName = "cod_grupo"
        Me.cod_grupo.HeaderText = "Código"
        Me.cod_grupo.Name = "cod_grupo"
        Me.cod_grupo.ReadOnly = True
        '
        'nom_grupo
        '
        Me.nom_grupo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nom_grupo.DataPropertyName = "nom_grupo"
        Me.nom_grupo.HeaderText = "Grupo"
        Me.nom_grupo.Name = "nom_grupo"
        Me.nom_grupo.ReadOnly = True
        Me.nom_grupo.Width = 61
        '
        'dgvSubgrupo
        '
        Me.dgvSubgrupo.AllowUserToAddRows = False
        Me.dgvSubgrupo.AllowUserToDeleteRows = False
        Me.dgvSubgrupo.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvSubgrupo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSubgrupo.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvSubgrupo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_subgrupo, Me.nom_subgrupo})
        Me.dgvSubgrupo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSubgrupo.Location = New System.Drawing.Point(0, 0)
        Me.dgvSubgrupo.Name = "dgvSubgrupo"
        Me.dgvSubgrupo.ReadOnly = True
        Me.dgvSubgrupo.RowTemplate.Height = 18
        Me.dgvSubgrupo.Size = New System.Drawing.Size(612, 165)
        Me.dgvSubgrupo.TabIndex = 3
        '
        'cod_subgrupo
        '
        Me.cod_subgrupo.DataPropertyName = "cod_subgrupo"
        Me.cod_subgrupo.HeaderText = "Código"
        Me.cod_subgrupo.Name = "cod_subgrupo"
        Me.cod_subgrupo.ReadOnly = True
        '
        'nom_subgrupo
        '
        Me.nom_subgrupo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nom_subgrupo.DataPropertyName = "nom_subgrupo"
        Me.nom_subgrupo.HeaderText = "Subgrupo"
        Me.nom_subgrupo.Name = "nom_subgrupo"
        Me.nom_subgrupo.ReadOnly = True
        Me.nom_subgrupo.Width = 78
        '
        'frmSubgrupo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 340)
        Me.Controls.Add(Me.spc)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmSubgrupo"
        Me.Text = "Subgrupos"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.spc.Panel1.ResumeLayout(False)
        Me.spc.Panel2.ResumeLayout(False)
        CType(Me.spc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spc.ResumeLayout(False)
        CType(Me.dgvGrupo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSubgrupo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents spc As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvSubgrupo As System.Windows.Forms.DataGridView
    Friend WithEvents dgvGrupo As System.Windows.Forms.DataGridView
    Friend WithEvents cod_subgrupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_subgrupo As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents cod_grupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_grupo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
