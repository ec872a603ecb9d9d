<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMunicipio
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvMunicipio = New System.Windows.Forms.DataGridView()
        Me.ide_mun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_mun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_mun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvDepartamento = New System.Windows.Forms.DataGridView()
        Me.cod_dep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_dep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRefrescar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        CType(Me.dgvMunicipio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvDepartamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvMunicipio
        '
        Me.dgvMunicipio.AllowUserToAddRows = False
        Me.dgvMunicipio.AllowUserToDeleteRows = False
        Me.dgvMunicipio.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvMunicipio.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMunicipio.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvMunicipio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMunicipio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_mun, Me.cod_mun, Me.nom_mun})
        Me.dgvMunicipio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMunicipio.Location = New System.Drawing.Point(0, 0)
        Me.dgvMunicipio.Name = "dgvMunicipio"
        Me.dgvMunicipio.RowTemplate.Height = 18
        Me.dgvMunicipio.Size = New System.Drawing.Size(504, 171)
        Me.dgvMunicipio.TabIndex = 7
        '
        'ide_mun
        '
        Me.ide_mun.DataPropertyName = "ide_mun"
        Me.ide_mun.HeaderText = "Identidad"
        Me.ide_mun.Name = "ide_mun"
        '
        'cod_mun
        '
        Me.cod_mun.DataPropertyName = "cod_mun"
        Me.cod_mun.HeaderText = "Codigo"
        Me.cod_mun.Name = "cod_mun"
        Me.cod_mun.ReadOnly = True
        '
        'nom_mun
        '
        Me.nom_mun.DataPropertyName = "nom_mun"
        Me.nom_mun.HeaderText = "Municipio"
        Me.nom_mun.Name = "nom_mun"
        Me.nom_mun.ReadOnly = True
        Me.nom_mun.Width = 600
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvDepartamento)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvMunicipio)
        Me.SplitContainer1.Size = New System.Drawing.Size(504, 336)
        Me.SplitContainer1.SplitterDistance = 161
        Me.SplitContainer1.TabIndex = 9
        '
        'dgvDepartamento
        '
        Me.dgvDepartamento.AllowUserToAddRows = False
        Me.dgvDepartamento.AllowUserToDeleteRows = False
        Me.dgvDepartamento.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDepartamento.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDepartamento.BackgroundColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvDepartamento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDepartamento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_dep, Me.nom_dep})
        Me.dgvDepartamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDepartamento.Location = New System.Drawing.Point(0, 0)
        Me.dgvDepartamento.Name = "dgvDepartamento"
        Me.dgvDepartamento.RowTemplate.Height = 18
        Me.dgvDepartamento.Size = New System.Drawing.Size(504, 161)
        Me.dgvDepartamento.TabIndex = 8
        '
        'cod_dep
        '
        Me.cod_dep.DataPropertyName = "cod_dep"
        Me.cod_dep.HeaderText = "Codigo"
        Me.cod_dep.Name = "cod_dep"
        Me.cod_dep.ReadOnly = True
        '
        'nom_dep
        '
        Me.nom_dep.DataPropertyName = "nom_dep"
        Me.nom_dep.HeaderText = "Departamento"
        Me.nom_dep.Name = "nom_dep"
        Me.nom_dep.ReadOnly = True
        Me.nom_dep.Width = 600
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep2, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep4, Me.tsmImprimir, Me.tsmSep5, Me.tsmRefrescar, Me.tsmSep6, Me.tsmSalir})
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
        'tsmSep2
        '
        Me.tsmSep2.Name = "tsmSep2"
        Me.tsmSep2.Size = New System.Drawing.Size(167, 6)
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
        'tsmRefrescar
        '
        Me.tsmRefrescar.Name = "tsmRefrescar"
        Me.tsmRefrescar.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmRefrescar.Size = New System.Drawing.Size(170, 22)
        Me.tsmRefrescar.Text = "&Refrescar"
        '
        'tsmSep6
        '
        Me.tsmSep6.Name = "tsmSep6"
        Me.tsmSep6.Size = New System.Drawing.Size(167, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(504, 24)
        Me.MainMenu1.TabIndex = 14
        Me.MainMenu1.Visible = False
        '
        'frmMunicipio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 336)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmMunicipio"
        Me.Text = "Municipios"
        CType(Me.dgvMunicipio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvDepartamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvMunicipio As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvDepartamento As System.Windows.Forms.DataGridView
    Friend WithEvents ide_mun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_mun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_mun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_dep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_dep As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmImprimir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRefrescar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSep6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
