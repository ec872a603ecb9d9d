<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTipoEgreso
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
        Me.dgvTipoEgreso = New System.Windows.Forms.DataGridView()
        Me.cod_tipo_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_Tipo_Egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Int_Ext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.afecta = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        CType(Me.dgvTipoEgreso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvTipoEgreso
        '
        Me.dgvTipoEgreso.AllowUserToAddRows = False
        Me.dgvTipoEgreso.AllowUserToDeleteRows = False
        Me.dgvTipoEgreso.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvTipoEgreso.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTipoEgreso.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvTipoEgreso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_tipo_egreso, Me.Nom_Tipo_Egreso, Me.Int_Ext, Me.afecta})
        Me.dgvTipoEgreso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTipoEgreso.Location = New System.Drawing.Point(0, 0)
        Me.dgvTipoEgreso.Name = "dgvTipoEgreso"
        Me.dgvTipoEgreso.ReadOnly = True
        Me.dgvTipoEgreso.RowHeadersWidth = 24
        Me.dgvTipoEgreso.RowTemplate.Height = 18
        Me.dgvTipoEgreso.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTipoEgreso.Size = New System.Drawing.Size(549, 234)
        Me.dgvTipoEgreso.TabIndex = 1
        '
        'cod_tipo_egreso
        '
        Me.cod_tipo_egreso.DataPropertyName = "cod_tipo_egreso"
        Me.cod_tipo_egreso.HeaderText = "Código"
        Me.cod_tipo_egreso.Name = "cod_tipo_egreso"
        Me.cod_tipo_egreso.ReadOnly = True
        '
        'Nom_Tipo_Egreso
        '
        Me.Nom_Tipo_Egreso.DataPropertyName = "Nom_Tipo_Egreso"
        Me.Nom_Tipo_Egreso.HeaderText = "Tipo de Egreso"
        Me.Nom_Tipo_Egreso.Name = "Nom_Tipo_Egreso"
        Me.Nom_Tipo_Egreso.ReadOnly = True
        Me.Nom_Tipo_Egreso.Width = 200
        '
        'Int_Ext
        '
        Me.Int_Ext.DataPropertyName = "Int_Ext"
        Me.Int_Ext.HeaderText = "Interno/Externo"
        Me.Int_Ext.Name = "Int_Ext"
        Me.Int_Ext.ReadOnly = True
        '
        'afecta
        '
        Me.afecta.DataPropertyName = "afecta"
        Me.afecta.HeaderText = "Afecta contablemente"
        Me.afecta.Name = "afecta"
        Me.afecta.ReadOnly = True
        Me.afecta.Width = 120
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
        Me.tsmRefrescar.ShortcutKeyDisplayString = "F5"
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
        'frmTipoEgreso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 234)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.dgvTipoEgreso)
        Me.Name = "frmTipoEgreso"
        Me.Text = "Tipos de egreso"
        CType(Me.dgvTipoEgreso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvTipoEgreso As System.Windows.Forms.DataGridView
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmRefrescar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmImprimir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cod_tipo_egreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nom_Tipo_Egreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Int_Ext As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents afecta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsmCerrar As System.Windows.Forms.ToolStripMenuItem
End Class
