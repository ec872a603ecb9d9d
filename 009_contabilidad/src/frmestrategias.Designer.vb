<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmestrategias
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvDepartamento = New System.Windows.Forms.DataGridView()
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
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_estrategias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_estrategias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.det_estrategias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tactica1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tactica2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tactica3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tactica4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tactica5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.dgvDepartamento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDepartamento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_estrategias, Me.nom_estrategias, Me.det_estrategias, Me.nom_tactica1, Me.nom_tactica2, Me.nom_tactica3, Me.nom_tactica4, Me.nom_tactica5})
        Me.dgvDepartamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDepartamento.Location = New System.Drawing.Point(0, 0)
        Me.dgvDepartamento.Name = "dgvDepartamento"
        Me.dgvDepartamento.ReadOnly = True
        Me.dgvDepartamento.Size = New System.Drawing.Size(292, 273)
        Me.dgvDepartamento.TabIndex = 0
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
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cod_entidad"
        Me.DataGridViewTextBoxColumn1.HeaderText = "codigo"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "mision"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn2.FillWeight = 200.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Mision"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 300
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "vision"
        Me.DataGridViewTextBoxColumn3.FillWeight = 200.0!
        Me.DataGridViewTextBoxColumn3.HeaderText = "Vision"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 300
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "valores"
        Me.DataGridViewTextBoxColumn4.FillWeight = 200.0!
        Me.DataGridViewTextBoxColumn4.HeaderText = "Valores"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 20
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 400
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "nom_tactica2"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Tactica2"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "nom_tactica3"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Tactica3"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "nom_tactica4"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Tactica4"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "nom_tactica5"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Tactica5"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'cod_estrategias
        '
        Me.cod_estrategias.DataPropertyName = "cod_estrategias"
        Me.cod_estrategias.HeaderText = "codigo"
        Me.cod_estrategias.Name = "cod_estrategias"
        Me.cod_estrategias.ReadOnly = True
        '
        'nom_estrategias
        '
        Me.nom_estrategias.DataPropertyName = "nom_estrategias"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nom_estrategias.DefaultCellStyle = DataGridViewCellStyle3
        Me.nom_estrategias.FillWeight = 200.0!
        Me.nom_estrategias.HeaderText = "Nombre"
        Me.nom_estrategias.MinimumWidth = 2
        Me.nom_estrategias.Name = "nom_estrategias"
        Me.nom_estrategias.ReadOnly = True
        Me.nom_estrategias.Width = 300
        '
        'det_estrategias
        '
        Me.det_estrategias.DataPropertyName = "det_estrategias"
        Me.det_estrategias.FillWeight = 200.0!
        Me.det_estrategias.HeaderText = "Descripcion"
        Me.det_estrategias.MinimumWidth = 2
        Me.det_estrategias.Name = "det_estrategias"
        Me.det_estrategias.ReadOnly = True
        Me.det_estrategias.Width = 300
        '
        'nom_tactica1
        '
        Me.nom_tactica1.DataPropertyName = "nom_tactica1"
        Me.nom_tactica1.FillWeight = 200.0!
        Me.nom_tactica1.HeaderText = "Tactica1"
        Me.nom_tactica1.MinimumWidth = 20
        Me.nom_tactica1.Name = "nom_tactica1"
        Me.nom_tactica1.ReadOnly = True
        Me.nom_tactica1.Width = 400
        '
        'nom_tactica2
        '
        Me.nom_tactica2.DataPropertyName = "nom_tactica2"
        Me.nom_tactica2.HeaderText = "Tactica2"
        Me.nom_tactica2.Name = "nom_tactica2"
        Me.nom_tactica2.ReadOnly = True
        '
        'nom_tactica3
        '
        Me.nom_tactica3.DataPropertyName = "nom_tactica3"
        Me.nom_tactica3.HeaderText = "Tactica3"
        Me.nom_tactica3.Name = "nom_tactica3"
        Me.nom_tactica3.ReadOnly = True
        '
        'nom_tactica4
        '
        Me.nom_tactica4.DataPropertyName = "nom_tactica4"
        Me.nom_tactica4.HeaderText = "Tactica4"
        Me.nom_tactica4.Name = "nom_tactica4"
        Me.nom_tactica4.ReadOnly = True
        '
        'nom_tactica5
        '
        Me.nom_tactica5.DataPropertyName = "nom_tactica5"
        Me.nom_tactica5.HeaderText = "Tactica5"
        Me.nom_tactica5.Name = "nom_tactica5"
        Me.nom_tactica5.ReadOnly = True
        '
        'frmestrategias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.dgvDepartamento)
        Me.Name = "frmestrategias"
        Me.Text = "Mision Vision Valores"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgvDepartamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvDepartamento As System.Windows.Forms.DataGridView
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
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
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_estrategias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_estrategias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents det_estrategias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_tactica1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_tactica2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_tactica3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_tactica4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_tactica5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
