<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntidadAporteRiegos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvEntidad = New System.Windows.Forms.DataGridView()
        Me.ide_entidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvEntidad, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'dgvEntidad
        '
        Me.dgvEntidad.AllowUserToAddRows = False
        Me.dgvEntidad.AllowUserToDeleteRows = False
        Me.dgvEntidad.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvEntidad.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEntidad.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvEntidad.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEntidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_entidad, Me.cod_tercero, Me.nit_tercero, Me.nom_tercero})
        Me.dgvEntidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEntidad.Location = New System.Drawing.Point(0, 0)
        Me.dgvEntidad.Name = "dgvEntidad"
        Me.dgvEntidad.ReadOnly = True
        Me.dgvEntidad.RowTemplate.Height = 18
        Me.dgvEntidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEntidad.Size = New System.Drawing.Size(748, 425)
        Me.dgvEntidad.TabIndex = 12
        '
        'ide_entidad
        '
        Me.ide_entidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ide_entidad.DataPropertyName = "ide_entidad"
        Me.ide_entidad.HeaderText = "Ide"
        Me.ide_entidad.Name = "ide_entidad"
        Me.ide_entidad.ReadOnly = True
        Me.ide_entidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_entidad.Width = 50
        '
        'cod_tercero
        '
        Me.cod_tercero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cod_tercero.DataPropertyName = "cod_tercero"
        Me.cod_tercero.HeaderText = "Código"
        Me.cod_tercero.Name = "cod_tercero"
        Me.cod_tercero.ReadOnly = True
        Me.cod_tercero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'nit_tercero
        '
        Me.nit_tercero.DataPropertyName = "nit_tercero"
        Me.nit_tercero.HeaderText = "Nit"
        Me.nit_tercero.Name = "nit_tercero"
        Me.nit_tercero.ReadOnly = True
        '
        'nom_tercero
        '
        Me.nom_tercero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.nom_tercero.DataPropertyName = "nom_tercero"
        Me.nom_tercero.HeaderText = "Entidad"
        Me.nom_tercero.Name = "nom_tercero"
        Me.nom_tercero.ReadOnly = True
        Me.nom_tercero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_tercero.Width = 300
        '
        'frmEntidadAporteRiegos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 425)
        Me.Controls.Add(Me.dgvEntidad)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmEntidadAporteRiegos"
        Me.Text = "Entidad aporte riegos profesionales"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvEntidad, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents dgvEntidad As System.Windows.Forms.DataGridView
    Friend WithEvents ide_entidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_tercero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_tercero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_tercero As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
