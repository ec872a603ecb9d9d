Imports valviza
Namespace Global.facturacion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRemisionSeleccionar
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtX = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.txtCliente = New SySObjects.SySTextBox()
        Me.txtNumeroRemision = New SySObjects.SySTextBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtX = New SySObjects.SySRadioButton()
        Me.rbtNombre = New SySObjects.SySRadioButton()
        Me.rbtCodigo = New SySObjects.SySRadioButton()
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ide_ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_remision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_remision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipomovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.articulos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalsolicitado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalatendido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.saldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.grp.Controls.Add(Me.txtCliente)
        Me.grp.Controls.Add(Me.txtNumeroRemision)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(125, 4)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(524, 93)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtX
        '
        Me.txtX.SyS.AdditionalChar = ""
        Me.txtX.SyS.AllowNegative = False
        Me.txtX.SyS.AllowNullValue = False
        Me.txtX.SyS.AutoSelect = True
        Me.txtX.SyS.AutoTab = True
        Me.txtX.BackColor = System.Drawing.SystemColors.Control
        Me.txtX.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtX.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtX.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.None
        Me.txtX.Enabled = False
        Me.txtX.SyS.FormatText = Nothing
        Me.txtX.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtX.Location = New System.Drawing.Point(138, 65)
        Me.txtX.MaxLength = 70
        Me.txtX.Name = "txtX"
        Me.txtX.SyS.NullValue = ""
        Me.txtX.SyS.OmitChar = ""
        Me.txtX.SyS.PadLeft = ""
        Me.txtX.SyS.PadRight = ""
        Me.txtX.Size = New System.Drawing.Size(256, 20)
        Me.txtX.TabIndex = 3
        Me.txtX.SyS.TotalWidthLeft = 0
        Me.txtX.SyS.TotalWidthRight = 0
        Me.txtX.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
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
        'txtCliente
        '
        Me.txtCliente.SyS.AdditionalChar = ""
        Me.txtCliente.SyS.AllowNegative = False
        Me.txtCliente.SyS.AllowNullValue = False
        Me.txtCliente.SyS.AutoSelect = True
        Me.txtCliente.SyS.AutoTab = True
        Me.txtCliente.BackColor = System.Drawing.SystemColors.Control
        Me.txtCliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCliente.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.None
        Me.txtCliente.Enabled = False
        Me.txtCliente.SyS.FormatText = Nothing
        Me.txtCliente.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtCliente.Location = New System.Drawing.Point(138, 38)
        Me.txtCliente.MaxLength = 70
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.SyS.NullValue = ""
        Me.txtCliente.SyS.OmitChar = ""
        Me.txtCliente.SyS.PadLeft = ""
        Me.txtCliente.SyS.PadRight = ""
        Me.txtCliente.Size = New System.Drawing.Size(256, 20)
        Me.txtCliente.TabIndex = 2
        Me.txtCliente.SyS.TotalWidthLeft = 0
        Me.txtCliente.SyS.TotalWidthRight = 0
        Me.txtCliente.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'txtNumeroRemision
        '
        Me.txtNumeroRemision.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtNumeroRemision.SyS.AllowNegative = False
        Me.txtNumeroRemision.SyS.AllowNullValue = False
        Me.txtNumeroRemision.SyS.AutoSelect = True
        Me.txtNumeroRemision.SyS.AutoTab = True
        Me.txtNumeroRemision.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroRemision.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroRemision.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtNumeroRemision.SyS.FormatText = Nothing
        Me.txtNumeroRemision.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtNumeroRemision.Location = New System.Drawing.Point(138, 11)
        Me.txtNumeroRemision.MaxLength = 15
        Me.txtNumeroRemision.Name = "txtNumeroRemision"
        Me.txtNumeroRemision.SyS.NullValue = ""
        Me.txtNumeroRemision.SyS.OmitChar = ""
        Me.txtNumeroRemision.SyS.PadLeft = ""
        Me.txtNumeroRemision.SyS.PadRight = ""
        Me.txtNumeroRemision.Size = New System.Drawing.Size(256, 20)
        Me.txtNumeroRemision.TabIndex = 1
        Me.txtNumeroRemision.SyS.TotalWidthLeft = 0
        Me.txtNumeroRemision.SyS.TotalWidthRight = 0
        Me.txtNumeroRemision.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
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
        Me.rbtX.TabIndex = 2
        Me.rbtX.TabStop = True
        Me.rbtX.Text = "X"
        Me.rbtX.UseVisualStyleBackColor = True
        Me.rbtX.Visible = False
        '
        'rbtNombre
        '
        Me.rbtNombre.Location = New System.Drawing.Point(12, 29)
        Me.rbtNombre.Name = "rbtNombre"
        Me.rbtNombre.Size = New System.Drawing.Size(96, 20)
        Me.rbtNombre.TabIndex = 1
        Me.rbtNombre.TabStop = True
        Me.rbtNombre.Text = "&Cliente"
        Me.rbtNombre.UseVisualStyleBackColor = True
        '
        'rbtCodigo
        '
        Me.rbtCodigo.Checked = True
        Me.rbtCodigo.Location = New System.Drawing.Point(12, 3)
        Me.rbtCodigo.Name = "rbtCodigo"
        Me.rbtCodigo.Size = New System.Drawing.Size(96, 20)
        Me.rbtCodigo.TabIndex = 0
        Me.rbtCodigo.TabStop = True
        Me.rbtCodigo.Text = "&Nº Remisión"
        Me.rbtCodigo.UseVisualStyleBackColor = True
        '
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToAddRows = False
        Me.dgvDatos.AllowUserToDeleteRows = False
        Me.dgvDatos.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDatos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_, Me.num_remision, Me.fec_remision, Me.nom_ter, Me.tipomovimiento, Me.articulos, Me.totalsolicitado, Me.totalatendido, Me.saldo})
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
        'ide_
        '
        Me.ide_.HeaderText = "IDE"
        Me.ide_.Name = "ide_"
        Me.ide_.ReadOnly = True
        Me.ide_.Visible = False
        '
        'num_remision
        '
        Me.num_remision.HeaderText = "Nº Remisión"
        Me.num_remision.Name = "num_remision"
        Me.num_remision.ReadOnly = True
        Me.num_remision.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.num_remision.Width = 80
        '
        'fec_remision
        '
        Me.fec_remision.HeaderText = "Fecha"
        Me.fec_remision.Name = "fec_remision"
        Me.fec_remision.ReadOnly = True
        Me.fec_remision.Width = 70
        '
        'nom_ter
        '
        Me.nom_ter.HeaderText = "Cliente"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.Width = 185
        '
        'tipomovimiento
        '
        Me.tipomovimiento.HeaderText = "Tipo Mto."
        Me.tipomovimiento.Name = "tipomovimiento"
        Me.tipomovimiento.ReadOnly = True
        Me.tipomovimiento.Width = 60
        '
        'articulos
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N0"
        DataGridViewCellStyle10.NullValue = "0"
        Me.articulos.DefaultCellStyle = DataGridViewCellStyle10
        Me.articulos.HeaderText = "Artículos"
        Me.articulos.Name = "articulos"
        Me.articulos.ReadOnly = True
        Me.articulos.Width = 80
        '
        'totalsolicitado
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = "0"
        Me.totalsolicitado.DefaultCellStyle = DataGridViewCellStyle7
        Me.totalsolicitado.HeaderText = "Tot. Solicitado"
        Me.totalsolicitado.Name = "totalsolicitado"
        Me.totalsolicitado.ReadOnly = True
        Me.totalsolicitado.Width = 85
        '
        'totalatendido
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N0"
        DataGridViewCellStyle13.NullValue = "0"
        Me.totalatendido.DefaultCellStyle = DataGridViewCellStyle13
        Me.totalatendido.HeaderText = "Tot. Atendido"
        Me.totalatendido.Name = "totalatendido"
        Me.totalatendido.ReadOnly = True
        Me.totalatendido.Width = 85
        '
        'saldo
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N0"
        DataGridViewCellStyle11.NullValue = "0"
        Me.saldo.DefaultCellStyle = DataGridViewCellStyle11
        Me.saldo.HeaderText = "Saldo"
        Me.saldo.Name = "saldo"
        Me.saldo.ReadOnly = True
        Me.saldo.Width = 70
        '
        'frmRemisionSeleccionar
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
        Me.Name = "frmRemisionSeleccionar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Remision"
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
    Private WithEvents txtCliente As SySObjects.SySTextBox
    Private WithEvents txtNumeroRemision As SySObjects.SySTextBox
    Private WithEvents txtX As SySObjects.SySTextBox
    Private WithEvents rbtNombre As SySObjects.SySRadioButton
    Private WithEvents rbtCodigo As SySObjects.SySRadioButton
    Private WithEvents rbtX As SySObjects.SySRadioButton
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotalRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbRegistroXdeY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ide_ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_remision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fec_remision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipomovimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents articulos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalsolicitado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalatendido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents saldo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
