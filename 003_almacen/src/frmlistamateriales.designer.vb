<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlistamateriales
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.grpManejaSerie = New System.Windows.Forms.GroupBox()
        Me.rbtkit = New SySObjects.SySRadioButton()
        Me.rbtfabrica = New SySObjects.SySRadioButton()
        Me.txteficiencia = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtredondeo = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mskfechahasta = New SySObjects.SySMaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskFecha = New SySObjects.SySMaskedTextBox()
        Me.txtsecuencia = New SySObjects.SySTextBox()
        Me.txtproducto = New SySObjects.SySTextBox()
        Me.txtreferencia = New SySObjects.SySTextBox()
        Me.txtcodigoproducto = New SySObjects.SySTextBox()
        Me.btnSeleccionararticulo = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvDetalle = New System.Windows.Forms.DataGridView()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnBuscarArticulo = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.can_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_desde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_hasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepGuardar = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmInsertarFila = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminarFila = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.spl = New System.Windows.Forms.SplitContainer()
        Me.grp.SuspendLayout()
        Me.grpManejaSerie.SuspendLayout()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        CType(Me.spl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spl.Panel1.SuspendLayout()
        Me.spl.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.grpManejaSerie)
        Me.grp.Controls.Add(Me.txteficiencia)
        Me.grp.Controls.Add(Me.Label11)
        Me.grp.Controls.Add(Me.txtredondeo)
        Me.grp.Controls.Add(Me.Label6)
        Me.grp.Controls.Add(Me.mskfechahasta)
        Me.grp.Controls.Add(Me.Label4)
        Me.grp.Controls.Add(Me.Label2)
        Me.grp.Controls.Add(Me.mskFecha)
        Me.grp.Controls.Add(Me.txtsecuencia)
        Me.grp.Controls.Add(Me.txtproducto)
        Me.grp.Controls.Add(Me.txtreferencia)
        Me.grp.Controls.Add(Me.txtcodigoproducto)
        Me.grp.Controls.Add(Me.btnSeleccionararticulo)
        Me.grp.Controls.Add(Me.Label5)
        Me.grp.Controls.Add(Me.Label3)
        Me.grp.Controls.Add(Me.Label1)
        Me.grp.Location = New System.Drawing.Point(19, 4)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(711, 133)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'grpManejaSerie
        '
        Me.grpManejaSerie.Controls.Add(Me.rbtkit)
        Me.grpManejaSerie.Controls.Add(Me.rbtfabrica)
        Me.grpManejaSerie.Location = New System.Drawing.Point(387, 71)
        Me.grpManejaSerie.Name = "grpManejaSerie"
        Me.grpManejaSerie.Size = New System.Drawing.Size(313, 43)
        Me.grpManejaSerie.TabIndex = 38
        Me.grpManejaSerie.TabStop = False
        Me.grpManejaSerie.Text = "Tipo de LDM"
        '
        'rbtkit
        '
        Me.rbtkit.AutoSize = True
        Me.rbtkit.Location = New System.Drawing.Point(157, 18)
        Me.rbtkit.Name = "rbtkit"
        Me.rbtkit.Size = New System.Drawing.Size(134, 17)
        Me.rbtkit.SyS.AutoTab = True
        Me.rbtkit.TabIndex = 1
        Me.rbtkit.Text = "Enviar en conjunto (kit)"
        Me.rbtkit.UseVisualStyleBackColor = True
        '
        'rbtfabrica
        '
        Me.rbtfabrica.AutoSize = True
        Me.rbtfabrica.Checked = True
        Me.rbtfabrica.Location = New System.Drawing.Point(39, 19)
        Me.rbtfabrica.Name = "rbtfabrica"
        Me.rbtfabrica.Size = New System.Drawing.Size(109, 17)
        Me.rbtfabrica.SyS.AutoTab = True
        Me.rbtfabrica.TabIndex = 0
        Me.rbtfabrica.TabStop = True
        Me.rbtfabrica.Text = "Fabricar Producto"
        Me.rbtfabrica.UseVisualStyleBackColor = True
        '
        'txteficiencia
        '
        Me.txteficiencia.BackColor = System.Drawing.SystemColors.Control
        Me.txteficiencia.Enabled = False
        Me.txteficiencia.Location = New System.Drawing.Point(335, 84)
        Me.txteficiencia.MaxLength = 3
        Me.txteficiencia.Name = "txteficiencia"
        Me.txteficiencia.Size = New System.Drawing.Size(45, 20)
        Me.txteficiencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txteficiencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txteficiencia.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txteficiencia.SyS.FormatText = Nothing
        Me.txteficiencia.SyS.MaxValue = 9.223372036854776E+18R
        Me.txteficiencia.SyS.MinValue = -9.223372036854776E+18R
        Me.txteficiencia.SyS.NullValue = "0"
        Me.txteficiencia.TabIndex = 37
        Me.txteficiencia.Text = "0"
        Me.txteficiencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(201, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 13)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "Eficiencia Del producto:"
        '
        'txtredondeo
        '
        Me.txtredondeo.BackColor = System.Drawing.SystemColors.Control
        Me.txtredondeo.Enabled = False
        Me.txtredondeo.Location = New System.Drawing.Point(138, 84)
        Me.txtredondeo.MaxLength = 3
        Me.txtredondeo.Name = "txtredondeo"
        Me.txtredondeo.Size = New System.Drawing.Size(45, 20)
        Me.txtredondeo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtredondeo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtredondeo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtredondeo.SyS.FormatText = Nothing
        Me.txtredondeo.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtredondeo.SyS.MinValue = -9.223372036854776E+18R
        Me.txtredondeo.SyS.NullValue = "0"
        Me.txtredondeo.TabIndex = 35
        Me.txtredondeo.Text = "0"
        Me.txtredondeo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Redondeo Del producto:"
        '
        'mskfechahasta
        '
        Me.mskfechahasta.BackColor = System.Drawing.SystemColors.Control
        Me.mskfechahasta.Enabled = False
        Me.mskfechahasta.Location = New System.Drawing.Point(538, 48)
        Me.mskfechahasta.Mask = "##/##/####"
        Me.mskfechahasta.Name = "mskfechahasta"
        Me.mskfechahasta.Size = New System.Drawing.Size(100, 20)
        Me.mskfechahasta.SyS.AllowNullValue = False
        Me.mskfechahasta.SyS.AutoSelect = True
        Me.mskfechahasta.SyS.AutoTab = True
        Me.mskfechahasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskfechahasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskfechahasta.SyS.MaxValue = ""
        Me.mskfechahasta.SyS.MinValue = ""
        Me.mskfechahasta.SyS.NullValue = ""
        Me.mskfechahasta.TabIndex = 33
        Me.mskfechahasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskfechahasta.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(462, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Valido Hasta:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(201, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Valido desde:"
        '
        'mskFecha
        '
        Me.mskFecha.BackColor = System.Drawing.SystemColors.Control
        Me.mskFecha.Enabled = False
        Me.mskFecha.Location = New System.Drawing.Point(335, 48)
        Me.mskFecha.Mask = "##/##/####"
        Me.mskFecha.Name = "mskFecha"
        Me.mskFecha.Size = New System.Drawing.Size(100, 20)
        Me.mskFecha.SyS.AllowNullValue = False
        Me.mskFecha.SyS.AutoSelect = True
        Me.mskFecha.SyS.AutoTab = True
        Me.mskFecha.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecha.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecha.SyS.MaxValue = ""
        Me.mskFecha.SyS.MinValue = ""
        Me.mskFecha.SyS.NullValue = ""
        Me.mskFecha.TabIndex = 30
        Me.mskFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFecha.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txtsecuencia
        '
        Me.txtsecuencia.BackColor = System.Drawing.SystemColors.Control
        Me.txtsecuencia.Enabled = False
        Me.txtsecuencia.Location = New System.Drawing.Point(138, 48)
        Me.txtsecuencia.MaxLength = 3
        Me.txtsecuencia.Name = "txtsecuencia"
        Me.txtsecuencia.Size = New System.Drawing.Size(45, 20)
        Me.txtsecuencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtsecuencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtsecuencia.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtsecuencia.SyS.FormatText = Nothing
        Me.txtsecuencia.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtsecuencia.SyS.MinValue = -9.223372036854776E+18R
        Me.txtsecuencia.SyS.NullValue = "0"
        Me.txtsecuencia.TabIndex = 29
        Me.txtsecuencia.Text = "0"
        Me.txtsecuencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtproducto
        '
        Me.txtproducto.BackColor = System.Drawing.SystemColors.Control
        Me.txtproducto.Enabled = False
        Me.txtproducto.Location = New System.Drawing.Point(267, 15)
        Me.txtproducto.Name = "txtproducto"
        Me.txtproducto.Size = New System.Drawing.Size(197, 20)
        Me.txtproducto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtproducto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtproducto.SyS.FormatText = Nothing
        Me.txtproducto.SyS.MaxValue = 0R
        Me.txtproducto.SyS.MinValue = 0R
        Me.txtproducto.TabIndex = 16
        '
        'txtreferencia
        '
        Me.txtreferencia.BackColor = System.Drawing.SystemColors.Control
        Me.txtreferencia.Enabled = False
        Me.txtreferencia.Location = New System.Drawing.Point(538, 15)
        Me.txtreferencia.MaxLength = 20
        Me.txtreferencia.Name = "txtreferencia"
        Me.txtreferencia.Size = New System.Drawing.Size(162, 20)
        Me.txtreferencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtreferencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtreferencia.SyS.FormatText = Nothing
        Me.txtreferencia.SyS.MaxValue = 0R
        Me.txtreferencia.SyS.MinValue = 0R
        Me.txtreferencia.TabIndex = 15
        '
        'txtcodigoproducto
        '
        Me.txtcodigoproducto.BackColor = System.Drawing.SystemColors.Control
        Me.txtcodigoproducto.Enabled = False
        Me.txtcodigoproducto.Location = New System.Drawing.Point(90, 15)
        Me.txtcodigoproducto.MaxLength = 20
        Me.txtcodigoproducto.Name = "txtcodigoproducto"
        Me.txtcodigoproducto.Size = New System.Drawing.Size(137, 20)
        Me.txtcodigoproducto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcodigoproducto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcodigoproducto.SyS.FormatText = Nothing
        Me.txtcodigoproducto.SyS.MaxValue = 0R
        Me.txtcodigoproducto.SyS.MinValue = 0R
        Me.txtcodigoproducto.TabIndex = 14
        '
        'btnSeleccionararticulo
        '
        Me.btnSeleccionararticulo.Enabled = False
        Me.btnSeleccionararticulo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionararticulo.Location = New System.Drawing.Point(234, 11)
        Me.btnSeleccionararticulo.Name = "btnSeleccionararticulo"
        Me.btnSeleccionararticulo.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionararticulo.TabIndex = 10
        Me.btnSeleccionararticulo.Text = "..."
        Me.btnSeleccionararticulo.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Secuencia:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(473, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Referencia:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Producto"
        '
        'dgvDetalle
        '
        Me.dgvDetalle.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDetalle.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvDetalle.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDetalle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_articulo, Me.btnBuscarArticulo, Me.nom_articulo, Me.descripcion, Me.can_articulo, Me.val_articulo, Me.iva_articulo, Me.iva, Me.total, Me.fec_desde, Me.fec_hasta})
        Me.dgvDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetalle.Enabled = False
        Me.dgvDetalle.Location = New System.Drawing.Point(0, 0)
        Me.dgvDetalle.Name = "dgvDetalle"
        Me.dgvDetalle.RowHeadersWidth = 24
        Me.dgvDetalle.RowTemplate.Height = 18
        Me.dgvDetalle.Size = New System.Drawing.Size(728, 204)
        Me.dgvDetalle.TabIndex = 1
        '
        'cod_articulo
        '
        Me.cod_articulo.HeaderText = "Código"
        Me.cod_articulo.Name = "cod_articulo"
        Me.cod_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnBuscarArticulo
        '
        Me.btnBuscarArticulo.HeaderText = "..."
        Me.btnBuscarArticulo.Name = "btnBuscarArticulo"
        Me.btnBuscarArticulo.Width = 24
        '
        'nom_articulo
        '
        Me.nom_articulo.HeaderText = "Articulo"
        Me.nom_articulo.Name = "nom_articulo"
        Me.nom_articulo.ReadOnly = True
        Me.nom_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_articulo.Width = 160
        '
        'descripcion
        '
        Me.descripcion.HeaderText = "Descripción"
        Me.descripcion.Name = "descripcion"
        Me.descripcion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descripcion.Width = 120
        '
        'can_articulo
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N0"
        DataGridViewCellStyle14.NullValue = "0"
        Me.can_articulo.DefaultCellStyle = DataGridViewCellStyle14
        Me.can_articulo.HeaderText = "can_articulo"
        Me.can_articulo.Name = "can_articulo"
        Me.can_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'val_articulo
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.val_articulo.DefaultCellStyle = DataGridViewCellStyle15
        Me.val_articulo.HeaderText = "Val. Unitario"
        Me.val_articulo.Name = "val_articulo"
        Me.val_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.val_articulo.ToolTipText = "Valor unitario"
        Me.val_articulo.Visible = False
        '
        'iva_articulo
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0"
        Me.iva_articulo.DefaultCellStyle = DataGridViewCellStyle16
        Me.iva_articulo.HeaderText = "% I.V.A"
        Me.iva_articulo.Name = "iva_articulo"
        Me.iva_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.iva_articulo.Visible = False
        '
        'iva
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.iva.DefaultCellStyle = DataGridViewCellStyle17
        Me.iva.HeaderText = "I.V.A."
        Me.iva.Name = "iva"
        Me.iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.iva.Visible = False
        '
        'total
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0"
        Me.total.DefaultCellStyle = DataGridViewCellStyle18
        Me.total.HeaderText = "Total"
        Me.total.Name = "total"
        Me.total.ReadOnly = True
        Me.total.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.total.Visible = False
        '
        'fec_desde
        '
        DataGridViewCellStyle19.Format = "d"
        DataGridViewCellStyle19.NullValue = "01/01/2000"
        Me.fec_desde.DefaultCellStyle = DataGridViewCellStyle19
        Me.fec_desde.HeaderText = "Valido desde"
        Me.fec_desde.Name = "fec_desde"
        Me.fec_desde.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'fec_hasta
        '
        DataGridViewCellStyle20.Format = "d"
        DataGridViewCellStyle20.NullValue = "01/01/2000"
        Me.fec_hasta.DefaultCellStyle = DataGridViewCellStyle20
        Me.fec_hasta.HeaderText = "Valido Hasta"
        Me.fec_hasta.Name = "fec_hasta"
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(772, 24)
        Me.MainMenu1.TabIndex = 11
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmCerrar, Me.tsmSep1, Me.tsmGuardar, Me.sepGuardar, Me.tsmModificar, Me.tsmSep3, Me.tsmBuscar, Me.tsmSep4, Me.tsmImprimir, Me.tsmSep5, Me.tsmInsertarFila, Me.tsmEliminarFila, Me.ToolStripMenuItem1, Me.tsmSalir})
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
        'tsmGuardar
        '
        Me.tsmGuardar.Name = "tsmGuardar"
        Me.tsmGuardar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmGuardar.Size = New System.Drawing.Size(170, 22)
        Me.tsmGuardar.Text = "Guardar"
        '
        'sepGuardar
        '
        Me.sepGuardar.Name = "sepGuardar"
        Me.sepGuardar.Size = New System.Drawing.Size(167, 6)
        '
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmModificar.Size = New System.Drawing.Size(170, 22)
        Me.tsmModificar.Text = "&Modificar"
        '
        'tsmSep3
        '
        Me.tsmSep3.Name = "tsmSep3"
        Me.tsmSep3.Size = New System.Drawing.Size(167, 6)
        '
        'tsmBuscar
        '
        Me.tsmBuscar.Name = "tsmBuscar"
        Me.tsmBuscar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.tsmBuscar.Size = New System.Drawing.Size(170, 22)
        Me.tsmBuscar.Text = "&Buscar"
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
        'tsmInsertarFila
        '
        Me.tsmInsertarFila.Enabled = False
        Me.tsmInsertarFila.Name = "tsmInsertarFila"
        Me.tsmInsertarFila.Size = New System.Drawing.Size(170, 22)
        Me.tsmInsertarFila.Text = "Insertar fila"
        '
        'tsmEliminarFila
        '
        Me.tsmEliminarFila.Enabled = False
        Me.tsmEliminarFila.Name = "tsmEliminarFila"
        Me.tsmEliminarFila.Size = New System.Drawing.Size(170, 22)
        Me.tsmEliminarFila.Text = "Eliminar fila"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(167, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'spl
        '
        Me.spl.Location = New System.Drawing.Point(4, 116)
        Me.spl.Name = "spl"
        Me.spl.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spl.Panel1
        '
        Me.spl.Panel1.Controls.Add(Me.dgvDetalle)
        Me.spl.Size = New System.Drawing.Size(728, 304)
        Me.spl.SplitterDistance = 204
        Me.spl.TabIndex = 12
        '
        'frmlistamateriales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(772, 355)
        Me.Controls.Add(Me.spl)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmlistamateriales"
        Me.Text = "Lista de Materiales"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.grpManejaSerie.ResumeLayout(False)
        Me.grpManejaSerie.PerformLayout()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.spl.Panel1.ResumeLayout(False)
        CType(Me.spl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Friend WithEvents dgvDetalle As System.Windows.Forms.DataGridView
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmBuscar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmImprimir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSeleccionararticulo As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tsmGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepGuardar As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmInsertarFila As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEliminarFila As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents spl As System.Windows.Forms.SplitContainer
    Friend WithEvents txtreferencia As SySObjects.SySTextBox
    Friend WithEvents txtcodigoproducto As SySObjects.SySTextBox
    Friend WithEvents txtproducto As SySObjects.SySTextBox
    Friend WithEvents txtsecuencia As SySObjects.SySTextBox
    Friend WithEvents mskfechahasta As SySObjects.SySMaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskFecha As SySObjects.SySMaskedTextBox
    Friend WithEvents txteficiencia As SySObjects.SySTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtredondeo As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grpManejaSerie As System.Windows.Forms.GroupBox
    Friend WithEvents rbtkit As SySObjects.SySRadioButton
    Friend WithEvents rbtfabrica As SySObjects.SySRadioButton
    Friend WithEvents cod_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnBuscarArticulo As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents nom_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents can_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fec_desde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fec_hasta As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
