<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEspecialidadSeleccionar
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEspecialidadSeleccionar))
    Me.btnCancelar = New System.Windows.Forms.Button()
    Me.btnSeleccionar = New System.Windows.Forms.Button()
    Me.grp = New System.Windows.Forms.GroupBox()
    Me.txtX = New SySObjects.SySTextBox()
    Me.btnBuscar = New System.Windows.Forms.Button()
    Me.txtNombre = New SySObjects.SySTextBox()
    Me.txtCodigo = New SySObjects.SySTextBox()
    Me.panel2 = New System.Windows.Forms.Panel()
    Me.rbtX = New SySObjects.SySRadioButton()
    Me.rbtNombre = New SySObjects.SySRadioButton()
    Me.rbtCodigo = New SySObjects.SySRadioButton()
    Me.dgvDatos = New System.Windows.Forms.DataGridView()
    Me.ide_ = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.cod_ = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.nom_ = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.sst = New System.Windows.Forms.StatusStrip()
    Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
    Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
    Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
    Me.grp.SuspendLayout()
    Me.panel2.SuspendLayout()
    CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.sst.SuspendLayout()
    Me.SuspendLayout()
    '
    'btnCancelar
    '
    Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnCancelar.Location = New System.Drawing.Point(390, 420)
    Me.btnCancelar.Name = "btnCancelar"
    Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
    Me.btnCancelar.TabIndex = 3
    Me.btnCancelar.Text = "&Cancelar"
    Me.btnCancelar.UseCompatibleTextRendering = True
    Me.btnCancelar.UseVisualStyleBackColor = True
    '
    'btnSeleccionar
    '
    Me.btnSeleccionar.Enabled = False
    Me.btnSeleccionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnSeleccionar.Location = New System.Drawing.Point(286, 420)
    Me.btnSeleccionar.Name = "btnSeleccionar"
    Me.btnSeleccionar.Size = New System.Drawing.Size(98, 28)
    Me.btnSeleccionar.TabIndex = 2
    Me.btnSeleccionar.Text = "&Seleccionar"
    Me.btnSeleccionar.UseCompatibleTextRendering = True
    Me.btnSeleccionar.UseVisualStyleBackColor = True
    '
    'grp
    '
    Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
    Me.grp.Controls.Add(Me.txtX)
    Me.grp.Controls.Add(Me.btnBuscar)
    Me.grp.Controls.Add(Me.txtNombre)
    Me.grp.Controls.Add(Me.txtCodigo)
    Me.grp.Controls.Add(Me.panel2)
    Me.grp.Location = New System.Drawing.Point(125, 4)
    Me.grp.Name = "grp"
    Me.grp.Size = New System.Drawing.Size(524, 93)
    Me.grp.TabIndex = 0
    Me.grp.TabStop = False
    '
    'txtX
    '
    Me.txtX.BackColor = System.Drawing.SystemColors.Control
    Me.txtX.Enabled = False
    Me.txtX.Location = New System.Drawing.Point(138, 65)
    Me.txtX.MaxLength = 70
    Me.txtX.Name = "txtX"
    Me.txtX.Size = New System.Drawing.Size(256, 20)
    Me.txtX.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
    Me.txtX.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
    Me.txtX.SyS.FormatText = Nothing
    Me.txtX.SyS.MaxValue = 0R
    Me.txtX.SyS.MinValue = 0R
    Me.txtX.TabIndex = 3
    Me.txtX.Visible = False
    '
    'btnBuscar
    '
    Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnBuscar.Location = New System.Drawing.Point(412, 33)
    Me.btnBuscar.Name = "btnBuscar"
    Me.btnBuscar.Size = New System.Drawing.Size(98, 28)
    Me.btnBuscar.TabIndex = 4
    Me.btnBuscar.Text = "&Buscar"
    Me.btnBuscar.UseVisualStyleBackColor = True
    '
    'txtNombre
    '
    Me.txtNombre.BackColor = System.Drawing.SystemColors.Control
    Me.txtNombre.Enabled = False
    Me.txtNombre.Location = New System.Drawing.Point(138, 38)
    Me.txtNombre.MaxLength = 70
    Me.txtNombre.Name = "txtNombre"
    Me.txtNombre.Size = New System.Drawing.Size(256, 20)
    Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
    Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
    Me.txtNombre.SyS.FormatText = Nothing
    Me.txtNombre.SyS.MaxValue = 0R
    Me.txtNombre.SyS.MinValue = 0R
    Me.txtNombre.TabIndex = 2
    '
    'txtCodigo
    '
    Me.txtCodigo.Location = New System.Drawing.Point(138, 11)
    Me.txtCodigo.MaxLength = 15
    Me.txtCodigo.Name = "txtCodigo"
    Me.txtCodigo.Size = New System.Drawing.Size(256, 20)
    Me.txtCodigo.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
    Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
    Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
    Me.txtCodigo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Alfanumerico
    Me.txtCodigo.SyS.FormatText = Nothing
    Me.txtCodigo.SyS.MaxValue = 9.2233720368547758E+18R
    Me.txtCodigo.SyS.MinValue = -9.2233720368547758E+18R
    Me.txtCodigo.TabIndex = 1
    '
    'panel2
    '
    Me.panel2.Controls.Add(Me.rbtX)
    Me.panel2.Controls.Add(Me.rbtNombre)
    Me.panel2.Controls.Add(Me.rbtCodigo)
    Me.panel2.Location = New System.Drawing.Point(8, 8)
    Me.panel2.Name = "panel2"
    Me.panel2.Size = New System.Drawing.Size(124, 78)
    Me.panel2.TabIndex = 0
    '
    'rbtX
    '
    Me.rbtX.Location = New System.Drawing.Point(12, 56)
    Me.rbtX.Name = "rbtX"
    Me.rbtX.Size = New System.Drawing.Size(109, 20)
    Me.rbtX.SyS.AutoTab = True
    Me.rbtX.TabIndex = 2
    Me.rbtX.TabStop = True
    Me.rbtX.Text = "Primer Apellido"
    Me.rbtX.UseVisualStyleBackColor = True
    Me.rbtX.Visible = False
    '
    'rbtNombre
    '
    Me.rbtNombre.Location = New System.Drawing.Point(12, 29)
    Me.rbtNombre.Name = "rbtNombre"
    Me.rbtNombre.Size = New System.Drawing.Size(96, 20)
    Me.rbtNombre.SyS.AutoTab = True
    Me.rbtNombre.TabIndex = 1
    Me.rbtNombre.TabStop = True
    Me.rbtNombre.Text = "&Nombre"
    Me.rbtNombre.UseVisualStyleBackColor = True
    '
    'rbtCodigo
    '
    Me.rbtCodigo.Checked = True
    Me.rbtCodigo.Location = New System.Drawing.Point(12, 3)
    Me.rbtCodigo.Name = "rbtCodigo"
    Me.rbtCodigo.Size = New System.Drawing.Size(96, 20)
    Me.rbtCodigo.SyS.AutoTab = True
    Me.rbtCodigo.TabIndex = 0
    Me.rbtCodigo.TabStop = True
    Me.rbtCodigo.Text = "&Identificación"
    Me.rbtCodigo.UseVisualStyleBackColor = True
    '
    'dgvDatos
    '
    Me.dgvDatos.AllowUserToAddRows = False
    Me.dgvDatos.AllowUserToDeleteRows = False
    Me.dgvDatos.AllowUserToResizeRows = False
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
    Me.dgvDatos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
    Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_, Me.cod_, Me.nom_})
    Me.dgvDatos.Location = New System.Drawing.Point(2, 103)
    Me.dgvDatos.MultiSelect = False
    Me.dgvDatos.Name = "dgvDatos"
    Me.dgvDatos.ReadOnly = True
    Me.dgvDatos.RowHeadersWidth = 24
    Me.dgvDatos.RowTemplate.Height = 18
    Me.dgvDatos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvDatos.Size = New System.Drawing.Size(770, 309)
    Me.dgvDatos.TabIndex = 1
    '
    'ide_
    '
    Me.ide_.HeaderText = "IDE"
    Me.ide_.Name = "ide_"
    Me.ide_.ReadOnly = True
    Me.ide_.Visible = False
    '
    'cod_
    '
    Me.cod_.HeaderText = "Código"
    Me.cod_.Name = "cod_"
    Me.cod_.ReadOnly = True
    Me.cod_.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.cod_.Width = 80
    '
    'nom_
    '
    Me.nom_.HeaderText = "Nombre"
    Me.nom_.Name = "nom_"
    Me.nom_.ReadOnly = True
    Me.nom_.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.nom_.Width = 450
    '
    'sst
    '
    Me.sst.AutoSize = False
    Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotalRegistros, Me.stbRegistroXdeY})
    Me.sst.Location = New System.Drawing.Point(0, 454)
    Me.sst.Name = "sst"
    Me.sst.Size = New System.Drawing.Size(774, 20)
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
    'stbRegistroXdeY
    '
    Me.stbRegistroXdeY.AutoSize = False
    Me.stbRegistroXdeY.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.stbRegistroXdeY.Name = "stbRegistroXdeY"
    Me.stbRegistroXdeY.Size = New System.Drawing.Size(183, 15)
    Me.stbRegistroXdeY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'frmEspecialidadSeleccionar
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.btnCancelar
    Me.ClientSize = New System.Drawing.Size(774, 474)
    Me.Controls.Add(Me.sst)
    Me.Controls.Add(Me.dgvDatos)
    Me.Controls.Add(Me.btnCancelar)
    Me.Controls.Add(Me.btnSeleccionar)
    Me.Controls.Add(Me.grp)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmEspecialidadSeleccionar"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Seleccionar Especialidad"
    Me.grp.ResumeLayout(False)
    Me.grp.PerformLayout()
    Me.panel2.ResumeLayout(False)
    CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
    Me.sst.ResumeLayout(False)
    Me.sst.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Private WithEvents btnCancelar As System.Windows.Forms.Button
  Private WithEvents btnSeleccionar As System.Windows.Forms.Button
  Private WithEvents grp As System.Windows.Forms.GroupBox
  Private WithEvents btnBuscar As System.Windows.Forms.Button
  Private WithEvents panel2 As System.Windows.Forms.Panel
  Friend WithEvents dgvDatos As System.Windows.Forms.DataGridView
  Private WithEvents txtNombre As SySObjects.SySTextBox
  Private WithEvents txtCodigo As SySObjects.SySTextBox
  Private WithEvents txtX As SySObjects.SySTextBox
  Private WithEvents rbtNombre As SySObjects.SySRadioButton
  Private WithEvents rbtCodigo As SySObjects.SySRadioButton
  Private WithEvents rbtX As SySObjects.SySRadioButton
  Friend WithEvents sst As System.Windows.Forms.StatusStrip
  Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
  Friend WithEvents stbTotalRegistros As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents stbRegistroXdeY As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents ide_ As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents cod_ As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents nom_ As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
