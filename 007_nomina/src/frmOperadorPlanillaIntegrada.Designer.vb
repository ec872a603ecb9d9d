<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOperadorPlanillaIntegrada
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvOperador = New System.Windows.Forms.DataGridView()
        Me.ide_operador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_operador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_operador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_operador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta_banco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta_banco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta_banco_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta_banco_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvOperador, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'dgvOperador
        '
        Me.dgvOperador.AllowUserToAddRows = False
        Me.dgvOperador.AllowUserToDeleteRows = False
        Me.dgvOperador.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dgvOperador.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvOperador.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvOperador.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvOperador.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_operador, Me.cod_operador, Me.nit_operador, Me.nom_operador, Me.cod_cuenta_banco, Me.nom_cuenta_banco, Me.cod_cuenta_banco_niif, Me.nom_cuenta_banco_niif})
        Me.dgvOperador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOperador.Location = New System.Drawing.Point(0, 0)
        Me.dgvOperador.Name = "dgvOperador"
        Me.dgvOperador.ReadOnly = True
        Me.dgvOperador.RowTemplate.Height = 18
        Me.dgvOperador.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOperador.Size = New System.Drawing.Size(748, 425)
        Me.dgvOperador.TabIndex = 12
        '
        'ide_operador
        '
        Me.ide_operador.DataPropertyName = "ide_operador"
        Me.ide_operador.HeaderText = "Ide"
        Me.ide_operador.Name = "ide_operador"
        Me.ide_operador.ReadOnly = True
        Me.ide_operador.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cod_operador
        '
        Me.cod_operador.DataPropertyName = "cod_operador"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.cod_operador.DefaultCellStyle = DataGridViewCellStyle7
        Me.cod_operador.HeaderText = "Código"
        Me.cod_operador.Name = "cod_operador"
        Me.cod_operador.ReadOnly = True
        Me.cod_operador.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_operador.Width = 80
        '
        'nit_operador
        '
        Me.nit_operador.DataPropertyName = "nit_operador"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.nit_operador.DefaultCellStyle = DataGridViewCellStyle8
        Me.nit_operador.HeaderText = "NIT"
        Me.nit_operador.Name = "nit_operador"
        Me.nit_operador.ReadOnly = True
        '
        'nom_operador
        '
        Me.nom_operador.DataPropertyName = "nom_operador"
        Me.nom_operador.HeaderText = "Nombre"
        Me.nom_operador.Name = "nom_operador"
        Me.nom_operador.ReadOnly = True
        Me.nom_operador.Width = 250
        '
        'cod_cuenta_banco
        '
        Me.cod_cuenta_banco.DataPropertyName = "cod_cuenta_banco"
        Me.cod_cuenta_banco.HeaderText = "Cód. banco"
        Me.cod_cuenta_banco.Name = "cod_cuenta_banco"
        Me.cod_cuenta_banco.ReadOnly = True
        '
        'nom_cuenta_banco
        '
        Me.nom_cuenta_banco.DataPropertyName = "nom_cuenta_banco"
        Me.nom_cuenta_banco.HeaderText = "Cuenta banco"
        Me.nom_cuenta_banco.Name = "nom_cuenta_banco"
        Me.nom_cuenta_banco.ReadOnly = True
        Me.nom_cuenta_banco.Width = 250
        '
        'cod_cuenta_banco_niif
        '
        Me.cod_cuenta_banco_niif.DataPropertyName = "cod_cuenta_banco_niif"
        Me.cod_cuenta_banco_niif.HeaderText = "Codigo niif"
        Me.cod_cuenta_banco_niif.Name = "cod_cuenta_banco_niif"
        Me.cod_cuenta_banco_niif.ReadOnly = True
        '
        'nom_cuenta_banco_niif
        '
        Me.nom_cuenta_banco_niif.DataPropertyName = "nom_cuenta_banco_niif"
        Me.nom_cuenta_banco_niif.HeaderText = "cuenta niif"
        Me.nom_cuenta_banco_niif.Name = "nom_cuenta_banco_niif"
        Me.nom_cuenta_banco_niif.ReadOnly = True
        '
        'frmOperadorPlanillaIntegrada
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 425)
        Me.Controls.Add(Me.dgvOperador)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmOperadorPlanillaIntegrada"
        Me.Text = "Operador planilla integrada"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvOperador, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents MainMenu1 As MenuStrip
    Private WithEvents tsmRegistro As ToolStripMenuItem
    Friend WithEvents tsmNuevo As ToolStripMenuItem
    Public WithEvents tsmSep1 As ToolStripSeparator
    Public WithEvents tsmModificar As ToolStripMenuItem
    Public WithEvents tsmEliminar As ToolStripMenuItem
    Public WithEvents tsmSep3 As ToolStripSeparator
    Public WithEvents tsmSalir As ToolStripMenuItem
    Friend WithEvents dgvOperador As DataGridView
    Friend WithEvents ide_operador As DataGridViewTextBoxColumn
    Friend WithEvents cod_operador As DataGridViewTextBoxColumn
    Friend WithEvents nit_operador As DataGridViewTextBoxColumn
    Friend WithEvents nom_operador As DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_banco As DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_banco As DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_banco_niif As DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_banco_niif As DataGridViewTextBoxColumn
End Class
