<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArticuloSeleccionar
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtArticulo = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtArticulo = New System.Windows.Forms.RadioButton()
        Me.rbtCodigo = New System.Windows.Forms.RadioButton()
        Me.dgvArticulo = New System.Windows.Forms.DataGridView()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Con_Devolutivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.existencias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_Presentacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_Unidad_Medida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grupo_Detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvArticulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(573, 50)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseCompatibleTextRendering = True
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.Enabled = False
        Me.btnSeleccionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionar.Location = New System.Drawing.Point(573, 12)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(88, 26)
        Me.btnSeleccionar.TabIndex = 1
        Me.btnSeleccionar.Text = "&Seleccionar"
        Me.btnSeleccionar.UseCompatibleTextRendering = True
        Me.btnSeleccionar.UseVisualStyleBackColor = True
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.txtArticulo)
        Me.grp.Controls.Add(Me.txtCodigo)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(39, 4)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(524, 80)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtArticulo
        '
        Me.txtArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticulo.Enabled = False
        Me.txtArticulo.Location = New System.Drawing.Point(108, 45)
        Me.txtArticulo.MaxLength = 0
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(288, 20)
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.MaxValue = 0.0R
        Me.txtArticulo.SyS.MinValue = 0.0R
        Me.txtArticulo.TabIndex = 2
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(109, 21)
        Me.txtCodigo.MaxLength = 0
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(287, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0.0R
        Me.txtCodigo.SyS.MinValue = 0.0R
        Me.txtCodigo.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(415, 30)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 26)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtArticulo)
        Me.panel2.Controls.Add(Me.rbtCodigo)
        Me.panel2.Location = New System.Drawing.Point(8, 8)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(96, 64)
        Me.panel2.TabIndex = 0
        '
        'rbtArticulo
        '
        Me.rbtArticulo.Location = New System.Drawing.Point(12, 37)
        Me.rbtArticulo.Name = "rbtArticulo"
        Me.rbtArticulo.Size = New System.Drawing.Size(76, 20)
        Me.rbtArticulo.TabIndex = 1
        Me.rbtArticulo.TabStop = True
        Me.rbtArticulo.Text = "Artículo:"
        Me.rbtArticulo.UseVisualStyleBackColor = True
        '
        'rbtCodigo
        '
        Me.rbtCodigo.Checked = True
        Me.rbtCodigo.Location = New System.Drawing.Point(12, 9)
        Me.rbtCodigo.Name = "rbtCodigo"
        Me.rbtCodigo.Size = New System.Drawing.Size(76, 20)
        Me.rbtCodigo.TabIndex = 0
        Me.rbtCodigo.TabStop = True
        Me.rbtCodigo.Text = "Código:"
        Me.rbtCodigo.UseVisualStyleBackColor = True
        '
        'dgvArticulo
        '
        Me.dgvArticulo.AllowUserToAddRows = False
        Me.dgvArticulo.AllowUserToDeleteRows = False
        Me.dgvArticulo.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        Me.dgvArticulo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvArticulo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvArticulo.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvArticulo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_articulo, Me.nom_articulo, Me.Con_Devolutivo, Me.existencias, Me.Nom_Presentacion, Me.Nom_Unidad_Medida, Me.Grupo_Detalle})
        Me.dgvArticulo.Location = New System.Drawing.Point(3, 88)
        Me.dgvArticulo.Name = "dgvArticulo"
        Me.dgvArticulo.ReadOnly = True
        Me.dgvArticulo.RowHeadersWidth = 24
        Me.dgvArticulo.RowTemplate.Height = 18
        Me.dgvArticulo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArticulo.Size = New System.Drawing.Size(697, 283)
        Me.dgvArticulo.TabIndex = 3
        '
        'cod_articulo
        '
        Me.cod_articulo.DataPropertyName = "cod_articulo"
        Me.cod_articulo.HeaderText = "Código"
        Me.cod_articulo.Name = "cod_articulo"
        Me.cod_articulo.ReadOnly = True
        Me.cod_articulo.Width = 65
        '
        'nom_articulo
        '
        Me.nom_articulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.nom_articulo.DataPropertyName = "nom_articulo"
        Me.nom_articulo.HeaderText = "Artículo"
        Me.nom_articulo.Name = "nom_articulo"
        Me.nom_articulo.ReadOnly = True
        Me.nom_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_articulo.Width = 210
        '
        'Con_Devolutivo
        '
        Me.Con_Devolutivo.DataPropertyName = "Con_Devolutivo"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Con_Devolutivo.DefaultCellStyle = DataGridViewCellStyle5
        Me.Con_Devolutivo.HeaderText = "Consumo/Devolutivo"
        Me.Con_Devolutivo.Name = "Con_Devolutivo"
        Me.Con_Devolutivo.ReadOnly = True
        Me.Con_Devolutivo.Width = 132
        '
        'existencias
        '
        Me.existencias.DataPropertyName = "existencias"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = "0"
        Me.existencias.DefaultCellStyle = DataGridViewCellStyle6
        Me.existencias.HeaderText = "Existencias"
        Me.existencias.Name = "existencias"
        Me.existencias.ReadOnly = True
        Me.existencias.Width = 85
        '
        'Nom_Presentacion
        '
        Me.Nom_Presentacion.DataPropertyName = "Nom_Presentacion"
        Me.Nom_Presentacion.HeaderText = "Presentación"
        Me.Nom_Presentacion.Name = "Nom_Presentacion"
        Me.Nom_Presentacion.ReadOnly = True
        Me.Nom_Presentacion.Width = 94
        '
        'Nom_Unidad_Medida
        '
        Me.Nom_Unidad_Medida.DataPropertyName = "Nom_Unidad_Medida"
        Me.Nom_Unidad_Medida.HeaderText = "Unidad de Medida"
        Me.Nom_Unidad_Medida.Name = "Nom_Unidad_Medida"
        Me.Nom_Unidad_Medida.ReadOnly = True
        Me.Nom_Unidad_Medida.Width = 119
        '
        'Grupo_Detalle
        '
        Me.Grupo_Detalle.DataPropertyName = "Grupo_Detalle"
        Me.Grupo_Detalle.HeaderText = "Grupo/Detalle"
        Me.Grupo_Detalle.Name = "Grupo_Detalle"
        Me.Grupo_Detalle.ReadOnly = True
        Me.Grupo_Detalle.Width = 99
        '
        'frmArticuloSeleccionar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(701, 375)
        Me.Controls.Add(Me.dgvArticulo)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnSeleccionar)
        Me.Controls.Add(Me.grp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmArticuloSeleccionar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar artículos"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        CType(Me.dgvArticulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnSeleccionar As System.Windows.Forms.Button
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents btnBuscar As System.Windows.Forms.Button
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Private WithEvents rbtArticulo As System.Windows.Forms.RadioButton
    Private WithEvents rbtCodigo As System.Windows.Forms.RadioButton
    Friend WithEvents dgvArticulo As System.Windows.Forms.DataGridView
    Friend WithEvents txtArticulo As SySObjects.SySTextBox
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents cod_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Con_Devolutivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents existencias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nom_Presentacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nom_Unidad_Medida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grupo_Detalle As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
