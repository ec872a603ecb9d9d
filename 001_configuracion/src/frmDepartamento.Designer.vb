<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDepartamento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDepartamento))
        Me.dgvDepartamento = New System.Windows.Forms.DataGridView()
        Me.cod_dep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_dep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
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
        CType(Me.dgvDepartamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvDepartamento
        '
        Me.dgvDepartamento.AllowUserToAddRows = False
        Me.dgvDepartamento.AllowUserToDeleteRows = False
        Me.dgvDepartamento.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDepartamento.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDepartamento.BackgroundColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvDepartamento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDepartamento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_dep, Me.nom_dep, Me.ide_pais})
        Me.dgvDepartamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDepartamento.Location = New System.Drawing.Point(0, 0)
        Me.dgvDepartamento.Name = "dgvDepartamento"
        Me.dgvDepartamento.ReadOnly = True
        Me.dgvDepartamento.Size = New System.Drawing.Size(292, 273)
        Me.dgvDepartamento.TabIndex = 0
        '
        'cod_dep
        '
        Me.cod_dep.DataPropertyName = "cod_dep"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cod_dep.DefaultCellStyle = DataGridViewCellStyle2
        Me.cod_dep.HeaderText = "Código"
        Me.cod_dep.MinimumWidth = 2
        Me.cod_dep.Name = "cod_dep"
        Me.cod_dep.ReadOnly = True
        '
        'nom_dep
        '
        Me.nom_dep.DataPropertyName = "nom_dep"
        Me.nom_dep.HeaderText = "Departamento"
        Me.nom_dep.MinimumWidth = 2
        Me.nom_dep.Name = "nom_dep"
        Me.nom_dep.ReadOnly = True
        Me.nom_dep.Width = 500
        '
        'ide_pais
        '
        Me.ide_pais.DataPropertyName = "ide_pais"
        Me.ide_pais.HeaderText = "Pais"
        Me.ide_pais.Name = "ide_pais"
        Me.ide_pais.ReadOnly = True
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(292, 24)
        Me.MainMenu1.TabIndex = 15
        Me.MainMenu1.Visible = False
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
        'frmDepartamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.dgvDepartamento)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDepartamento"
        Me.Text = "Departamentos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgvDepartamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvDepartamento As System.Windows.Forms.DataGridView
    Public WithEvents MainMenu1 As MenuStrip
    Private WithEvents tsmRegistro As ToolStripMenuItem
    Friend WithEvents tsmNuevo As ToolStripMenuItem
    Public WithEvents tsmSep2 As ToolStripSeparator
    Public WithEvents tsmModificar As ToolStripMenuItem
    Public WithEvents tsmEliminar As ToolStripMenuItem
    Public WithEvents tsmSep4 As ToolStripSeparator
    Public WithEvents tsmImprimir As ToolStripMenuItem
    Public WithEvents tsmSep5 As ToolStripSeparator
    Friend WithEvents tsmRefrescar As ToolStripMenuItem
    Friend WithEvents tsmSep6 As ToolStripSeparator
    Public WithEvents tsmSalir As ToolStripMenuItem
    Friend WithEvents cod_dep As DataGridViewTextBoxColumn
    Friend WithEvents nom_dep As DataGridViewTextBoxColumn
    Friend WithEvents ide_pais As DataGridViewTextBoxColumn
End Class
