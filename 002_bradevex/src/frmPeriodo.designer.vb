<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPeriodo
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
        Dim dataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim cellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.per_desde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.per_hasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mes_periodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_seccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_seccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.per_cerrado = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        dataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPeriodo.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle13
        Me.dgvPeriodo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPeriodo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_periodo, Me.per_desde, Me.per_hasta, Me.mes_periodo, Me.ide_seccion, Me.nom_seccion, Me.per_cerrado})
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
        Me.ide_periodo.DataPropertyName = "ide_periodo"
        Me.ide_periodo.HeaderText = "Ide"
        Me.ide_periodo.Name = "ide_periodo"
        Me.ide_periodo.ReadOnly = True
        Me.ide_periodo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'per_desde
        '
        Me.per_desde.DataPropertyName = "per_desde"
        dataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dataGridViewCellStyle14.Format = "dd - MMM - yyyy"
        dataGridViewCellStyle14.NullValue = Nothing
        Me.per_desde.DefaultCellStyle = dataGridViewCellStyle14
        Me.per_desde.HeaderText = "Desde"
        Me.per_desde.Name = "per_desde"
        Me.per_desde.ReadOnly = True
        Me.per_desde.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.per_desde.Width = 120
        '
        'per_hasta
        '
        Me.per_hasta.DataPropertyName = "per_hasta"
        dataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dataGridViewCellStyle15.Format = "dd - MMM - yyyy"
        dataGridViewCellStyle15.NullValue = Nothing
        Me.per_hasta.DefaultCellStyle = dataGridViewCellStyle15
        Me.per_hasta.HeaderText = "Hasta"
        Me.per_hasta.Name = "per_hasta"
        Me.per_hasta.ReadOnly = True
        Me.per_hasta.Width = 120
        '
        'mes_periodo
        '
        Me.mes_periodo.DataPropertyName = "mes_periodo"
        Me.mes_periodo.HeaderText = "Mes"
        Me.mes_periodo.Name = "mes_periodo"
        Me.mes_periodo.ReadOnly = True
        Me.mes_periodo.Width = 120
        '
        'ide_seccion
        '
        Me.ide_seccion.DataPropertyName = "ide_seccion"
        Me.ide_seccion.HeaderText = "ide_seccion"
        Me.ide_seccion.Name = "ide_seccion"
        Me.ide_seccion.ReadOnly = True
        Me.ide_seccion.Visible = False
        '
        'nom_seccion
        '
        Me.nom_seccion.DataPropertyName = "nom_seccion"
        Me.nom_seccion.HeaderText = "Sección"
        Me.nom_seccion.Name = "nom_seccion"
        Me.nom_seccion.ReadOnly = True
        Me.nom_seccion.Width = 300
        '
        'per_cerrado
        '
        Me.per_cerrado.DataPropertyName = "periodo_cerrado"
        cellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        cellStyle.BackColor = System.Drawing.Color.White
        cellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cellStyle.ForeColor = System.Drawing.Color.Red
        Me.per_cerrado.DefaultCellStyle = cellStyle
        Me.per_cerrado.HeaderText = "Cerrado"
        Me.per_cerrado.Name = "per_cerrado"
        Me.per_cerrado.ReadOnly = True
        Me.per_cerrado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmPeriodo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 425)
        Me.Controls.Add(Me.dgvPeriodo)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmPeriodo"
        Me.Text = "Periodo de liquidación de pago"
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
    Friend WithEvents per_desde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents per_hasta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mes_periodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_seccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_seccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents per_cerrado As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
