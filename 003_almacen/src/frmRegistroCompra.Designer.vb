<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistroCompra
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpTrimestre = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAño = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboTrimestre = New SySObjects.SySComboBox()
        Me.grdSubgrupo = New System.Windows.Forms.DataGridView()
        Me.CodGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodSubGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomSubGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbgSubGrupo = New System.Windows.Forms.DataGridView()
        Me.chk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Cod_SubGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_SubGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dbgGrupo = New System.Windows.Forms.DataGridView()
        Me.Cod_Grupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_Grupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBuscar = New System.Windows.Forms.Panel()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.pnlAsignar = New System.Windows.Forms.Panel()
        Me.chkTodos = New SySObjects.SySCheckBox()
        Me.btnEliminarFila = New System.Windows.Forms.Button()
        Me.btnAsignar = New System.Windows.Forms.Button()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.grdDetalle = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.grpArchivo = New System.Windows.Forms.GroupBox()
        Me.btnExportar = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtArchivoEntidad = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtArchivoCompraMedicamento = New SySObjects.SySTextBox()
        Me.grdEntidad = New System.Windows.Forms.DataGridView()
        Me.tipo_registro2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_Archivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo_Entidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero_entidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.digito_verificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sucursal_entidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.año = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mes_inicial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mes_final = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_registros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_compras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_recobros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tipo_registro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.consecutivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mes_reporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio_minimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio_maximo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.compra_neta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_unidades = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.factura_minima = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.factura_maxima = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpTrimestre.SuspendLayout()
        CType(Me.grdSubgrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dbgSubGrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbgGrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBuscar.SuspendLayout()
        Me.pnlAsignar.SuspendLayout()
        Me.tbc.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.grdDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.grpArchivo.SuspendLayout()
        CType(Me.grdEntidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpTrimestre
        '
        Me.grpTrimestre.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpTrimestre.Controls.Add(Me.Label2)
        Me.grpTrimestre.Controls.Add(Me.txtAño)
        Me.grpTrimestre.Controls.Add(Me.Label1)
        Me.grpTrimestre.Controls.Add(Me.cboTrimestre)
        Me.grpTrimestre.Location = New System.Drawing.Point(142, 6)
        Me.grpTrimestre.Name = "grpTrimestre"
        Me.grpTrimestre.Size = New System.Drawing.Size(404, 73)
        Me.grpTrimestre.TabIndex = 0
        Me.grpTrimestre.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(52, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Año:"
        '
        'txtAño
        '
        Me.txtAño.Location = New System.Drawing.Point(112, 44)
        Me.txtAño.Name = "txtAño"
        Me.txtAño.Size = New System.Drawing.Size(232, 20)
        Me.txtAño.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAño.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAño.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.dtmEntero
        Me.txtAño.SyS.FormatText = Nothing
        Me.txtAño.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtAño.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtAño.TabIndex = 3
        Me.txtAño.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(52, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Trimestre:"
        '
        'cboTrimestre
        '
        Me.cboTrimestre.BackColor = System.Drawing.Color.White
        Me.cboTrimestre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTrimestre.FormattingEnabled = True
        Me.cboTrimestre.Items.AddRange(New Object() {"Enero - Marzo", "Abril - Junio", "Julio - Septiembre", "Octubre -Diciembre"})
        Me.cboTrimestre.Location = New System.Drawing.Point(112, 16)
        Me.cboTrimestre.Name = "cboTrimestre"
        Me.cboTrimestre.Size = New System.Drawing.Size(232, 21)
        Me.cboTrimestre.SyS.AllowNullValue = False
        Me.cboTrimestre.SyS.AutoTab = True
        Me.cboTrimestre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTrimestre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTrimestre.TabIndex = 1
        '
        'grdSubgrupo
        '
        Me.grdSubgrupo.AllowUserToAddRows = False
        Me.grdSubgrupo.AllowUserToDeleteRows = False
        Me.grdSubgrupo.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.grdSubgrupo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSubgrupo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodGrupo, Me.NomGrupo, Me.CodSubGrupo, Me.NomSubGrupo})
        Me.TableLayoutPanel1.SetColumnSpan(Me.grdSubgrupo, 2)
        Me.grdSubgrupo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSubgrupo.Location = New System.Drawing.Point(3, 196)
        Me.grdSubgrupo.MultiSelect = False
        Me.grdSubgrupo.Name = "grdSubgrupo"
        Me.grdSubgrupo.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSubgrupo.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdSubgrupo.RowHeadersWidth = 24
        Me.grdSubgrupo.RowTemplate.Height = 18
        Me.grdSubgrupo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSubgrupo.Size = New System.Drawing.Size(694, 157)
        Me.grdSubgrupo.TabIndex = 3
        '
        'CodGrupo
        '
        Me.CodGrupo.HeaderText = "Código Grupo"
        Me.CodGrupo.Name = "CodGrupo"
        Me.CodGrupo.ReadOnly = True
        Me.CodGrupo.Width = 80
        '
        'NomGrupo
        '
        Me.NomGrupo.HeaderText = "Grupo"
        Me.NomGrupo.Name = "NomGrupo"
        Me.NomGrupo.ReadOnly = True
        Me.NomGrupo.Width = 375
        '
        'CodSubGrupo
        '
        Me.CodSubGrupo.HeaderText = "Código Subgrupo"
        Me.CodSubGrupo.Name = "CodSubGrupo"
        Me.CodSubGrupo.ReadOnly = True
        '
        'NomSubGrupo
        '
        Me.NomSubGrupo.HeaderText = "Subgrupo"
        Me.NomSubGrupo.Name = "NomSubGrupo"
        Me.NomSubGrupo.ReadOnly = True
        Me.NomSubGrupo.Width = 375
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(724, 24)
        Me.MainMenu1.TabIndex = 5
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCerrar, Me.ToolStripMenuItem2, Me.tsmGuardar, Me.ToolStripMenuItem1, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmCerrar
        '
        Me.tsmCerrar.Name = "tsmCerrar"
        Me.tsmCerrar.Size = New System.Drawing.Size(158, 22)
        Me.tsmCerrar.Text = "&Cerrar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(155, 6)
        Me.ToolStripMenuItem2.Visible = False
        '
        'tsmGuardar
        '
        Me.tsmGuardar.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsmGuardar.Name = "tsmGuardar"
        Me.tsmGuardar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmGuardar.Size = New System.Drawing.Size(158, 22)
        Me.tsmGuardar.Text = "&Guardar"
        Me.tsmGuardar.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(155, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(158, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.dbgSubGrupo, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dbgGrupo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlBuscar, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.grdSubgrupo, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlAsignar, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 82)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(700, 387)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'dbgSubGrupo
        '
        Me.dbgSubGrupo.AllowUserToAddRows = False
        Me.dbgSubGrupo.AllowUserToDeleteRows = False
        Me.dbgSubGrupo.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dbgSubGrupo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dbgSubGrupo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chk, Me.Cod_SubGrupo, Me.Nom_SubGrupo})
        Me.dbgSubGrupo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbgSubGrupo.Location = New System.Drawing.Point(353, 3)
        Me.dbgSubGrupo.MultiSelect = False
        Me.dbgSubGrupo.Name = "dbgSubGrupo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dbgSubGrupo.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dbgSubGrupo.RowHeadersWidth = 24
        Me.dbgSubGrupo.RowTemplate.Height = 18
        Me.dbgSubGrupo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbgSubGrupo.Size = New System.Drawing.Size(344, 157)
        Me.dbgSubGrupo.TabIndex = 1
        '
        'chk
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle5.NullValue = False
        Me.chk.DefaultCellStyle = DataGridViewCellStyle5
        Me.chk.HeaderText = "Asignar"
        Me.chk.Name = "chk"
        Me.chk.Width = 50
        '
        'Cod_SubGrupo
        '
        Me.Cod_SubGrupo.HeaderText = "Código"
        Me.Cod_SubGrupo.Name = "Cod_SubGrupo"
        Me.Cod_SubGrupo.ReadOnly = True
        Me.Cod_SubGrupo.Width = 60
        '
        'Nom_SubGrupo
        '
        Me.Nom_SubGrupo.HeaderText = "Nombre Subgrupo"
        Me.Nom_SubGrupo.Name = "Nom_SubGrupo"
        Me.Nom_SubGrupo.ReadOnly = True
        Me.Nom_SubGrupo.Width = 330
        '
        'dbgGrupo
        '
        Me.dbgGrupo.AllowUserToAddRows = False
        Me.dbgGrupo.AllowUserToDeleteRows = False
        Me.dbgGrupo.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dbgGrupo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dbgGrupo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cod_Grupo, Me.Nom_Grupo})
        Me.dbgGrupo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbgGrupo.Location = New System.Drawing.Point(3, 3)
        Me.dbgGrupo.MultiSelect = False
        Me.dbgGrupo.Name = "dbgGrupo"
        Me.dbgGrupo.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dbgGrupo.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dbgGrupo.RowHeadersWidth = 24
        Me.dbgGrupo.RowTemplate.Height = 18
        Me.dbgGrupo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbgGrupo.Size = New System.Drawing.Size(344, 157)
        Me.dbgGrupo.TabIndex = 0
        '
        'Cod_Grupo
        '
        Me.Cod_Grupo.HeaderText = "Código"
        Me.Cod_Grupo.Name = "Cod_Grupo"
        Me.Cod_Grupo.ReadOnly = True
        Me.Cod_Grupo.Width = 60
        '
        'Nom_Grupo
        '
        Me.Nom_Grupo.DataPropertyName = "cod_cubs"
        Me.Nom_Grupo.HeaderText = "Nombre Grupo"
        Me.Nom_Grupo.Name = "Nom_Grupo"
        Me.Nom_Grupo.ReadOnly = True
        Me.Nom_Grupo.Width = 380
        '
        'pnlBuscar
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.pnlBuscar, 2)
        Me.pnlBuscar.Controls.Add(Me.btnBuscar)
        Me.pnlBuscar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBuscar.Location = New System.Drawing.Point(3, 359)
        Me.pnlBuscar.Name = "pnlBuscar"
        Me.pnlBuscar.Size = New System.Drawing.Size(694, 25)
        Me.pnlBuscar.TabIndex = 4
        '
        'btnBuscar
        '
        Me.btnBuscar.Enabled = False
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(280, 4)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 26)
        Me.btnBuscar.TabIndex = 0
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'pnlAsignar
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.pnlAsignar, 2)
        Me.pnlAsignar.Controls.Add(Me.chkTodos)
        Me.pnlAsignar.Controls.Add(Me.btnEliminarFila)
        Me.pnlAsignar.Controls.Add(Me.btnAsignar)
        Me.pnlAsignar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAsignar.Location = New System.Drawing.Point(3, 166)
        Me.pnlAsignar.Name = "pnlAsignar"
        Me.pnlAsignar.Size = New System.Drawing.Size(694, 24)
        Me.pnlAsignar.TabIndex = 2
        '
        'chkTodos
        '
        Me.chkTodos.AutoSize = True
        Me.chkTodos.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTodos.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkTodos.Enabled = False
        Me.chkTodos.Location = New System.Drawing.Point(584, 0)
        Me.chkTodos.Name = "chkTodos"
        Me.chkTodos.Size = New System.Drawing.Size(110, 24)
        Me.chkTodos.TabIndex = 2
        Me.chkTodos.Text = "&Seleccionar Todo"
        Me.chkTodos.UseVisualStyleBackColor = True
        '
        'btnEliminarFila
        '
        Me.btnEliminarFila.Enabled = False
        Me.btnEliminarFila.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminarFila.Location = New System.Drawing.Point(320, 4)
        Me.btnEliminarFila.Name = "btnEliminarFila"
        Me.btnEliminarFila.Size = New System.Drawing.Size(88, 26)
        Me.btnEliminarFila.TabIndex = 1
        Me.btnEliminarFila.Text = "&Eliminar"
        Me.btnEliminarFila.UseVisualStyleBackColor = True
        '
        'btnAsignar
        '
        Me.btnAsignar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAsignar.Location = New System.Drawing.Point(212, 4)
        Me.btnAsignar.Name = "btnAsignar"
        Me.btnAsignar.Size = New System.Drawing.Size(88, 26)
        Me.btnAsignar.TabIndex = 0
        Me.btnAsignar.Text = "&Asignar"
        Me.btnAsignar.UseVisualStyleBackColor = True
        '
        'tbc
        '
        Me.tbc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbc.Controls.Add(Me.TabPage1)
        Me.tbc.Controls.Add(Me.TabPage2)
        Me.tbc.Location = New System.Drawing.Point(3, 4)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(720, 499)
        Me.tbc.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpTrimestre)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(712, 473)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Informe"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(712, 473)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Detalles"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.grdDetalle, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(706, 467)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'grdDetalle
        '
        Me.grdDetalle.AllowUserToAddRows = False
        Me.grdDetalle.AllowUserToDeleteRows = False
        Me.grdDetalle.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        Me.grdDetalle.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetalle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdDetalle.ColumnHeadersHeight = 65
        Me.grdDetalle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tipo_registro, Me.consecutivo, Me.mes_reporte, Me.cum, Me.precio_minimo, Me.precio_maximo, Me.compra_neta, Me.total_unidades, Me.factura_minima, Me.factura_maxima})
        Me.grdDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdDetalle.Location = New System.Drawing.Point(3, 3)
        Me.grdDetalle.MultiSelect = False
        Me.grdDetalle.Name = "grdDetalle"
        Me.grdDetalle.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetalle.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdDetalle.RowHeadersWidth = 24
        Me.grdDetalle.RowTemplate.Height = 18
        Me.grdDetalle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdDetalle.Size = New System.Drawing.Size(700, 381)
        Me.grdDetalle.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.grpArchivo)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 390)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(700, 74)
        Me.Panel3.TabIndex = 2
        '
        'grpArchivo
        '
        Me.grpArchivo.Controls.Add(Me.btnExportar)
        Me.grpArchivo.Controls.Add(Me.Label4)
        Me.grpArchivo.Controls.Add(Me.txtArchivoEntidad)
        Me.grpArchivo.Controls.Add(Me.Label3)
        Me.grpArchivo.Controls.Add(Me.txtArchivoCompraMedicamento)
        Me.grpArchivo.Enabled = False
        Me.grpArchivo.Location = New System.Drawing.Point(8, 7)
        Me.grpArchivo.Name = "grpArchivo"
        Me.grpArchivo.Size = New System.Drawing.Size(684, 73)
        Me.grpArchivo.TabIndex = 0
        Me.grpArchivo.TabStop = False
        '
        'btnExportar
        '
        Me.btnExportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportar.Location = New System.Drawing.Point(580, 28)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(88, 26)
        Me.btnExportar.TabIndex = 1
        Me.btnExportar.Text = "&Exportar"
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Archivo Entidad:"
        '
        'txtArchivoEntidad
        '
        Me.txtArchivoEntidad.Location = New System.Drawing.Point(131, 44)
        Me.txtArchivoEntidad.Name = "txtArchivoEntidad"
        Me.txtArchivoEntidad.ReadOnly = True
        Me.txtArchivoEntidad.Size = New System.Drawing.Size(437, 20)
        Me.txtArchivoEntidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArchivoEntidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArchivoEntidad.SyS.FormatText = Nothing
        Me.txtArchivoEntidad.SyS.MaxValue = 0.0R
        Me.txtArchivoEntidad.SyS.MinValue = 0.0R
        Me.txtArchivoEntidad.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Archivo Medicamento:"
        '
        'txtArchivoCompraMedicamento
        '
        Me.txtArchivoCompraMedicamento.Location = New System.Drawing.Point(131, 16)
        Me.txtArchivoCompraMedicamento.Name = "txtArchivoCompraMedicamento"
        Me.txtArchivoCompraMedicamento.ReadOnly = True
        Me.txtArchivoCompraMedicamento.Size = New System.Drawing.Size(437, 20)
        Me.txtArchivoCompraMedicamento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArchivoCompraMedicamento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArchivoCompraMedicamento.SyS.FormatText = Nothing
        Me.txtArchivoCompraMedicamento.SyS.MaxValue = 0.0R
        Me.txtArchivoCompraMedicamento.SyS.MinValue = 0.0R
        Me.txtArchivoCompraMedicamento.TabIndex = 0
        '
        'grdEntidad
        '
        Me.grdEntidad.AllowUserToAddRows = False
        Me.grdEntidad.AllowUserToDeleteRows = False
        Me.grdEntidad.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        Me.grdEntidad.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.grdEntidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tipo_registro2, Me.tipo_Archivo, Me.Tipo_Entidad, Me.numero_entidad, Me.digito_verificacion, Me.sucursal_entidad, Me.año, Me.mes_inicial, Me.mes_final, Me.total_registros, Me.total_compras, Me.total_recobros})
        Me.grdEntidad.Location = New System.Drawing.Point(12, 512)
        Me.grdEntidad.MultiSelect = False
        Me.grdEntidad.Name = "grdEntidad"
        Me.grdEntidad.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdEntidad.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grdEntidad.RowHeadersWidth = 21
        Me.grdEntidad.RowTemplate.Height = 18
        Me.grdEntidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdEntidad.Size = New System.Drawing.Size(700, 102)
        Me.grdEntidad.TabIndex = 6
        Me.grdEntidad.Visible = False
        '
        'tipo_registro2
        '
        Me.tipo_registro2.HeaderText = "Tipo Registro"
        Me.tipo_registro2.Name = "tipo_registro2"
        Me.tipo_registro2.ReadOnly = True
        '
        'tipo_Archivo
        '
        Me.tipo_Archivo.HeaderText = "Tipo Archivo"
        Me.tipo_Archivo.Name = "tipo_Archivo"
        Me.tipo_Archivo.ReadOnly = True
        '
        'Tipo_Entidad
        '
        Me.Tipo_Entidad.HeaderText = "Tipo ID Entidad"
        Me.Tipo_Entidad.Name = "Tipo_Entidad"
        Me.Tipo_Entidad.ReadOnly = True
        '
        'numero_entidad
        '
        Me.numero_entidad.HeaderText = "Nº ID Entidad"
        Me.numero_entidad.Name = "numero_entidad"
        Me.numero_entidad.ReadOnly = True
        '
        'digito_verificacion
        '
        Me.digito_verificacion.HeaderText = "Digito Verificación"
        Me.digito_verificacion.Name = "digito_verificacion"
        Me.digito_verificacion.ReadOnly = True
        '
        'sucursal_entidad
        '
        Me.sucursal_entidad.HeaderText = "Sucursal Entidad"
        Me.sucursal_entidad.Name = "sucursal_entidad"
        Me.sucursal_entidad.ReadOnly = True
        '
        'año
        '
        Me.año.HeaderText = "Año"
        Me.año.Name = "año"
        Me.año.ReadOnly = True
        '
        'mes_inicial
        '
        Me.mes_inicial.HeaderText = "Mes Inicial"
        Me.mes_inicial.Name = "mes_inicial"
        Me.mes_inicial.ReadOnly = True
        '
        'mes_final
        '
        Me.mes_final.HeaderText = "Mes Final"
        Me.mes_final.Name = "mes_final"
        Me.mes_final.ReadOnly = True
        '
        'total_registros
        '
        Me.total_registros.HeaderText = "Nº Total Registros"
        Me.total_registros.Name = "total_registros"
        Me.total_registros.ReadOnly = True
        '
        'total_compras
        '
        Me.total_compras.HeaderText = "Sumatoria Total Compras"
        Me.total_compras.Name = "total_compras"
        Me.total_compras.ReadOnly = True
        '
        'total_recobros
        '
        Me.total_recobros.HeaderText = "Sumatoria Total Recobros"
        Me.total_recobros.Name = "total_recobros"
        Me.total_recobros.ReadOnly = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 504)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(724, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        Me.pgb.Visible = False
        '
        'stbTotal
        '
        Me.stbTotal.Name = "stbTotal"
        Me.stbTotal.Size = New System.Drawing.Size(10, 17)
        Me.stbTotal.Text = " "
        '
        'tipo_registro
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.tipo_registro.DefaultCellStyle = DataGridViewCellStyle13
        Me.tipo_registro.HeaderText = "Tipo Registro"
        Me.tipo_registro.Name = "tipo_registro"
        Me.tipo_registro.ReadOnly = True
        Me.tipo_registro.Width = 60
        '
        'consecutivo
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N0"
        Me.consecutivo.DefaultCellStyle = DataGridViewCellStyle14
        Me.consecutivo.HeaderText = "Consecutivo"
        Me.consecutivo.Name = "consecutivo"
        Me.consecutivo.ReadOnly = True
        Me.consecutivo.Width = 70
        '
        'mes_reporte
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.mes_reporte.DefaultCellStyle = DataGridViewCellStyle15
        Me.mes_reporte.HeaderText = "Mes Reporte"
        Me.mes_reporte.Name = "mes_reporte"
        Me.mes_reporte.ReadOnly = True
        Me.mes_reporte.Width = 60
        '
        'cum
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cum.DefaultCellStyle = DataGridViewCellStyle16
        Me.cum.HeaderText = "C.U.M."
        Me.cum.Name = "cum"
        Me.cum.ReadOnly = True
        Me.cum.Width = 80
        '
        'precio_minimo
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.precio_minimo.DefaultCellStyle = DataGridViewCellStyle17
        Me.precio_minimo.HeaderText = "Precio Unitario Mínimo de Compra"
        Me.precio_minimo.Name = "precio_minimo"
        Me.precio_minimo.ReadOnly = True
        '
        'precio_maximo
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0"
        Me.precio_maximo.DefaultCellStyle = DataGridViewCellStyle18
        Me.precio_maximo.HeaderText = "Precio Unitario Máximo de Compra"
        Me.precio_maximo.Name = "precio_maximo"
        Me.precio_maximo.ReadOnly = True
        '
        'compra_neta
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = "0"
        Me.compra_neta.DefaultCellStyle = DataGridViewCellStyle19
        Me.compra_neta.HeaderText = "Valor Total de Compras Netas"
        Me.compra_neta.Name = "compra_neta"
        Me.compra_neta.ReadOnly = True
        '
        'total_unidades
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N0"
        DataGridViewCellStyle20.NullValue = "0"
        Me.total_unidades.DefaultCellStyle = DataGridViewCellStyle20
        Me.total_unidades.HeaderText = "Total Unidades Compradas"
        Me.total_unidades.Name = "total_unidades"
        Me.total_unidades.ReadOnly = True
        '
        'factura_minima
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.factura_minima.DefaultCellStyle = DataGridViewCellStyle21
        Me.factura_minima.HeaderText = "Nº Factura Precio Mínimo de Compra del Articulo"
        Me.factura_minima.Name = "factura_minima"
        Me.factura_minima.ReadOnly = True
        '
        'factura_maxima
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.factura_maxima.DefaultCellStyle = DataGridViewCellStyle22
        Me.factura_maxima.HeaderText = "Nº Factura Precio Máximo de Compra del Articulo"
        Me.factura_maxima.Name = "factura_maxima"
        Me.factura_maxima.ReadOnly = True
        '
        'frmRegistroCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 526)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grdEntidad)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmRegistroCompra"
        Me.Text = "Registro de Detalle de Compras"
        Me.grpTrimestre.ResumeLayout(False)
        Me.grpTrimestre.PerformLayout()
        CType(Me.grdSubgrupo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dbgSubGrupo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbgGrupo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBuscar.ResumeLayout(False)
        Me.pnlAsignar.ResumeLayout(False)
        Me.pnlAsignar.PerformLayout()
        Me.tbc.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.grdDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.grpArchivo.ResumeLayout(False)
        Me.grpArchivo.PerformLayout()
        CType(Me.grdEntidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents grpTrimestre As System.Windows.Forms.GroupBox
    Friend WithEvents grdSubgrupo As System.Windows.Forms.DataGridView
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboTrimestre As SySObjects.SySComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAño As SySObjects.SySTextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents btnAsignar As System.Windows.Forms.Button
    Friend WithEvents btnEliminarFila As System.Windows.Forms.Button
    Friend WithEvents pnlAsignar As System.Windows.Forms.Panel
    Friend WithEvents pnlBuscar As System.Windows.Forms.Panel
    Friend WithEvents dbgSubGrupo As System.Windows.Forms.DataGridView
    Friend WithEvents dbgGrupo As System.Windows.Forms.DataGridView
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Cod_Grupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nom_Grupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodGrupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomGrupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodSubGrupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomSubGrupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkTodos As SySObjects.SySCheckBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdDetalle As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents grpArchivo As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtArchivoEntidad As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtArchivoCompraMedicamento As SySObjects.SySTextBox
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents grdEntidad As System.Windows.Forms.DataGridView
    Friend WithEvents tipo_registro2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo_Archivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tipo_Entidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numero_entidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents digito_verificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sucursal_entidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents año As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mes_inicial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mes_final As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_registros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_compras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_recobros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Cod_SubGrupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nom_SubGrupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo_registro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents consecutivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mes_reporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents precio_minimo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents precio_maximo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents compra_neta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_unidades As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents factura_minima As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents factura_maxima As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
