<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIncentivo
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIncentivo))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvIncentivo = New System.Windows.Forms.DataGridView()
        Me.ide_incentivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.año_incentivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_incentivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_incentivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_incentivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sal_desde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sal_hasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta_debito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta_debito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta_credito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta_credito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvIncentivo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'dgvIncentivo
        '
        Me.dgvIncentivo.AllowUserToAddRows = False
        Me.dgvIncentivo.AllowUserToDeleteRows = False
        Me.dgvIncentivo.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvIncentivo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvIncentivo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvIncentivo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_incentivo, Me.año_incentivo, Me.nom_incentivo, Me.val_incentivo, Me.por_incentivo, Me.sal_desde, Me.sal_hasta, Me.cod_cuenta_presupuesto, Me.nom_cuenta_presupuesto, Me.cod_cuenta_debito_causacion, Me.nom_cuenta_debito_causacion, Me.cod_cuenta_credito_causacion, Me.nom_cuenta_credito_causacion})
        Me.dgvIncentivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvIncentivo.Location = New System.Drawing.Point(0, 24)
        Me.dgvIncentivo.Name = "dgvIncentivo"
        Me.dgvIncentivo.ReadOnly = True
        Me.dgvIncentivo.RowTemplate.Height = 18
        Me.dgvIncentivo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvIncentivo.Size = New System.Drawing.Size(748, 401)
        Me.dgvIncentivo.TabIndex = 12
        '
        'ide_incentivo
        '
        Me.ide_incentivo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ide_incentivo.DataPropertyName = "ide_incentivo"
        Me.ide_incentivo.HeaderText = "Ide"
        Me.ide_incentivo.Name = "ide_incentivo"
        Me.ide_incentivo.ReadOnly = True
        Me.ide_incentivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_incentivo.Width = 50
        '
        'año_incentivo
        '
        Me.año_incentivo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.año_incentivo.DataPropertyName = "año_incentivo"
        Me.año_incentivo.HeaderText = "Año"
        Me.año_incentivo.Name = "año_incentivo"
        Me.año_incentivo.ReadOnly = True
        Me.año_incentivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.año_incentivo.Width = 50
        '
        'nom_incentivo
        '
        Me.nom_incentivo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.nom_incentivo.DataPropertyName = "nom_incentivo"
        Me.nom_incentivo.HeaderText = "Incentivo"
        Me.nom_incentivo.Name = "nom_incentivo"
        Me.nom_incentivo.ReadOnly = True
        Me.nom_incentivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_incentivo.Width = 200
        '
        'val_incentivo
        '
        Me.val_incentivo.DataPropertyName = "val_incentivo"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.val_incentivo.DefaultCellStyle = DataGridViewCellStyle2
        Me.val_incentivo.HeaderText = "Valor"
        Me.val_incentivo.Name = "val_incentivo"
        Me.val_incentivo.ReadOnly = True
        '
        'por_incentivo
        '
        Me.por_incentivo.DataPropertyName = "por_incentivo"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N4"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.por_incentivo.DefaultCellStyle = DataGridViewCellStyle3
        Me.por_incentivo.HeaderText = "Porcentaje"
        Me.por_incentivo.Name = "por_incentivo"
        Me.por_incentivo.ReadOnly = True
        Me.por_incentivo.Width = 70
        '
        'sal_desde
        '
        Me.sal_desde.DataPropertyName = "sal_desde"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.sal_desde.DefaultCellStyle = DataGridViewCellStyle4
        Me.sal_desde.HeaderText = "Salario Desde"
        Me.sal_desde.Name = "sal_desde"
        Me.sal_desde.ReadOnly = True
        '
        'sal_hasta
        '
        Me.sal_hasta.DataPropertyName = "sal_hasta"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.sal_hasta.DefaultCellStyle = DataGridViewCellStyle5
        Me.sal_hasta.HeaderText = "Salario Hasta"
        Me.sal_hasta.Name = "sal_hasta"
        Me.sal_hasta.ReadOnly = True
        '
        'cod_cuenta_presupuesto
        '
        Me.cod_cuenta_presupuesto.DataPropertyName = "cod_cuenta_presupuesto"
        Me.cod_cuenta_presupuesto.HeaderText = "Cód. Presupuesto"
        Me.cod_cuenta_presupuesto.Name = "cod_cuenta_presupuesto"
        Me.cod_cuenta_presupuesto.ReadOnly = True
        '
        'nom_cuenta_presupuesto
        '
        Me.nom_cuenta_presupuesto.DataPropertyName = "nom_cuenta_presupuesto"
        Me.nom_cuenta_presupuesto.HeaderText = "Cuenta Presupuesto"
        Me.nom_cuenta_presupuesto.Name = "nom_cuenta_presupuesto"
        Me.nom_cuenta_presupuesto.ReadOnly = True
        Me.nom_cuenta_presupuesto.Width = 200
        '
        'cod_cuenta_debito_causacion
        '
        Me.cod_cuenta_debito_causacion.DataPropertyName = "cod_cuenta_debito_causacion"
        Me.cod_cuenta_debito_causacion.HeaderText = "Cód. débito Causación"
        Me.cod_cuenta_debito_causacion.Name = "cod_cuenta_debito_causacion"
        Me.cod_cuenta_debito_causacion.ReadOnly = True
        '
        'nom_cuenta_debito_causacion
        '
        Me.nom_cuenta_debito_causacion.DataPropertyName = "nom_cuenta_debito_causacion"
        Me.nom_cuenta_debito_causacion.HeaderText = "Cuenta débito Causación"
        Me.nom_cuenta_debito_causacion.Name = "nom_cuenta_debito_causacion"
        Me.nom_cuenta_debito_causacion.ReadOnly = True
        Me.nom_cuenta_debito_causacion.Width = 200
        '
        'cod_cuenta_credito_causacion
        '
        Me.cod_cuenta_credito_causacion.DataPropertyName = "cod_cuenta_credito_causacion"
        Me.cod_cuenta_credito_causacion.HeaderText = "Cód. crédito Causación"
        Me.cod_cuenta_credito_causacion.Name = "cod_cuenta_credito_causacion"
        Me.cod_cuenta_credito_causacion.ReadOnly = True
        '
        'nom_cuenta_credito_causacion
        '
        Me.nom_cuenta_credito_causacion.DataPropertyName = "nom_cuenta_credito_causacion"
        Me.nom_cuenta_credito_causacion.HeaderText = "Cuenta crédito Causación"
        Me.nom_cuenta_credito_causacion.Name = "nom_cuenta_credito_causacion"
        Me.nom_cuenta_credito_causacion.ReadOnly = True
        Me.nom_cuenta_credito_causacion.Width = 200
        '
        'frmIncentivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 425)
        Me.Controls.Add(Me.dgvIncentivo)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmIncentivo"
        Me.Text = "Incentivos"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvIncentivo, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents dgvIncentivo As System.Windows.Forms.DataGridView
    Friend WithEvents ide_incentivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents año_incentivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_incentivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_incentivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_incentivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sal_desde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sal_hasta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_presupuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_presupuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_debito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_debito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_credito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_credito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
