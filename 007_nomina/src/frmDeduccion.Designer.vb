<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeduccion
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
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvDeduccion = New System.Windows.Forms.DataGridView()
        Me.ide_deduccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.año_deduccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_deduccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_deduccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_deduccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta_egreso_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta_egreso_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvDeduccion, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep1, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep4, Me.tsmSalir})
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
        'tsmSep4
        '
        Me.tsmSep4.Name = "tsmSep4"
        Me.tsmSep4.Size = New System.Drawing.Size(167, 6)
        Me.tsmSep4.Visible = False
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'dgvDeduccion
        '
        Me.dgvDeduccion.AllowUserToAddRows = False
        Me.dgvDeduccion.AllowUserToDeleteRows = False
        Me.dgvDeduccion.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDeduccion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDeduccion.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvDeduccion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDeduccion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_deduccion, Me.año_deduccion, Me.nom_deduccion, Me.val_deduccion, Me.por_deduccion, Me.cod_cuenta_egreso, Me.nom_cuenta_egreso, Me.cod_cuenta_egreso_niif, Me.nom_cuenta_egreso_niif})
        Me.dgvDeduccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDeduccion.Location = New System.Drawing.Point(0, 0)
        Me.dgvDeduccion.Name = "dgvDeduccion"
        Me.dgvDeduccion.ReadOnly = True
        Me.dgvDeduccion.RowTemplate.Height = 18
        Me.dgvDeduccion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDeduccion.Size = New System.Drawing.Size(748, 425)
        Me.dgvDeduccion.TabIndex = 12
        '
        'ide_deduccion
        '
        Me.ide_deduccion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ide_deduccion.DataPropertyName = "ide_deduccion"
        Me.ide_deduccion.HeaderText = "Ide"
        Me.ide_deduccion.Name = "ide_deduccion"
        Me.ide_deduccion.ReadOnly = True
        Me.ide_deduccion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_deduccion.Width = 50
        '
        'año_deduccion
        '
        Me.año_deduccion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.año_deduccion.DataPropertyName = "año_deduccion"
        Me.año_deduccion.HeaderText = "Año"
        Me.año_deduccion.Name = "año_deduccion"
        Me.año_deduccion.ReadOnly = True
        Me.año_deduccion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.año_deduccion.Width = 50
        '
        'nom_deduccion
        '
        Me.nom_deduccion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.nom_deduccion.DataPropertyName = "nom_deduccion"
        Me.nom_deduccion.HeaderText = "Deducción"
        Me.nom_deduccion.Name = "nom_deduccion"
        Me.nom_deduccion.ReadOnly = True
        Me.nom_deduccion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_deduccion.Width = 200
        '
        'val_deduccion
        '
        Me.val_deduccion.DataPropertyName = "val_deduccion"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.val_deduccion.DefaultCellStyle = DataGridViewCellStyle2
        Me.val_deduccion.HeaderText = "Valor"
        Me.val_deduccion.Name = "val_deduccion"
        Me.val_deduccion.ReadOnly = True
        '
        'por_deduccion
        '
        Me.por_deduccion.DataPropertyName = "por_deduccion"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N4"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.por_deduccion.DefaultCellStyle = DataGridViewCellStyle3
        Me.por_deduccion.HeaderText = "Porcentaje"
        Me.por_deduccion.Name = "por_deduccion"
        Me.por_deduccion.ReadOnly = True
        Me.por_deduccion.Width = 70
        '
        'cod_cuenta_egreso
        '
        Me.cod_cuenta_egreso.DataPropertyName = "cod_cuenta_egreso"
        Me.cod_cuenta_egreso.HeaderText = "Cód. Cuenta"
        Me.cod_cuenta_egreso.Name = "cod_cuenta_egreso"
        Me.cod_cuenta_egreso.ReadOnly = True
        '
        'nom_cuenta_egreso
        '
        Me.nom_cuenta_egreso.DataPropertyName = "nom_cuenta_egreso"
        Me.nom_cuenta_egreso.HeaderText = "Cuenta Egreso"
        Me.nom_cuenta_egreso.Name = "nom_cuenta_egreso"
        Me.nom_cuenta_egreso.ReadOnly = True
        Me.nom_cuenta_egreso.Width = 200
        '
        'cod_cuenta_egreso_niif
        '
        Me.cod_cuenta_egreso_niif.DataPropertyName = "cod_cuenta_egreso_niif"
        Me.cod_cuenta_egreso_niif.HeaderText = "Codigo cuenta NIIF"
        Me.cod_cuenta_egreso_niif.Name = "cod_cuenta_egreso_niif"
        Me.cod_cuenta_egreso_niif.ReadOnly = True
        '
        'nom_cuenta_egreso_niif
        '
        Me.nom_cuenta_egreso_niif.DataPropertyName = "nom_cuenta_egreso_niif"
        Me.nom_cuenta_egreso_niif.HeaderText = "Cuenta NIIF"
        Me.nom_cuenta_egreso_niif.Name = "nom_cuenta_egreso_niif"
        Me.nom_cuenta_egreso_niif.ReadOnly = True
        '
        'frmDeduccion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 425)
        Me.Controls.Add(Me.dgvDeduccion)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmDeduccion"
        Me.Text = "Deducciones"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvDeduccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvDeduccion As System.Windows.Forms.DataGridView
    Friend WithEvents ide_deduccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents año_deduccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_deduccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_deduccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_deduccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_egreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_egreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_egreso_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_egreso_niif As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
