Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmañotrabajo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmañotrabajo))
        Me.dgvano = New System.Windows.Forms.DataGridView()
        Me.ide_salario_minimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.año_salario_minimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_salario_minimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        CType(Me.dgvano, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvano
        '
        Me.dgvano.AllowUserToAddRows = False
        Me.dgvano.AllowUserToDeleteRows = False
        Me.dgvano.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvano.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvano.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvano.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvano.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_salario_minimo, Me.año_salario_minimo, Me.val_salario_minimo})
        Me.dgvano.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvano.Location = New System.Drawing.Point(0, 0)
        Me.dgvano.Name = "dgvano"
        Me.dgvano.ReadOnly = True
        Me.dgvano.RowTemplate.Height = 18
        Me.dgvano.Size = New System.Drawing.Size(612, 340)
        Me.dgvano.TabIndex = 0
        '
        'ide_salario_minimo
        '
        Me.ide_salario_minimo.DataPropertyName = "ide_año"
        Me.ide_salario_minimo.HeaderText = "Código"
        Me.ide_salario_minimo.Name = "ide_salario_minimo"
        Me.ide_salario_minimo.ReadOnly = True
        '
        'año_salario_minimo
        '
        Me.año_salario_minimo.DataPropertyName = "nom_año"
        Me.año_salario_minimo.HeaderText = "AÑO"
        Me.año_salario_minimo.Name = "año_salario_minimo"
        Me.año_salario_minimo.ReadOnly = True
        '
        'val_salario_minimo
        '
        Me.val_salario_minimo.DataPropertyName = "val_salario_minimo"
        Me.val_salario_minimo.HeaderText = "Valor"
        Me.val_salario_minimo.Name = "val_salario_minimo"
        Me.val_salario_minimo.ReadOnly = True
        Me.val_salario_minimo.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(612, 24)
        Me.MainMenu1.TabIndex = 14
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
        'frmañotrabajo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 340)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.dgvano)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmañotrabajo"
        Me.Text = "Salario"
        CType(Me.dgvano, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvano As System.Windows.Forms.DataGridView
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
    Friend WithEvents ide_salario_minimo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents año_salario_minimo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_salario_minimo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
