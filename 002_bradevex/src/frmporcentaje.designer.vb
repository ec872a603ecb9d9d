<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmporcentaje
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvPeriodo = New System.Windows.Forms.DataGridView()
        Me.ide_periodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.año_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_salud_empleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_salud_empleador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_pension_empleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_pension_empleador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_fondo_solidaridad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_cesantias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_cesantias_intereces = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_primaservicios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(748, 24)
        Me.MainMenu1.TabIndex = 11
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep1, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmSalir})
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
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'dgvPeriodo
        '
        Me.dgvPeriodo.AllowUserToAddRows = False
        Me.dgvPeriodo.AllowUserToDeleteRows = False
        Me.dgvPeriodo.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPeriodo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvPeriodo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPeriodo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_periodo, Me.año_porcentaje, Me.por_salud_empleado, Me.por_salud_empleador, Me.por_pension_empleado, Me.por_pension_empleador, Me.por_fondo_solidaridad, Me.por_cesantias, Me.por_cesantias_intereces, Me.por_primaservicios})
        Me.dgvPeriodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPeriodo.Location = New System.Drawing.Point(0, 0)
        Me.dgvPeriodo.Name = "dgvPeriodo"
        Me.dgvPeriodo.ReadOnly = True
        Me.dgvPeriodo.RowTemplate.Height = 18
        Me.dgvPeriodo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPeriodo.Size = New System.Drawing.Size(748, 425)
        Me.dgvPeriodo.TabIndex = 12
        '
        'ide_periodo
        '
        Me.ide_periodo.DataPropertyName = "ide_porcentaje"
        Me.ide_periodo.FillWeight = 50.0!
        Me.ide_periodo.HeaderText = "Ide"
        Me.ide_periodo.Name = "ide_periodo"
        Me.ide_periodo.ReadOnly = True
        Me.ide_periodo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_periodo.Width = 50
        '
        'año_porcentaje
        '
        Me.año_porcentaje.DataPropertyName = "año_porcentaje"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = ""
        DataGridViewCellStyle9.NullValue = Nothing
        Me.año_porcentaje.DefaultCellStyle = DataGridViewCellStyle9
        Me.año_porcentaje.FillWeight = 50.0!
        Me.año_porcentaje.HeaderText = "Año"
        Me.año_porcentaje.Name = "año_porcentaje"
        Me.año_porcentaje.ReadOnly = True
        Me.año_porcentaje.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.año_porcentaje.Width = 50
        '
        'por_salud_empleado
        '
        Me.por_salud_empleado.DataPropertyName = "por_salud_empleado"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.NullValue = Nothing
        Me.por_salud_empleado.DefaultCellStyle = DataGridViewCellStyle10
        Me.por_salud_empleado.HeaderText = "por_salud_empleado"
        Me.por_salud_empleado.Name = "por_salud_empleado"
        Me.por_salud_empleado.ReadOnly = True
        Me.por_salud_empleado.Width = 120
        '
        'por_salud_empleador
        '
        Me.por_salud_empleador.DataPropertyName = "por_salud_empleador"
        Me.por_salud_empleador.HeaderText = "por_salud_empleador"
        Me.por_salud_empleador.Name = "por_salud_empleador"
        Me.por_salud_empleador.ReadOnly = True
        Me.por_salud_empleador.Width = 120
        '
        'por_pension_empleado
        '
        Me.por_pension_empleado.DataPropertyName = "por_pension_empleado"
        Me.por_pension_empleado.HeaderText = "por_pension_empleado"
        Me.por_pension_empleado.Name = "por_pension_empleado"
        Me.por_pension_empleado.ReadOnly = True
        Me.por_pension_empleado.Visible = False
        '
        'por_pension_empleador
        '
        Me.por_pension_empleador.DataPropertyName = "por_pension_empleador"
        Me.por_pension_empleador.HeaderText = "por_pension_empleador"
        Me.por_pension_empleador.Name = "por_pension_empleador"
        Me.por_pension_empleador.ReadOnly = True
        Me.por_pension_empleador.Width = 150
        '
        'por_fondo_solidaridad
        '
        Me.por_fondo_solidaridad.DataPropertyName = "por_fondo_solidaridad"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Red
        Me.por_fondo_solidaridad.DefaultCellStyle = DataGridViewCellStyle11
        Me.por_fondo_solidaridad.HeaderText = "por_fondo_solidaridad"
        Me.por_fondo_solidaridad.Name = "por_fondo_solidaridad"
        Me.por_fondo_solidaridad.ReadOnly = True
        Me.por_fondo_solidaridad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'por_cesantias
        '
        Me.por_cesantias.DataPropertyName = "por_cesantias"
        Me.por_cesantias.HeaderText = "por_cesantias"
        Me.por_cesantias.Name = "por_cesantias"
        Me.por_cesantias.ReadOnly = True
        '
        'por_cesantias_intereces
        '
        Me.por_cesantias_intereces.DataPropertyName = "por_cesantias_intereces"
        Me.por_cesantias_intereces.FillWeight = 150.0!
        Me.por_cesantias_intereces.HeaderText = "por_cesantias_intereces"
        Me.por_cesantias_intereces.Name = "por_cesantias_intereces"
        Me.por_cesantias_intereces.ReadOnly = True
        Me.por_cesantias_intereces.Width = 150
        '
        'por_primaservicios
        '
        Me.por_primaservicios.DataPropertyName = "por_primaservicios"
        Me.por_primaservicios.HeaderText = "por_primaservicios"
        Me.por_primaservicios.Name = "por_primaservicios"
        Me.por_primaservicios.ReadOnly = True
        '
        'frmporcentaje
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 425)
        Me.Controls.Add(Me.dgvPeriodo)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmporcentaje"
        Me.Text = "Porcentaje de aportes"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvPeriodo As System.Windows.Forms.DataGridView
    Friend WithEvents ide_periodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents año_porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_salud_empleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_salud_empleador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_pension_empleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_pension_empleador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_fondo_solidaridad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_cesantias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_cesantias_intereces As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_primaservicios As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
