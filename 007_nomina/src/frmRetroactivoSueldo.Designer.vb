<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRetroactivoSueldo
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvRetroactivo = New System.Windows.Forms.DataGridView()
        Me.ide_retroactivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.año_retroactivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_retroactivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_retroactivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_retroactivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sal_desde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sal_hasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta_debito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta_debito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta_credito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta_credito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvRetroactivo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'dgvRetroactivo
        '
        Me.dgvRetroactivo.AllowUserToAddRows = False
        Me.dgvRetroactivo.AllowUserToDeleteRows = False
        Me.dgvRetroactivo.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        Me.dgvRetroactivo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvRetroactivo.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvRetroactivo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRetroactivo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_retroactivo, Me.año_retroactivo, Me.nom_retroactivo, Me.val_retroactivo, Me.por_retroactivo, Me.sal_desde, Me.sal_hasta, Me.cod_cuenta_presupuesto, Me.nom_cuenta_presupuesto, Me.cod_cuenta_debito_causacion, Me.nom_cuenta_debito_causacion, Me.cod_cuenta_credito_causacion, Me.nom_cuenta_credito_causacion})
        Me.dgvRetroactivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRetroactivo.Location = New System.Drawing.Point(0, 0)
        Me.dgvRetroactivo.Name = "dgvRetroactivo"
        Me.dgvRetroactivo.ReadOnly = True
        Me.dgvRetroactivo.RowTemplate.Height = 18
        Me.dgvRetroactivo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRetroactivo.Size = New System.Drawing.Size(748, 425)
        Me.dgvRetroactivo.TabIndex = 12
        '
        'ide_retroactivo
        '
        Me.ide_retroactivo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ide_retroactivo.DataPropertyName = "ide_retroactivo"
        Me.ide_retroactivo.HeaderText = "Ide"
        Me.ide_retroactivo.Name = "ide_retroactivo"
        Me.ide_retroactivo.ReadOnly = True
        Me.ide_retroactivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_retroactivo.Width = 50
        '
        'año_retroactivo
        '
        Me.año_retroactivo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.año_retroactivo.DataPropertyName = "año_retroactivo"
        Me.año_retroactivo.HeaderText = "Año"
        Me.año_retroactivo.Name = "año_retroactivo"
        Me.año_retroactivo.ReadOnly = True
        Me.año_retroactivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.año_retroactivo.Width = 50
        '
        'nom_retroactivo
        '
        Me.nom_retroactivo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.nom_retroactivo.DataPropertyName = "nom_retroactivo"
        Me.nom_retroactivo.HeaderText = "Retroactivo"
        Me.nom_retroactivo.Name = "nom_retroactivo"
        Me.nom_retroactivo.ReadOnly = True
        Me.nom_retroactivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_retroactivo.Width = 200
        '
        'val_retroactivo
        '
        Me.val_retroactivo.DataPropertyName = "val_retroactivo"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N0"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.val_retroactivo.DefaultCellStyle = DataGridViewCellStyle12
        Me.val_retroactivo.HeaderText = "Valor"
        Me.val_retroactivo.Name = "val_retroactivo"
        Me.val_retroactivo.ReadOnly = True
        '
        'por_retroactivo
        '
        Me.por_retroactivo.DataPropertyName = "por_retroactivo"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N4"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.por_retroactivo.DefaultCellStyle = DataGridViewCellStyle13
        Me.por_retroactivo.HeaderText = "Porcentaje"
        Me.por_retroactivo.Name = "por_retroactivo"
        Me.por_retroactivo.ReadOnly = True
        Me.por_retroactivo.Width = 70
        '
        'sal_desde
        '
        Me.sal_desde.DataPropertyName = "sal_desde"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N0"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.sal_desde.DefaultCellStyle = DataGridViewCellStyle14
        Me.sal_desde.HeaderText = "Salario desde"
        Me.sal_desde.Name = "sal_desde"
        Me.sal_desde.ReadOnly = True
        '
        'sal_hasta
        '
        Me.sal_hasta.DataPropertyName = "sal_hasta"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N0"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.sal_hasta.DefaultCellStyle = DataGridViewCellStyle15
        Me.sal_hasta.HeaderText = "Salario hasta"
        Me.sal_hasta.Name = "sal_hasta"
        Me.sal_hasta.ReadOnly = True
        '
        'cod_cuenta_presupuesto
        '
        Me.cod_cuenta_presupuesto.DataPropertyName = "cod_cuenta_presupuesto"
        Me.cod_cuenta_presupuesto.HeaderText = "Cód. presupuesto"
        Me.cod_cuenta_presupuesto.Name = "cod_cuenta_presupuesto"
        Me.cod_cuenta_presupuesto.ReadOnly = True
        '
        'nom_cuenta_presupuesto
        '
        Me.nom_cuenta_presupuesto.DataPropertyName = "nom_cuenta_presupuesto"
        Me.nom_cuenta_presupuesto.HeaderText = "Cuenta presupuesto"
        Me.nom_cuenta_presupuesto.Name = "nom_cuenta_presupuesto"
        Me.nom_cuenta_presupuesto.ReadOnly = True
        Me.nom_cuenta_presupuesto.Width = 200
        '
        'cod_cuenta_debito_causacion
        '
        Me.cod_cuenta_debito_causacion.DataPropertyName = "cod_cuenta_debito_causacion"
        Me.cod_cuenta_debito_causacion.HeaderText = "Cód. débito causación"
        Me.cod_cuenta_debito_causacion.Name = "cod_cuenta_debito_causacion"
        Me.cod_cuenta_debito_causacion.ReadOnly = True
        '
        'nom_cuenta_debito_causacion
        '
        Me.nom_cuenta_debito_causacion.DataPropertyName = "nom_cuenta_debito_causacion"
        Me.nom_cuenta_debito_causacion.HeaderText = "Cuenta débito causación"
        Me.nom_cuenta_debito_causacion.Name = "nom_cuenta_debito_causacion"
        Me.nom_cuenta_debito_causacion.ReadOnly = True
        Me.nom_cuenta_debito_causacion.Width = 200
        '
        'cod_cuenta_credito_causacion
        '
        Me.cod_cuenta_credito_causacion.DataPropertyName = "cod_cuenta_credito_causacion"
        Me.cod_cuenta_credito_causacion.HeaderText = "Cód. crédito causación"
        Me.cod_cuenta_credito_causacion.Name = "cod_cuenta_credito_causacion"
        Me.cod_cuenta_credito_causacion.ReadOnly = True
        '
        'nom_cuenta_credito_causacion
        '
        Me.nom_cuenta_credito_causacion.DataPropertyName = "nom_cuenta_credito_causacion"
        Me.nom_cuenta_credito_causacion.HeaderText = "Cuenta crédito causación"
        Me.nom_cuenta_credito_causacion.Name = "nom_cuenta_credito_causacion"
        Me.nom_cuenta_credito_causacion.ReadOnly = True
        Me.nom_cuenta_credito_causacion.Width = 200
        '
        'frmRetroactivoSueldo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 425)
        Me.Controls.Add(Me.dgvRetroactivo)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmRetroactivoSueldo"
        Me.Text = "Retroactivo Sueldo"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvRetroactivo, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents dgvRetroactivo As System.Windows.Forms.DataGridView
    Friend WithEvents ide_retroactivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents año_retroactivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_retroactivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_retroactivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_retroactivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sal_desde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sal_hasta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_presupuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_presupuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_debito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_debito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_credito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_credito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
