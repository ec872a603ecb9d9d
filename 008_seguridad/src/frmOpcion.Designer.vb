<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpcion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpcion))
        Me.dgvPrograma = New System.Windows.Forms.DataGridView()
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvOpcion = New System.Windows.Forms.DataGridView()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbTotalRegistrosOpcion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ide_programa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_programa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_opcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_opcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvPrograma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvOpcion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvPrograma
        '
        Me.dgvPrograma.AllowUserToAddRows = False
        Me.dgvPrograma.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPrograma.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPrograma.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrograma.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_programa, Me.nom_programa})
        Me.dgvPrograma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPrograma.Location = New System.Drawing.Point(0, 0)
        Me.dgvPrograma.MultiSelect = False
        Me.dgvPrograma.Name = "dgvPrograma"
        Me.dgvPrograma.ReadOnly = True
        Me.dgvPrograma.RowHeadersWidth = 24
        Me.dgvPrograma.Size = New System.Drawing.Size(366, 104)
        Me.dgvPrograma.TabIndex = 0
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(366, 24)
        Me.MainMenu1.TabIndex = 16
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
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvPrograma)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvOpcion)
        Me.SplitContainer1.Size = New System.Drawing.Size(366, 215)
        Me.SplitContainer1.SplitterDistance = 104
        Me.SplitContainer1.TabIndex = 17
        '
        'dgvOpcion
        '
        Me.dgvOpcion.AllowUserToAddRows = False
        Me.dgvOpcion.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvOpcion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvOpcion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOpcion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_opcion, Me.nom_opcion})
        Me.dgvOpcion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOpcion.Location = New System.Drawing.Point(0, 0)
        Me.dgvOpcion.MultiSelect = False
        Me.dgvOpcion.Name = "dgvOpcion"
        Me.dgvOpcion.ReadOnly = True
        Me.dgvOpcion.RowHeadersWidth = 24
        Me.dgvOpcion.Size = New System.Drawing.Size(366, 107)
        Me.dgvOpcion.TabIndex = 4
        '
        'sst
        '
        Me.sst.AutoSize = False
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotalRegistros, Me.stbTotalRegistrosOpcion, Me.stbRegistroXdeY})
        Me.sst.Location = New System.Drawing.Point(0, 215)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(366, 20)
        Me.sst.TabIndex = 20
        Me.sst.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 14)
        '
        'stbTotalRegistros
        '
        Me.stbTotalRegistros.AutoSize = False
        Me.stbTotalRegistros.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbTotalRegistros.Name = "stbTotalRegistros"
        Me.stbTotalRegistros.Size = New System.Drawing.Size(178, 15)
        Me.stbTotalRegistros.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbTotalRegistrosOpcion
        '
        Me.stbTotalRegistrosOpcion.AutoSize = False
        Me.stbTotalRegistrosOpcion.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbTotalRegistrosOpcion.Name = "stbTotalRegistrosOpcion"
        Me.stbTotalRegistrosOpcion.Size = New System.Drawing.Size(178, 15)
        Me.stbTotalRegistrosOpcion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbRegistroXdeY
        '
        Me.stbRegistroXdeY.AutoSize = False
        Me.stbRegistroXdeY.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbRegistroXdeY.Name = "stbRegistroXdeY"
        Me.stbRegistroXdeY.Size = New System.Drawing.Size(183, 15)
        Me.stbRegistroXdeY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ide_programa
        '
        Me.ide_programa.DataPropertyName = "ide_programa"
        Me.ide_programa.HeaderText = "Ide Programa"
        Me.ide_programa.Name = "ide_programa"
        Me.ide_programa.ReadOnly = True
        '
        'nom_programa
        '
        Me.nom_programa.DataPropertyName = "nom_programa"
        Me.nom_programa.HeaderText = "Programa"
        Me.nom_programa.MinimumWidth = 2
        Me.nom_programa.Name = "nom_programa"
        Me.nom_programa.ReadOnly = True
        Me.nom_programa.Width = 600
        '
        'ide_opcion
        '
        Me.ide_opcion.DataPropertyName = "ide_opcion"
        Me.ide_opcion.HeaderText = "Ide Opción"
        Me.ide_opcion.Name = "ide_opcion"
        Me.ide_opcion.ReadOnly = True
        '
        'nom_opcion
        '
        Me.nom_opcion.DataPropertyName = "nom_opcion"
        Me.nom_opcion.HeaderText = "Opción"
        Me.nom_opcion.Name = "nom_opcion"
        Me.nom_opcion.ReadOnly = True
        Me.nom_opcion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.nom_opcion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_opcion.Width = 600
        '
        'frmOpcion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 235)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOpcion"
        Me.Text = "Opciones"
        CType(Me.dgvPrograma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvOpcion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvPrograma As System.Windows.Forms.DataGridView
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
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvOpcion As System.Windows.Forms.DataGridView
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotalRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbRegistroXdeY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbTotalRegistrosOpcion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ide_programa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_programa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_opcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_opcion As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
