<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeccion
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvSeccion = New System.Windows.Forms.DataGridView()
        Me.ide_seccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_seccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_clase_nomina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvSeccion, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'dgvSeccion
        '
        Me.dgvSeccion.AllowUserToAddRows = False
        Me.dgvSeccion.AllowUserToDeleteRows = False
        Me.dgvSeccion.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvSeccion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSeccion.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvSeccion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSeccion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_seccion, Me.nom_seccion, Me.nom_clase_nomina})
        Me.dgvSeccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSeccion.Location = New System.Drawing.Point(0, 0)
        Me.dgvSeccion.Name = "dgvSeccion"
        Me.dgvSeccion.ReadOnly = True
        Me.dgvSeccion.RowTemplate.Height = 18
        Me.dgvSeccion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSeccion.Size = New System.Drawing.Size(748, 425)
        Me.dgvSeccion.TabIndex = 12
        '
        'ide_seccion
        '
        Me.ide_seccion.DataPropertyName = "ide_seccion"
        Me.ide_seccion.HeaderText = "Ide"
        Me.ide_seccion.Name = "ide_seccion"
        Me.ide_seccion.ReadOnly = True
        Me.ide_seccion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'nom_seccion
        '
        Me.nom_seccion.DataPropertyName = "nom_seccion"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.nom_seccion.DefaultCellStyle = DataGridViewCellStyle4
        Me.nom_seccion.HeaderText = "Sección"
        Me.nom_seccion.Name = "nom_seccion"
        Me.nom_seccion.ReadOnly = True
        Me.nom_seccion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_seccion.Width = 300
        '
        'nom_clase_nomina
        '
        Me.nom_clase_nomina.DataPropertyName = "nom_clase_nomina"
        Me.nom_clase_nomina.HeaderText = "Clase nomina"
        Me.nom_clase_nomina.Name = "nom_clase_nomina"
        Me.nom_clase_nomina.ReadOnly = True
        Me.nom_clase_nomina.Width = 300
        '
        'frmSeccion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 425)
        Me.Controls.Add(Me.dgvSeccion)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmSeccion"
        Me.Text = "Sección de nómina"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvSeccion, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents dgvSeccion As System.Windows.Forms.DataGridView
    Friend WithEvents ide_seccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_seccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_clase_nomina As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
