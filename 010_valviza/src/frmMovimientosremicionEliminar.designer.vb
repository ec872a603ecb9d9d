<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosremicionEliminar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMovimientosremicionEliminar))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtElabora = New SySObjects.SySTextBox()
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.facturar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSeleccionarArticulo = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.serial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.existencias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.costo_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_cotizado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.can_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.por_descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subtotaldescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subtotaliva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_debito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuenta_credito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_cuenta_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_cuenta_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTmc = New SySObjects.SySTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.mskFechaVencimiento = New SySObjects.SySMaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtObservacion = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCliente = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskFecha = New SySObjects.SySMaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNumeroFactura = New SySObjects.SySTextBox()
        Me.mskFechaAnula = New SySObjects.SySMaskedTextBox()
        Me.txtDetalleAnula = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(715, 67)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtElabora)
        Me.GroupBox1.Controls.Add(Me.dgvDatos)
        Me.GroupBox1.Controls.Add(Me.txtTmc)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.mskFechaVencimiento)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtObservacion)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCliente)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.mskFecha)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNumeroFactura)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 76)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(715, 165)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Elabora:"
        '
        'txtElabora
        '
        Me.txtElabora.Location = New System.Drawing.Point(86, 71)
        Me.txtElabora.Name = "txtElabora"
        Me.txtElabora.ReadOnly = True
        Me.txtElabora.Size = New System.Drawing.Size(611, 20)
        Me.txtElabora.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtElabora.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtElabora.SyS.FormatText = Nothing
        Me.txtElabora.SyS.MaxValue = 0.0R
        Me.txtElabora.SyS.MinValue = 0.0R
        Me.txtElabora.TabIndex = 21
        Me.txtElabora.TabStop = False
        '
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDatos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDatos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvDatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.facturar, Me.cod_articulo, Me.btnSeleccionarArticulo, Me.nom_articulo, Me.serial, Me.descripcion, Me.val_articulo, Me.existencias, Me.costo_articulo, Me.val_cotizado, Me.can_articulo, Me.iva_articulo, Me.iva, Me.por_descuento, Me.descuento, Me.subtotal, Me.subtotaldescuento, Me.subtotaliva, Me.codigo_debito, Me.cuenta_debito, Me.codigo_credito, Me.cuenta_credito, Me.codigo_cuenta_iva, Me.nombre_cuenta_iva})
        Me.dgvDatos.Enabled = False
        Me.dgvDatos.Location = New System.Drawing.Point(664, 215)
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.RowHeadersWidth = 24
        Me.dgvDatos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvDatos.RowTemplate.Height = 18
        Me.dgvDatos.Size = New System.Drawing.Size(52, 0)
        Me.dgvDatos.TabIndex = 20
        Me.dgvDatos.Visible = False
        '
        'facturar
        '
        Me.facturar.HeaderText = "Facturar"
        Me.facturar.Name = "facturar"
        Me.facturar.ReadOnly = True
        Me.facturar.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.facturar.Width = 50
        '
        'cod_articulo
        '
        Me.cod_articulo.HeaderText = "Cód. Articulo"
        Me.cod_articulo.Name = "cod_articulo"
        Me.cod_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_articulo.Width = 90
        '
        'btnSeleccionarArticulo
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = "..."
        Me.btnSeleccionarArticulo.DefaultCellStyle = DataGridViewCellStyle7
        Me.btnSeleccionarArticulo.HeaderText = ""
        Me.btnSeleccionarArticulo.Name = "btnSeleccionarArticulo"
        Me.btnSeleccionarArticulo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.btnSeleccionarArticulo.ToolTipText = "Seleccionar un artículo"
        Me.btnSeleccionarArticulo.Width = 25
        '
        'nom_articulo
        '
        Me.nom_articulo.HeaderText = "Nombre"
        Me.nom_articulo.Name = "nom_articulo"
        Me.nom_articulo.ReadOnly = True
        Me.nom_articulo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.nom_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'serial
        '
        Me.serial.HeaderText = "Serial"
        Me.serial.Name = "serial"
        '
        'descripcion
        '
        Me.descripcion.HeaderText = "Descripción"
        Me.descripcion.Name = "descripcion"
        Me.descripcion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.descripcion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descripcion.Width = 80
        '
        'val_articulo
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.val_articulo.DefaultCellStyle = DataGridViewCellStyle8
        Me.val_articulo.HeaderText = "Valor Unitario"
        Me.val_articulo.Name = "val_articulo"
        Me.val_articulo.ReadOnly = True
        Me.val_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.val_articulo.Visible = False
        Me.val_articulo.Width = 82
        '
        'existencias
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N0"
        DataGridViewCellStyle9.NullValue = "0"
        Me.existencias.DefaultCellStyle = DataGridViewCellStyle9
        Me.existencias.HeaderText = "Existencias"
        Me.existencias.Name = "existencias"
        Me.existencias.ReadOnly = True
        Me.existencias.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.existencias.Width = 62
        '
        'costo_articulo
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.costo_articulo.DefaultCellStyle = DataGridViewCellStyle10
        Me.costo_articulo.HeaderText = "costo_articulo"
        Me.costo_articulo.Name = "costo_articulo"
        Me.costo_articulo.ReadOnly = True
        Me.costo_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.costo_articulo.Visible = False
        Me.costo_articulo.Width = 82
        '
        'val_cotizado
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.val_cotizado.DefaultCellStyle = DataGridViewCellStyle11
        Me.val_cotizado.HeaderText = "Vlr. Unitario"
        Me.val_cotizado.Name = "val_cotizado"
        Me.val_cotizado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.val_cotizado.Width = 82
        '
        'can_articulo
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N0"
        DataGridViewCellStyle12.NullValue = "0"
        Me.can_articulo.DefaultCellStyle = DataGridViewCellStyle12
        Me.can_articulo.HeaderText = "can_articulo"
        Me.can_articulo.Name = "can_articulo"
        Me.can_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.can_articulo.Width = 58
        '
        'iva_articulo
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.iva_articulo.DefaultCellStyle = DataGridViewCellStyle13
        Me.iva_articulo.HeaderText = "% I.V.A."
        Me.iva_articulo.Name = "iva_articulo"
        Me.iva_articulo.ReadOnly = True
        Me.iva_articulo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.iva_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.iva_articulo.Width = 50
        '
        'iva
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.DarkGreen
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.iva.DefaultCellStyle = DataGridViewCellStyle14
        Me.iva.HeaderText = "I.V.A."
        Me.iva.Name = "iva"
        Me.iva.ReadOnly = True
        Me.iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.iva.Visible = False
        Me.iva.Width = 85
        '
        'por_descuento
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.por_descuento.DefaultCellStyle = DataGridViewCellStyle15
        Me.por_descuento.HeaderText = "% Descuento"
        Me.por_descuento.Name = "por_descuento"
        Me.por_descuento.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.por_descuento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.por_descuento.Width = 76
        '
        'descuento
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.DarkRed
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0"
        Me.descuento.DefaultCellStyle = DataGridViewCellStyle16
        Me.descuento.HeaderText = "Descuento"
        Me.descuento.Name = "descuento"
        Me.descuento.ReadOnly = True
        Me.descuento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descuento.Visible = False
        Me.descuento.Width = 85
        '
        'subtotal
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.subtotal.DefaultCellStyle = DataGridViewCellStyle17
        Me.subtotal.HeaderText = "Subtotal"
        Me.subtotal.Name = "subtotal"
        Me.subtotal.ReadOnly = True
        Me.subtotal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'subtotaldescuento
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.LavenderBlush
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0"
        Me.subtotaldescuento.DefaultCellStyle = DataGridViewCellStyle18
        Me.subtotaldescuento.HeaderText = "Subt. Descuento"
        Me.subtotaldescuento.Name = "subtotaldescuento"
        Me.subtotaldescuento.ReadOnly = True
        Me.subtotaldescuento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'subtotaliva
        '
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.Honeydew
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = "0"
        Me.subtotaliva.DefaultCellStyle = DataGridViewCellStyle19
        Me.subtotaliva.HeaderText = "Subt. I.V.A."
        Me.subtotaliva.Name = "subtotaliva"
        Me.subtotaliva.ReadOnly = True
        Me.subtotaliva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'codigo_debito
        '
        Me.codigo_debito.HeaderText = "Cód. debito"
        Me.codigo_debito.Name = "codigo_debito"
        '
        'cuenta_debito
        '
        Me.cuenta_debito.HeaderText = "Cuenta debito"
        Me.cuenta_debito.Name = "cuenta_debito"
        '
        'codigo_credito
        '
        Me.codigo_credito.HeaderText = "Cód. crédito"
        Me.codigo_credito.Name = "codigo_credito"
        '
        'cuenta_credito
        '
        Me.cuenta_credito.HeaderText = "Cuenta crédito"
        Me.cuenta_credito.Name = "cuenta_credito"
        '
        'codigo_cuenta_iva
        '
        Me.codigo_cuenta_iva.HeaderText = "Código cuenta IVA"
        Me.codigo_cuenta_iva.Name = "codigo_cuenta_iva"
        '
        'nombre_cuenta_iva
        '
        Me.nombre_cuenta_iva.HeaderText = "Nombre Cuenta IVA"
        Me.nombre_cuenta_iva.Name = "nombre_cuenta_iva"
        '
        'txtTmc
        '
        Me.txtTmc.Location = New System.Drawing.Point(611, 215)
        Me.txtTmc.Name = "txtTmc"
        Me.txtTmc.ReadOnly = True
        Me.txtTmc.Size = New System.Drawing.Size(38, 20)
        Me.txtTmc.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTmc.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTmc.SyS.FormatText = Nothing
        Me.txtTmc.SyS.MaxValue = 0.0R
        Me.txtTmc.SyS.MinValue = 0.0R
        Me.txtTmc.TabIndex = 14
        Me.txtTmc.TabStop = False
        Me.txtTmc.Text = "FVE"
        Me.txtTmc.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(611, 167)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Fecha Vence:"
        '
        'mskFechaVencimiento
        '
        Me.mskFechaVencimiento.Location = New System.Drawing.Point(611, 185)
        Me.mskFechaVencimiento.Mask = "00/00/0000"
        Me.mskFechaVencimiento.Name = "mskFechaVencimiento"
        Me.mskFechaVencimiento.ReadOnly = True
        Me.mskFechaVencimiento.Size = New System.Drawing.Size(82, 20)
        Me.mskFechaVencimiento.SyS.AllowNullValue = False
        Me.mskFechaVencimiento.SyS.AutoSelect = True
        Me.mskFechaVencimiento.SyS.AutoTab = True
        Me.mskFechaVencimiento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.mskFechaVencimiento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.mskFechaVencimiento.SyS.MaxValue = ""
        Me.mskFechaVencimiento.SyS.MinValue = ""
        Me.mskFechaVencimiento.SyS.NullValue = ""
        Me.mskFechaVencimiento.TabIndex = 14
        Me.mskFechaVencimiento.TabStop = False
        Me.mskFechaVencimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaVencimiento.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 97)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Detalles:"
        '
        'txtObservacion
        '
        Me.txtObservacion.Location = New System.Drawing.Point(86, 97)
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.ReadOnly = True
        Me.txtObservacion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacion.Size = New System.Drawing.Size(611, 41)
        Me.txtObservacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtObservacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtObservacion.SyS.FormatText = Nothing
        Me.txtObservacion.SyS.MaxValue = 0.0R
        Me.txtObservacion.SyS.MinValue = 0.0R
        Me.txtObservacion.TabIndex = 10
        Me.txtObservacion.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Cliente:"
        '
        'txtCliente
        '
        Me.txtCliente.Location = New System.Drawing.Point(86, 45)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.Size = New System.Drawing.Size(611, 20)
        Me.txtCliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtCliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtCliente.SyS.FormatText = Nothing
        Me.txtCliente.SyS.MaxValue = 0.0R
        Me.txtCliente.SyS.MinValue = 0.0R
        Me.txtCliente.TabIndex = 6
        Me.txtCliente.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(300, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Fecha:"
        '
        'mskFecha
        '
        Me.mskFecha.Location = New System.Drawing.Point(346, 19)
        Me.mskFecha.Mask = "00/00/0000"
        Me.mskFecha.Name = "mskFecha"
        Me.mskFecha.ReadOnly = True
        Me.mskFecha.Size = New System.Drawing.Size(82, 20)
        Me.mskFecha.SyS.AllowNullValue = False
        Me.mskFecha.SyS.AutoSelect = True
        Me.mskFecha.SyS.AutoTab = True
        Me.mskFecha.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.mskFecha.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.mskFecha.SyS.MaxValue = ""
        Me.mskFecha.SyS.MinValue = ""
        Me.mskFecha.SyS.NullValue = ""
        Me.mskFecha.TabIndex = 2
        Me.mskFecha.TabStop = False
        Me.mskFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFecha.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nº Remision:"
        '
        'txtNumeroFactura
        '
        Me.txtNumeroFactura.Location = New System.Drawing.Point(86, 19)
        Me.txtNumeroFactura.Name = "txtNumeroFactura"
        Me.txtNumeroFactura.Size = New System.Drawing.Size(178, 20)
        Me.txtNumeroFactura.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroFactura.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroFactura.SyS.FormatText = Nothing
        Me.txtNumeroFactura.SyS.MaxValue = 0.0R
        Me.txtNumeroFactura.SyS.MinValue = 0.0R
        Me.txtNumeroFactura.TabIndex = 0
        '
        'mskFechaAnula
        '
        Me.mskFechaAnula.Location = New System.Drawing.Point(98, 261)
        Me.mskFechaAnula.Mask = "00/00/0000"
        Me.mskFechaAnula.Name = "mskFechaAnula"
        Me.mskFechaAnula.Size = New System.Drawing.Size(114, 20)
        Me.mskFechaAnula.SyS.AllowNullValue = False
        Me.mskFechaAnula.SyS.AutoSelect = True
        Me.mskFechaAnula.SyS.AutoTab = True
        Me.mskFechaAnula.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaAnula.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaAnula.SyS.MaxValue = ""
        Me.mskFechaAnula.SyS.MinValue = ""
        Me.mskFechaAnula.SyS.NullValue = ""
        Me.mskFechaAnula.TabIndex = 8
        Me.mskFechaAnula.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaAnula.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txtDetalleAnula
        '
        Me.txtDetalleAnula.Location = New System.Drawing.Point(98, 297)
        Me.txtDetalleAnula.Multiline = True
        Me.txtDetalleAnula.Name = "txtDetalleAnula"
        Me.txtDetalleAnula.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetalleAnula.Size = New System.Drawing.Size(621, 42)
        Me.txtDetalleAnula.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDetalleAnula.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDetalleAnula.SyS.FormatText = Nothing
        Me.txtDetalleAnula.SyS.MaxValue = 0.0R
        Me.txtDetalleAnula.SyS.MinValue = 0.0R
        Me.txtDetalleAnula.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(22, 311)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Detalles:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Fecha Anula:"
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(370, 345)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
        Me.btnCancelar.TabIndex = 18
        Me.btnCancelar.Text = "&Cancelar"
        '
        'btnGuardar
        '
        Me.btnGuardar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(266, 345)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(98, 28)
        Me.btnGuardar.TabIndex = 17
        Me.btnGuardar.Text = "&Guardar"
        '
        'sst
        '
        Me.sst.AutoSize = False
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotalRegistros, Me.stbRegistroXdeY})
        Me.sst.Location = New System.Drawing.Point(0, 373)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(740, 20)
        Me.sst.TabIndex = 19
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
        'frmMovimientosremicionEliminar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(740, 393)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtDetalleAnula)
        Me.Controls.Add(Me.mskFechaAnula)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMovimientosremicionEliminar"
        Me.Text = "Eliminar Registro Remision"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtNumeroFactura As SySObjects.SySTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents mskFecha As SySObjects.SySMaskedTextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtObservacion As SySObjects.SySTextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents mskFechaVencimiento As SySObjects.SySMaskedTextBox
    Friend WithEvents mskFechaAnula As SySObjects.SySMaskedTextBox
    Friend WithEvents txtDetalleAnula As SySObjects.SySTextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnGuardar As Button
    Friend WithEvents sst As StatusStrip
    Friend WithEvents pgb As ToolStripProgressBar
    Friend WithEvents stbTotalRegistros As ToolStripStatusLabel
    Friend WithEvents stbRegistroXdeY As ToolStripStatusLabel
    Friend WithEvents txtTmc As SySObjects.SySTextBox
    Friend WithEvents dgvDatos As DataGridView
    Friend WithEvents facturar As DataGridViewCheckBoxColumn
    Friend WithEvents cod_articulo As DataGridViewTextBoxColumn
    Friend WithEvents btnSeleccionarArticulo As DataGridViewButtonColumn
    Friend WithEvents nom_articulo As DataGridViewTextBoxColumn
    Friend WithEvents serial As DataGridViewTextBoxColumn
    Friend WithEvents descripcion As DataGridViewTextBoxColumn
    Friend WithEvents val_articulo As DataGridViewTextBoxColumn
    Friend WithEvents existencias As DataGridViewTextBoxColumn
    Friend WithEvents costo_articulo As DataGridViewTextBoxColumn
    Friend WithEvents val_cotizado As DataGridViewTextBoxColumn
    Friend WithEvents can_articulo As DataGridViewTextBoxColumn
    Friend WithEvents iva_articulo As DataGridViewTextBoxColumn
    Friend WithEvents iva As DataGridViewTextBoxColumn
    Friend WithEvents por_descuento As DataGridViewTextBoxColumn
    Friend WithEvents descuento As DataGridViewTextBoxColumn
    Friend WithEvents subtotal As DataGridViewTextBoxColumn
    Friend WithEvents subtotaldescuento As DataGridViewTextBoxColumn
    Friend WithEvents subtotaliva As DataGridViewTextBoxColumn
    Friend WithEvents codigo_debito As DataGridViewTextBoxColumn
    Friend WithEvents cuenta_debito As DataGridViewTextBoxColumn
    Friend WithEvents codigo_credito As DataGridViewTextBoxColumn
    Friend WithEvents cuenta_credito As DataGridViewTextBoxColumn
    Friend WithEvents codigo_cuenta_iva As DataGridViewTextBoxColumn
    Friend WithEvents nombre_cuenta_iva As DataGridViewTextBoxColumn
    Friend WithEvents Label5 As Label
    Friend WithEvents txtCliente As SySObjects.SySTextBox
    Friend WithEvents txtElabora As SySObjects.SySTextBox
    Friend WithEvents Label6 As Label
End Class
