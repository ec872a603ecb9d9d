<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdenCompra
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtValorDisponibilidad = New SySObjects.SySTextBox()
        Me.txtObservacion = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTercero = New SySObjects.SySTextBox()
        Me.btnSeleccionarTercero = New System.Windows.Forms.Button()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumDisponibilidad = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskFecha = New SySObjects.SySMaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumOrden = New SySObjects.SySTextBox()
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblValorLetras = New System.Windows.Forms.Label()
        Me.txtTotal = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTotalIVA = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSubTotal = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.spl = New System.Windows.Forms.SplitContainer()
        Me.grp.SuspendLayout()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.spl.Panel1.SuspendLayout()
        Me.spl.Panel2.SuspendLayout()
        Me.spl.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.txtValorDisponibilidad)
        Me.grp.Controls.Add(Me.txtObservacion)
        Me.grp.Controls.Add(Me.Label6)
        Me.grp.Controls.Add(Me.txtTercero)
        Me.grp.Controls.Add(Me.btnSeleccionarTercero)
        Me.grp.Controls.Add(Me.txtIdentificacion)
        Me.grp.Controls.Add(Me.Label5)
        Me.grp.Controls.Add(Me.Label4)
        Me.grp.Controls.Add(Me.txtNumDisponibilidad)
        Me.grp.Controls.Add(Me.Label3)
        Me.grp.Controls.Add(Me.mskFecha)
        Me.grp.Controls.Add(Me.Label2)
        Me.grp.Controls.Add(Me.txtNumOrden)
        Me.grp.Controls.Add(Me.Label1)
        Me.grp.Location = New System.Drawing.Point(19, 4)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(711, 116)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtValorDisponibilidad
        '
        Me.txtValorDisponibilidad.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorDisponibilidad.Enabled = False
        Me.txtValorDisponibilidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorDisponibilidad.ForeColor = System.Drawing.Color.Red
        Me.txtValorDisponibilidad.Location = New System.Drawing.Point(596, 18)
        Me.txtValorDisponibilidad.MaxLength = 10
        Me.txtValorDisponibilidad.Name = "txtValorDisponibilidad"
        Me.txtValorDisponibilidad.Size = New System.Drawing.Size(104, 20)
        Me.txtValorDisponibilidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorDisponibilidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorDisponibilidad.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numerico
        Me.txtValorDisponibilidad.SyS.FormatText = Nothing
        Me.txtValorDisponibilidad.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorDisponibilidad.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorDisponibilidad.TabIndex = 7
        Me.txtValorDisponibilidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtValorDisponibilidad.Visible = False
        '
        'txtObservacion
        '
        Me.txtObservacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtObservacion.Enabled = False
        Me.txtObservacion.Location = New System.Drawing.Point(92, 70)
        Me.txtObservacion.MaxLength = 500
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.Size = New System.Drawing.Size(608, 40)
        Me.txtObservacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtObservacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtObservacion.SyS.FormatText = Nothing
        Me.txtObservacion.SyS.MaxValue = 0.0R
        Me.txtObservacion.SyS.MinValue = 0.0R
        Me.txtObservacion.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Detalles:"
        '
        'txtTercero
        '
        Me.txtTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtTercero.Enabled = False
        Me.txtTercero.Location = New System.Drawing.Point(236, 44)
        Me.txtTercero.Name = "txtTercero"
        Me.txtTercero.Size = New System.Drawing.Size(464, 20)
        Me.txtTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTercero.SyS.FormatText = Nothing
        Me.txtTercero.SyS.MaxValue = 0.0R
        Me.txtTercero.SyS.MinValue = 0.0R
        Me.txtTercero.TabIndex = 11
        '
        'btnSeleccionarTercero
        '
        Me.btnSeleccionarTercero.Enabled = False
        Me.btnSeleccionarTercero.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarTercero.Location = New System.Drawing.Point(200, 40)
        Me.btnSeleccionarTercero.Name = "btnSeleccionarTercero"
        Me.btnSeleccionarTercero.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarTercero.TabIndex = 10
        Me.btnSeleccionarTercero.Text = "..."
        Me.btnSeleccionarTercero.UseVisualStyleBackColor = True
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtIdentificacion.Enabled = False
        Me.txtIdentificacion.Location = New System.Drawing.Point(92, 44)
        Me.txtIdentificacion.MaxLength = 15
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(100, 20)
        Me.txtIdentificacion.SyS.AutoTab = False
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Entero_grande
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtIdentificacion.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtIdentificacion.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Proveedor:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(548, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Valor $:"
        Me.Label4.Visible = False
        '
        'txtNumDisponibilidad
        '
        Me.txtNumDisponibilidad.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumDisponibilidad.Enabled = False
        Me.txtNumDisponibilidad.Location = New System.Drawing.Point(436, 18)
        Me.txtNumDisponibilidad.MaxLength = 100
        Me.txtNumDisponibilidad.Name = "txtNumDisponibilidad"
        Me.txtNumDisponibilidad.Size = New System.Drawing.Size(100, 20)
        Me.txtNumDisponibilidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumDisponibilidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumDisponibilidad.SyS.FormatText = Nothing
        Me.txtNumDisponibilidad.SyS.MaxValue = 0.0R
        Me.txtNumDisponibilidad.SyS.MinValue = 0.0R
        Me.txtNumDisponibilidad.TabIndex = 5
        Me.txtNumDisponibilidad.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(360, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "No. Dispon.:"
        Me.Label3.Visible = False
        '
        'mskFecha
        '
        Me.mskFecha.BackColor = System.Drawing.SystemColors.Control
        Me.mskFecha.Enabled = False
        Me.mskFecha.Location = New System.Drawing.Point(248, 18)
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
        Me.mskFecha.TabIndex = 3
        Me.mskFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFecha.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fecha"
        '
        'txtNumOrden
        '
        Me.txtNumOrden.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumOrden.Enabled = False
        Me.txtNumOrden.Location = New System.Drawing.Point(92, 18)
        Me.txtNumOrden.Name = "txtNumOrden"
        Me.txtNumOrden.Size = New System.Drawing.Size(100, 20)
        Me.txtNumOrden.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumOrden.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumOrden.SyS.FormatText = Nothing
        Me.txtNumOrden.SyS.MaxValue = 0.0R
        Me.txtNumOrden.SyS.MinValue = 0.0R
        Me.txtNumOrden.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "No. Orden"
        '
        'dgvDetalle
        '
        Me.dgvDetalle.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDetalle.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDetalle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_articulo, Me.btnBuscarArticulo, Me.nom_articulo, Me.descripcion, Me.can_articulo, Me.val_articulo, Me.iva_articulo, Me.iva, Me.total})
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = "0"
        Me.can_articulo.DefaultCellStyle = DataGridViewCellStyle7
        Me.can_articulo.HeaderText = "can_articulo"
        Me.can_articulo.Name = "can_articulo"
        Me.can_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'val_articulo
        '
        Me.val_articulo.DataPropertyName = "val_articulo"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.val_articulo.DefaultCellStyle = DataGridViewCellStyle8
        Me.val_articulo.HeaderText = "Val. Unitario"
        Me.val_articulo.Name = "val_articulo"
        Me.val_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.val_articulo.ToolTipText = "Valor unitario"
        '
        'iva_articulo
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.iva_articulo.DefaultCellStyle = DataGridViewCellStyle9
        Me.iva_articulo.HeaderText = "% I.V.A"
        Me.iva_articulo.Name = "iva_articulo"
        Me.iva_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'iva
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.iva.DefaultCellStyle = DataGridViewCellStyle10
        Me.iva.HeaderText = "I.V.A."
        Me.iva.Name = "iva"
        Me.iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'total
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.total.DefaultCellStyle = DataGridViewCellStyle11
        Me.total.HeaderText = "Total"
        Me.total.Name = "total"
        Me.total.ReadOnly = True
        Me.total.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblValorLetras)
        Me.GroupBox1.Controls.Add(Me.txtTotal)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtTotalIVA)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtSubTotal)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(728, 96)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(9, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Valor orden compra: "
        '
        'lblValorLetras
        '
        Me.lblValorLetras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValorLetras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValorLetras.ForeColor = System.Drawing.Color.Red
        Me.lblValorLetras.Location = New System.Drawing.Point(7, 36)
        Me.lblValorLetras.Name = "lblValorLetras"
        Me.lblValorLetras.Size = New System.Drawing.Size(383, 52)
        Me.lblValorLetras.TabIndex = 1
        Me.lblValorLetras.Text = "Valor letras"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.Color.Red
        Me.txtTotal.Location = New System.Drawing.Point(553, 71)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(192, 20)
        Me.txtTotal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotal.SyS.FormatText = Nothing
        Me.txtTotal.SyS.MaxValue = 0.0R
        Me.txtTotal.SyS.MinValue = 0.0R
        Me.txtTotal.TabIndex = 7
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(477, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "TOTAL: $"
        '
        'txtTotalIVA
        '
        Me.txtTotalIVA.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalIVA.ForeColor = System.Drawing.Color.Green
        Me.txtTotalIVA.Location = New System.Drawing.Point(553, 46)
        Me.txtTotalIVA.Name = "txtTotalIVA"
        Me.txtTotalIVA.ReadOnly = True
        Me.txtTotalIVA.Size = New System.Drawing.Size(192, 20)
        Me.txtTotalIVA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIVA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIVA.SyS.FormatText = Nothing
        Me.txtTotalIVA.SyS.MaxValue = 0.0R
        Me.txtTotalIVA.SyS.MinValue = 0.0R
        Me.txtTotalIVA.TabIndex = 5
        Me.txtTotalIVA.TabStop = False
        Me.txtTotalIVA.Text = "0"
        Me.txtTotalIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(477, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "I.V.A."
        '
        'txtSubTotal
        '
        Me.txtSubTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSubTotal.Location = New System.Drawing.Point(553, 22)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.ReadOnly = True
        Me.txtSubTotal.Size = New System.Drawing.Size(192, 20)
        Me.txtSubTotal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtSubTotal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtSubTotal.SyS.FormatText = Nothing
        Me.txtSubTotal.SyS.MaxValue = 0.0R
        Me.txtSubTotal.SyS.MinValue = 0.0R
        Me.txtSubTotal.TabIndex = 3
        Me.txtSubTotal.TabStop = False
        Me.txtSubTotal.Text = "0"
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(477, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Subtotal:"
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
        '
        'spl.Panel2
        '
        Me.spl.Panel2.Controls.Add(Me.GroupBox1)
        Me.spl.Size = New System.Drawing.Size(728, 304)
        Me.spl.SplitterDistance = 204
        Me.spl.TabIndex = 12
        '
        'frmOrdenCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 426)
        Me.Controls.Add(Me.spl)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmOrdenCompra"
        Me.Text = "Orden de pedido/compra"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.spl.Panel1.ResumeLayout(False)
        Me.spl.Panel2.ResumeLayout(False)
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
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNumDisponibilidad As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskFecha As SySObjects.SySMaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumOrden As SySObjects.SySTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtObservacion As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTercero As SySObjects.SySTextBox
    Friend WithEvents btnSeleccionarTercero As System.Windows.Forms.Button
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As SySObjects.SySTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTotalIVA As SySObjects.SySTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSubTotal As SySObjects.SySTextBox
    Friend WithEvents tsmGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepGuardar As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmInsertarFila As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEliminarFila As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtValorDisponibilidad As SySObjects.SySTextBox
    Friend WithEvents spl As System.Windows.Forms.SplitContainer
    Friend WithEvents lblValorLetras As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cod_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnBuscarArticulo As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents nom_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents can_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
