<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDescuento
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.dgvDescuento = New System.Windows.Forms.DataGridView
        Me.ide_descuento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.año_descuento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_descuento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_cuenta_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_cuenta_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvDescuento, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'dgvDescuento
        '
        Me.dgvDescuento.AllowUserToAddRows = False
        Me.dgvDescuento.AllowUserToDeleteRows = False
        Me.dgvDescuento.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDescuento.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDescuento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDescuento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_descuento, Me.año_descuento, Me.nom_descuento, Me.cod_cuenta_egreso, Me.nom_cuenta_egreso})
        Me.dgvDescuento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDescuento.Location = New System.Drawing.Point(0, 24)
        Me.dgvDescuento.Name = "dgvDescuento"
        Me.dgvDescuento.ReadOnly = True
        Me.dgvDescuento.RowTemplate.Height = 18
        Me.dgvDescuento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDescuento.Size = New System.Drawing.Size(748, 401)
        Me.dgvDescuento.TabIndex = 12
        '
        'ide_descuento
        '
        Me.ide_descuento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ide_descuento.DataPropertyName = "ide_descuento"
        Me.ide_descuento.HeaderText = "Ide"
        Me.ide_descuento.Name = "ide_descuento"
        Me.ide_descuento.ReadOnly = True
        Me.ide_descuento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_descuento.Width = 50
        '
        'año_descuento
        '
        Me.año_descuento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.año_descuento.DataPropertyName = "año_descuento"
        Me.año_descuento.HeaderText = "Año"
        Me.año_descuento.Name = "año_descuento"
        Me.año_descuento.ReadOnly = True
        Me.año_descuento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.año_descuento.Width = 50
        '
        'nom_descuento
        '
        Me.nom_descuento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.nom_descuento.DataPropertyName = "nom_descuento"
        Me.nom_descuento.HeaderText = "Descuento"
        Me.nom_descuento.Name = "nom_descuento"
        Me.nom_descuento.ReadOnly = True
        Me.nom_descuento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_descuento.Width = 300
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
        Me.nom_cuenta_egreso.Width = 250
        '
        'frmDescuento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 425)
        Me.Controls.Add(Me.dgvDescuento)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmDescuento"
        Me.Text = "Descuentos"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvDescuento, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents dgvDescuento As System.Windows.Forms.DataGridView
    Friend WithEvents ide_descuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents año_descuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_descuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_egreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_egreso As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
