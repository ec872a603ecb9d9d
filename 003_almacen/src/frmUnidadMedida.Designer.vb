<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmUnidadMedida
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvUnidadMedida = New System.Windows.Forms.DataGridView()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRefrescar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cod_Unidad_Medida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_Unidad_Medida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_dian = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvUnidadMedida, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvUnidadMedida
        '
        Me.dgvUnidadMedida.AllowUserToAddRows = False
        Me.dgvUnidadMedida.AllowUserToDeleteRows = False
        Me.dgvUnidadMedida.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvUnidadMedida.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvUnidadMedida.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cod_Unidad_Medida, Me.Nom_Unidad_Medida, Me.cod_dian})
        Me.dgvUnidadMedida.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUnidadMedida.Location = New System.Drawing.Point(0, 0)
        Me.dgvUnidadMedida.Name = "dgvUnidadMedida"
        Me.dgvUnidadMedida.ReadOnly = True
        Me.dgvUnidadMedida.RowHeadersWidth = 24
        Me.dgvUnidadMedida.RowTemplate.Height = 18
        Me.dgvUnidadMedida.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUnidadMedida.Size = New System.Drawing.Size(549, 234)
        Me.dgvUnidadMedida.TabIndex = 1
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(549, 24)
        Me.MainMenu1.TabIndex = 11
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmCerrar, Me.tsmSep1, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmRefrescar, Me.tsmSep4, Me.tsmImprimir, Me.tsmSep5, Me.tsmSalir})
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
        'tsmCerrar
        '
        Me.tsmCerrar.Name = "tsmCerrar"
        Me.tsmCerrar.Size = New System.Drawing.Size(170, 22)
        Me.tsmCerrar.Text = "&Cerrar"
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
        'tsmRefrescar
        '
        Me.tsmRefrescar.Name = "tsmRefrescar"
        Me.tsmRefrescar.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmRefrescar.Size = New System.Drawing.Size(170, 22)
        Me.tsmRefrescar.Text = "&Refrescar"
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
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'Cod_Unidad_Medida
        '
        Me.Cod_Unidad_Medida.DataPropertyName = "Cod_Unidad_Medida"
        Me.Cod_Unidad_Medida.HeaderText = "Código"
        Me.Cod_Unidad_Medida.Name = "Cod_Unidad_Medida"
        Me.Cod_Unidad_Medida.ReadOnly = True
        '
        'Nom_Unidad_Medida
        '
        Me.Nom_Unidad_Medida.DataPropertyName = "Nom_Unidad_Medida"
        Me.Nom_Unidad_Medida.HeaderText = "Unidad de medida"
        Me.Nom_Unidad_Medida.Name = "Nom_Unidad_Medida"
        Me.Nom_Unidad_Medida.ReadOnly = True
        Me.Nom_Unidad_Medida.Width = 200
        '
        'cod_dian
        '
        Me.cod_dian.DataPropertyName = "cod_dian"
        Me.cod_dian.HeaderText = "Codigo Dian"
        Me.cod_dian.Name = "cod_dian"
        Me.cod_dian.ReadOnly = True
        '
        'frmUnidadMedida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 234)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.dgvUnidadMedida)
        Me.Name = "frmUnidadMedida"
        Me.Text = "Unidad de medida"
        CType(Me.dgvUnidadMedida, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvUnidadMedida As DataGridView
    Public WithEvents MainMenu1 As MenuStrip
    Private WithEvents tsmRegistro As ToolStripMenuItem
    Friend WithEvents tsmNuevo As ToolStripMenuItem
    Public WithEvents tsmSep1 As ToolStripSeparator
    Public WithEvents tsmModificar As ToolStripMenuItem
    Public WithEvents tsmEliminar As ToolStripMenuItem
    Public WithEvents tsmSep3 As ToolStripSeparator
    Public WithEvents tsmRefrescar As ToolStripMenuItem
    Public WithEvents tsmSep4 As ToolStripSeparator
    Public WithEvents tsmImprimir As ToolStripMenuItem
    Public WithEvents tsmSep5 As ToolStripSeparator
    Public WithEvents tsmSalir As ToolStripMenuItem
    Friend WithEvents tsmCerrar As ToolStripMenuItem
    Friend WithEvents Cod_Unidad_Medida As DataGridViewTextBoxColumn
    Friend WithEvents Nom_Unidad_Medida As DataGridViewTextBoxColumn
    Friend WithEvents cod_dian As DataGridViewTextBoxColumn
End Class
