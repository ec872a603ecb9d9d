<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfacturacaja
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.rbtCodigo = New SySObjects.SySRadioButton()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.ide_ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.can_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pre_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_marca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_presentacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_unidad_medida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.grp.SuspendLayout()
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
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.Label1)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.rbtCodigo)
        Me.grp.Controls.Add(Me.txtNombre)
        Me.grp.Controls.Add(Me.txtCodigo)
        Me.grp.Location = New System.Drawing.Point(2, 1)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(566, 87)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Deatlle articulo"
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
        Me.btnBuscar.Visible = False
        '
        'rbtCodigo
        '
        Me.rbtCodigo.Checked = True
        Me.rbtCodigo.Location = New System.Drawing.Point(20, 19)
        Me.rbtCodigo.Name = "rbtCodigo"
        Me.rbtCodigo.Size = New System.Drawing.Size(79, 20)
        Me.rbtCodigo.SyS.AutoTab = True
        Me.rbtCodigo.TabIndex = 0
        Me.rbtCodigo.TabStop = True
        Me.rbtCodigo.Text = "&Código"
        Me.rbtCodigo.UseVisualStyleBackColor = True
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombre.Enabled = False
        Me.txtNombre.Location = New System.Drawing.Point(114, 56)
        Me.txtNombre.MaxLength = 70
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(247, 20)
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0.0R
        Me.txtNombre.SyS.MinValue = 0.0R
        Me.txtNombre.TabIndex = 2
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(114, 19)
        Me.txtCodigo.MaxLength = 15
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(247, 20)
        Me.txtCodigo.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.TiNumeroEntero64
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigo.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigo.TabIndex = 1
        '
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToAddRows = False
        Me.dgvDatos.AllowUserToDeleteRows = False
        Me.dgvDatos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDatos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_, Me.cod_, Me.nom_, Me.iva_articulo, Me.can_articulo, Me.pre_articulo, Me.nom_marca, Me.nom_presentacion, Me.nom_unidad_medida})
        Me.dgvDatos.Location = New System.Drawing.Point(41, 292)
        Me.dgvDatos.MultiSelect = False
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.ReadOnly = True
        Me.dgvDatos.RowHeadersWidth = 24
        Me.dgvDatos.RowTemplate.Height = 18
        Me.dgvDatos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDatos.Size = New System.Drawing.Size(164, 102)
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
        Me.nom_.Width = 400
        '
        'iva_articulo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = "0"
        Me.iva_articulo.DefaultCellStyle = DataGridViewCellStyle2
        Me.iva_articulo.HeaderText = "% I.V.A."
        Me.iva_articulo.Name = "iva_articulo"
        Me.iva_articulo.ReadOnly = True
        Me.iva_articulo.Width = 50
        '
        'can_articulo
        '
        Me.can_articulo.HeaderText = "Existencias"
        Me.can_articulo.Name = "can_articulo"
        Me.can_articulo.ReadOnly = True
        '
        'pre_articulo
        '
        Me.pre_articulo.HeaderText = "Vlr Unitario"
        Me.pre_articulo.Name = "pre_articulo"
        Me.pre_articulo.ReadOnly = True
        '
        'nom_marca
        '
        Me.nom_marca.HeaderText = "Marca"
        Me.nom_marca.Name = "nom_marca"
        Me.nom_marca.ReadOnly = True
        '
        'nom_presentacion
        '
        Me.nom_presentacion.HeaderText = "Presentación"
        Me.nom_presentacion.Name = "nom_presentacion"
        Me.nom_presentacion.ReadOnly = True
        '
        'nom_unidad_medida
        '
        Me.nom_unidad_medida.HeaderText = "Unidad Medida"
        Me.nom_unidad_medida.Name = "nom_unidad_medida"
        Me.nom_unidad_medida.ReadOnly = True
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
        'btnSeleccionar
        '
        Me.btnSeleccionar.Enabled = False
        Me.btnSeleccionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionar.Location = New System.Drawing.Point(286, 420)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(98, 28)
        Me.btnSeleccionar.TabIndex = 2
        Me.btnSeleccionar.Text = "&guardar"
        Me.btnSeleccionar.UseCompatibleTextRendering = True
        Me.btnSeleccionar.UseVisualStyleBackColor = True
        '
        'frmfacturacaja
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
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmfacturacaja"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Marca"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents dgvDatos As System.Windows.Forms.DataGridView
    Private WithEvents txtNombre As SySObjects.SySTextBox
    Private WithEvents txtCodigo As SySObjects.SySTextBox
    Private WithEvents rbtCodigo As SySObjects.SySRadioButton
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotalRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbRegistroXdeY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ide_ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents can_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pre_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_marca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_presentacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_unidad_medida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Private WithEvents btnSeleccionar As Button
End Class
