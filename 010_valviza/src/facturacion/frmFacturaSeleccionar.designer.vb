<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturaSeleccionar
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtX = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.txtCliente = New SySObjects.SySTextBox()
        Me.txtNumeroFactura = New SySObjects.SySTextBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtX = New SySObjects.SySRadioButton()
        Me.rbtNombre = New SySObjects.SySRadioButton()
        Me.rbtCodigo = New SySObjects.SySRadioButton()
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.ide_ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_factura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_factura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.articulos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.grp.Controls.Add(Me.txtCliente)
        Me.grp.Controls.Add(Me.txtNumeroFactura)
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
        Me.txtX.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.AlphaNumeric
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
        Me.txtCliente.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.AlphaNumeric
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
        'txtNumeroFactura
        '
        Me.txtNumeroFactura.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtNumeroFactura.SyS.AllowNegative = False
        Me.txtNumeroFactura.SyS.AllowNullValue = False
        Me.txtNumeroFactura.SyS.AutoSelect = True
        Me.txtNumeroFactura.SyS.AutoTab = True
        Me.txtNumeroFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroFactura.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.ImporteEntero
        Me.txtNumeroFactura.SyS.FormatText = Nothing
        Me.txtNumeroFactura.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtNumeroFactura.Location = New System.Drawing.Point(138, 11)
        Me.txtNumeroFactura.MaxLength = 15
        Me.txtNumeroFactura.Name = "txtNumeroFactura"
        Me.txtNumeroFactura.SyS.NullValue = ""
        Me.txtNumeroFactura.SyS.OmitChar = ""
        Me.txtNumeroFactura.SyS.PadLeft = ""
        Me.txtNumeroFactura.SyS.PadRight = ""
        Me.txtNumeroFactura.Size = New System.Drawing.Size(256, 20)
        Me.txtNumeroFactura.TabIndex = 1
        Me.txtNumeroFactura.SyS.TotalWidthLeft = 0
        Me.txtNumeroFactura.SyS.TotalWidthRight = 0
        Me.txtNumeroFactura.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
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
        Me.rbtCodigo.Text = "&Nº Factura"
        Me.rbtCodigo.UseVisualStyleBackColor = True
        '
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToAddRows = False
        Me.dgvDatos.AllowUserToDeleteRows = False
        Me.dgvDatos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDatos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_, Me.num_factura, Me.fec_factura, Me.nom_ter, Me.pago, Me.articulos, Me.total})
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
        'num_factura
        '
        Me.num_factura.HeaderText = "Nº Factura"
        Me.num_factura.Name = "num_factura"
        Me.num_factura.ReadOnly = True
        Me.num_factura.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.num_factura.Width = 80
        '
        'fec_factura
        '
        Me.fec_factura.HeaderText = "Fecha"
        Me.fec_factura.Name = "fec_factura"
        Me.fec_factura.ReadOnly = True
        Me.fec_factura.Width = 70
        '
        'nom_ter
        '
        Me.nom_ter.HeaderText = "Cliente"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.Width = 335
        '
        'pago
        '
        Me.pago.HeaderText = "Forma Pago"
        Me.pago.Name = "pago"
        Me.pago.ReadOnly = True
        Me.pago.Width = 75
        '
        'articulos
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = "0"
        Me.articulos.DefaultCellStyle = DataGridViewCellStyle2
        Me.articulos.HeaderText = "Artículos"
        Me.articulos.Name = "articulos"
        Me.articulos.ReadOnly = True
        Me.articulos.Width = 80
        '
        'total
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = "0"
        Me.total.DefaultCellStyle = DataGridViewCellStyle3
        Me.total.HeaderText = "Total Pedido"
        Me.total.Name = "total"
        Me.total.ReadOnly = True
        Me.total.Width = 80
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
        'frmFacturaSeleccionar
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
        Me.Name = "frmFacturaSeleccionar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Facturas Activas"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnCancelar As Button
    Private WithEvents btnSeleccionar As Button
    Private WithEvents grp As GroupBox
    Private WithEvents btnBuscar As Button
    Private WithEvents panel2 As Panel
    Friend WithEvents dgvDatos As DataGridView
    Private WithEvents txtCliente As SySObjects.SySTextBox
    Private WithEvents txtNumeroFactura As SySObjects.SySTextBox
    Private WithEvents txtX As SySObjects.SySTextBox
    Private WithEvents rbtNombre As SySObjects.SySRadioButton
    Private WithEvents rbtCodigo As SySObjects.SySRadioButton
    Private WithEvents rbtX As SySObjects.SySRadioButton
    Friend WithEvents sst As StatusStrip
    Friend WithEvents pgb As ToolStripProgressBar
    Friend WithEvents stbTotalRegistros As ToolStripStatusLabel
    Friend WithEvents stbRegistroXdeY As ToolStripStatusLabel
    Friend WithEvents ide_ As DataGridViewTextBoxColumn
    Friend WithEvents num_factura As DataGridViewTextBoxColumn
    Friend WithEvents fec_factura As DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As DataGridViewTextBoxColumn
    Friend WithEvents pago As DataGridViewTextBoxColumn
    Friend WithEvents articulos As DataGridViewTextBoxColumn
    Friend WithEvents total As DataGridViewTextBoxColumn
End Class
