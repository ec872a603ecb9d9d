<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmArticuloMigrarTipoIngreso
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArticuloMigrarTipoIngreso))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtArticulo = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.btnBuscarMigrar = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtConcepto = New SySObjects.SySRadioButton()
        Me.rbtCodigo = New SySObjects.SySRadioButton()
        Me.cboTipoIngresoMigrar = New SySObjects.SySComboBox()
        Me.dgvMigrar = New System.Windows.Forms.DataGridView()
        Me.btnAsignar = New System.Windows.Forms.Button()
        Me.btnAsignarTodo = New System.Windows.Forms.Button()
        Me.btnRemoverTodo = New System.Windows.Forms.Button()
        Me.btnRemover = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepGuardar = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtArticuloAsignar = New SySObjects.SySTextBox()
        Me.txtCodigoAsignar = New SySObjects.SySTextBox()
        Me.btnBuscarAsignar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtConceptoAsignar = New SySObjects.SySRadioButton()
        Me.rbtCodigoAsignar = New SySObjects.SySRadioButton()
        Me.cboTipoIngresoAsignar = New SySObjects.SySComboBox()
        Me.dgvAsignar = New System.Windows.Forms.DataGridView()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tipo_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero_a = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_articulo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_articulo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tipo_ingreso1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvMigrar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvAsignar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtArticulo)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.btnBuscarMigrar)
        Me.GroupBox1.Controls.Add(Me.panel2)
        Me.GroupBox1.Controls.Add(Me.cboTipoIngresoMigrar)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 141)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Artículo migrar"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Tipo ingreso:"
        '
        'txtArticulo
        '
        Me.txtArticulo.SyS.AdditionalChar = ""
        Me.txtArticulo.SyS.AllowNullValue = False
        Me.txtArticulo.SyS.AutoSelect = True
        Me.txtArticulo.SyS.AutoTab = True
        Me.txtArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticulo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Character
        Me.txtArticulo.Enabled = False
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtArticulo.Location = New System.Drawing.Point(90, 70)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.SyS.NullValue = ""
        Me.txtArticulo.SyS.OmitChar = ""
        Me.txtArticulo.SyS.PadLeft = ""
        Me.txtArticulo.SyS.PadRight = ""
        Me.txtArticulo.Size = New System.Drawing.Size(270, 20)
        Me.txtArticulo.TabIndex = 4
        Me.txtArticulo.SyS.TotalWidthLeft = 0
        Me.txtArticulo.SyS.TotalWidthRight = 0
        Me.txtArticulo.SyS.Trim = SySObjects.SySTextBox.TrimChars.True
        '
        'txtCodigo
        '
        Me.txtCodigo.SyS.AdditionalChar = ""
        Me.txtCodigo.SyS.AllowNullValue = False
        Me.txtCodigo.SyS.AutoSelect = True
        Me.txtCodigo.SyS.AutoTab = True
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Character
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtCodigo.Location = New System.Drawing.Point(90, 44)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.SyS.NullValue = ""
        Me.txtCodigo.SyS.OmitChar = ""
        Me.txtCodigo.SyS.PadLeft = ""
        Me.txtCodigo.SyS.PadRight = ""
        Me.txtCodigo.Size = New System.Drawing.Size(270, 20)
        Me.txtCodigo.TabIndex = 3
        Me.txtCodigo.SyS.TotalWidthLeft = 0
        Me.txtCodigo.SyS.TotalWidthRight = 0
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.True
        '
        'btnBuscarMigrar
        '
        Me.btnBuscarMigrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarMigrar.Location = New System.Drawing.Point(156, 102)
        Me.btnBuscarMigrar.Name = "btnBuscarMigrar"
        Me.btnBuscarMigrar.Size = New System.Drawing.Size(88, 26)
        Me.btnBuscarMigrar.TabIndex = 5
        Me.btnBuscarMigrar.Text = "&Buscar"
        Me.btnBuscarMigrar.UseCompatibleTextRendering = True
        Me.btnBuscarMigrar.UseVisualStyleBackColor = True
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtConcepto)
        Me.panel2.Controls.Add(Me.rbtCodigo)
        Me.panel2.Location = New System.Drawing.Point(3, 41)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(81, 60)
        Me.panel2.TabIndex = 2
        '
        'rbtConcepto
        '
        Me.rbtConcepto.AutoSize = True
        Me.rbtConcepto.SyS.AutoTab = True
        Me.rbtConcepto.Location = New System.Drawing.Point(8, 30)
        Me.rbtConcepto.Name = "rbtConcepto"
        Me.rbtConcepto.Size = New System.Drawing.Size(63, 17)
        Me.rbtConcepto.TabIndex = 1
        Me.rbtConcepto.TabStop = True
        Me.rbtConcepto.Text = "Articulo:"
        Me.rbtConcepto.UseVisualStyleBackColor = True
        '
        'rbtCodigo
        '
        Me.rbtCodigo.AutoSize = True
        Me.rbtCodigo.SyS.AutoTab = True
        Me.rbtCodigo.Checked = True
        Me.rbtCodigo.Location = New System.Drawing.Point(8, 6)
        Me.rbtCodigo.Name = "rbtCodigo"
        Me.rbtCodigo.Size = New System.Drawing.Size(61, 17)
        Me.rbtCodigo.TabIndex = 0
        Me.rbtCodigo.TabStop = True
        Me.rbtCodigo.Text = "Código:"
        Me.rbtCodigo.UseVisualStyleBackColor = True
        '
        'cboTipoIngresoMigrar
        '
        Me.cboTipoIngresoMigrar.SyS.AllowNullValue = False
        Me.cboTipoIngresoMigrar.SyS.AutoTab = True
        Me.cboTipoIngresoMigrar.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoIngresoMigrar.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoIngresoMigrar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoIngresoMigrar.FormattingEnabled = True
        Me.cboTipoIngresoMigrar.Location = New System.Drawing.Point(91, 16)
        Me.cboTipoIngresoMigrar.Name = "cboTipoIngresoMigrar"
        Me.cboTipoIngresoMigrar.Size = New System.Drawing.Size(269, 21)
        Me.cboTipoIngresoMigrar.TabIndex = 1
        '
        'dgvMigrar
        '
        Me.dgvMigrar.AllowUserToAddRows = False
        Me.dgvMigrar.AllowUserToDeleteRows = False
        Me.dgvMigrar.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvMigrar.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMigrar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMigrar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_articulo, Me.nom_articulo, Me.nom_tipo_ingreso})
        Me.dgvMigrar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMigrar.Location = New System.Drawing.Point(3, 151)
        Me.dgvMigrar.Name = "dgvMigrar"
        Me.dgvMigrar.ReadOnly = True
        Me.dgvMigrar.RowHeadersWidth = 24
        Me.dgvMigrar.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvMigrar.RowTemplate.Height = 18
        Me.dgvMigrar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMigrar.Size = New System.Drawing.Size(373, 257)
        Me.dgvMigrar.TabIndex = 2
        '
        'btnAsignar
        '
        Me.btnAsignar.Image = CType(resources.GetObject("btnAsignar.Image"), System.Drawing.Image)
        Me.btnAsignar.Location = New System.Drawing.Point(4, 32)
        Me.btnAsignar.Name = "btnAsignar"
        Me.btnAsignar.Size = New System.Drawing.Size(32, 28)
        Me.btnAsignar.TabIndex = 0
        Me.btnAsignar.UseVisualStyleBackColor = True
        '
        'btnAsignarTodo
        '
        Me.btnAsignarTodo.Image = CType(resources.GetObject("btnAsignarTodo.Image"), System.Drawing.Image)
        Me.btnAsignarTodo.Location = New System.Drawing.Point(4, 64)
        Me.btnAsignarTodo.Name = "btnAsignarTodo"
        Me.btnAsignarTodo.Size = New System.Drawing.Size(32, 28)
        Me.btnAsignarTodo.TabIndex = 1
        Me.btnAsignarTodo.UseVisualStyleBackColor = True
        '
        'btnRemoverTodo
        '
        Me.btnRemoverTodo.Image = CType(resources.GetObject("btnRemoverTodo.Image"), System.Drawing.Image)
        Me.btnRemoverTodo.Location = New System.Drawing.Point(4, 148)
        Me.btnRemoverTodo.Name = "btnRemoverTodo"
        Me.btnRemoverTodo.Size = New System.Drawing.Size(32, 28)
        Me.btnRemoverTodo.TabIndex = 3
        Me.btnRemoverTodo.UseVisualStyleBackColor = True
        '
        'btnRemover
        '
        Me.btnRemover.Image = CType(resources.GetObject("btnRemover.Image"), System.Drawing.Image)
        Me.btnRemover.Location = New System.Drawing.Point(4, 116)
        Me.btnRemover.Name = "btnRemover"
        Me.btnRemover.Size = New System.Drawing.Size(32, 28)
        Me.btnRemover.TabIndex = 2
        Me.btnRemover.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Exámen"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 250
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nº"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Exámen"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 200
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(804, 24)
        Me.MainMenu1.TabIndex = 12
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCerrar, Me.tsmSep1, Me.tsmGuardar, Me.sepGuardar, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(59, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmCerrar
        '
        Me.tsmCerrar.Name = "tsmCerrar"
        Me.tsmCerrar.Size = New System.Drawing.Size(163, 22)
        Me.tsmCerrar.Text = "&Cerrar"
        '
        'tsmSep1
        '
        Me.tsmSep1.Name = "tsmSep1"
        Me.tsmSep1.Size = New System.Drawing.Size(160, 6)
        '
        'tsmGuardar
        '
        Me.tsmGuardar.Name = "tsmGuardar"
        Me.tsmGuardar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmGuardar.Size = New System.Drawing.Size(163, 22)
        Me.tsmGuardar.Text = "Guardar"
        '
        'sepGuardar
        '
        Me.sepGuardar.Name = "sepGuardar"
        Me.sepGuardar.Size = New System.Drawing.Size(160, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(163, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvMigrar, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvAsignar, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 148.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(804, 411)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnAsignarTodo)
        Me.GroupBox2.Controls.Add(Me.btnAsignar)
        Me.GroupBox2.Controls.Add(Me.btnRemover)
        Me.GroupBox2.Controls.Add(Me.btnRemoverTodo)
        Me.GroupBox2.Location = New System.Drawing.Point(382, 151)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(40, 208)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.txtArticuloAsignar)
        Me.GroupBox4.Controls.Add(Me.txtCodigoAsignar)
        Me.GroupBox4.Controls.Add(Me.btnBuscarAsignar)
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Controls.Add(Me.cboTipoIngresoAsignar)
        Me.GroupBox4.Location = New System.Drawing.Point(428, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(373, 141)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Artículo asignar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tipo ingreso:"
        '
        'txtArticuloAsignar
        '
        Me.txtArticuloAsignar.SyS.AdditionalChar = ""
        Me.txtArticuloAsignar.SyS.AllowNullValue = False
        Me.txtArticuloAsignar.SyS.AutoSelect = True
        Me.txtArticuloAsignar.SyS.AutoTab = True
        Me.txtArticuloAsignar.BackColor = System.Drawing.SystemColors.Control
        Me.txtArticuloAsignar.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticuloAsignar.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticuloAsignar.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Character
        Me.txtArticuloAsignar.Enabled = False
        Me.txtArticuloAsignar.SyS.FormatText = Nothing
        Me.txtArticuloAsignar.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtArticuloAsignar.Location = New System.Drawing.Point(90, 70)
        Me.txtArticuloAsignar.Name = "txtArticuloAsignar"
        Me.txtArticuloAsignar.SyS.NullValue = ""
        Me.txtArticuloAsignar.SyS.OmitChar = ""
        Me.txtArticuloAsignar.SyS.PadLeft = ""
        Me.txtArticuloAsignar.SyS.PadRight = ""
        Me.txtArticuloAsignar.Size = New System.Drawing.Size(274, 20)
        Me.txtArticuloAsignar.TabIndex = 4
        Me.txtArticuloAsignar.SyS.TotalWidthLeft = 0
        Me.txtArticuloAsignar.SyS.TotalWidthRight = 0
        Me.txtArticuloAsignar.SyS.Trim = SySObjects.SySTextBox.TrimChars.True
        '
        'txtCodigoAsignar
        '
        Me.txtCodigoAsignar.SyS.AdditionalChar = ""
        Me.txtCodigoAsignar.SyS.AllowNullValue = False
        Me.txtCodigoAsignar.SyS.AutoSelect = True
        Me.txtCodigoAsignar.SyS.AutoTab = True
        Me.txtCodigoAsignar.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoAsignar.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoAsignar.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Character
        Me.txtCodigoAsignar.SyS.FormatText = Nothing
        Me.txtCodigoAsignar.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtCodigoAsignar.Location = New System.Drawing.Point(90, 44)
        Me.txtCodigoAsignar.Name = "txtCodigoAsignar"
        Me.txtCodigoAsignar.SyS.NullValue = ""
        Me.txtCodigoAsignar.SyS.OmitChar = ""
        Me.txtCodigoAsignar.SyS.PadLeft = ""
        Me.txtCodigoAsignar.SyS.PadRight = ""
        Me.txtCodigoAsignar.Size = New System.Drawing.Size(274, 20)
        Me.txtCodigoAsignar.TabIndex = 3
        Me.txtCodigoAsignar.SyS.TotalWidthLeft = 0
        Me.txtCodigoAsignar.SyS.TotalWidthRight = 0
        Me.txtCodigoAsignar.SyS.Trim = SySObjects.SySTextBox.TrimChars.True
        '
        'btnBuscarAsignar
        '
        Me.btnBuscarAsignar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarAsignar.Location = New System.Drawing.Point(140, 102)
        Me.btnBuscarAsignar.Name = "btnBuscarAsignar"
        Me.btnBuscarAsignar.Size = New System.Drawing.Size(88, 26)
        Me.btnBuscarAsignar.TabIndex = 5
        Me.btnBuscarAsignar.Text = "&Buscar"
        Me.btnBuscarAsignar.UseCompatibleTextRendering = True
        Me.btnBuscarAsignar.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtConceptoAsignar)
        Me.Panel1.Controls.Add(Me.rbtCodigoAsignar)
        Me.Panel1.Location = New System.Drawing.Point(3, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(81, 60)
        Me.Panel1.TabIndex = 2
        '
        'rbtConceptoAsignar
        '
        Me.rbtConceptoAsignar.AutoSize = True
        Me.rbtConceptoAsignar.SyS.AutoTab = True
        Me.rbtConceptoAsignar.Location = New System.Drawing.Point(8, 30)
        Me.rbtConceptoAsignar.Name = "rbtConceptoAsignar"
        Me.rbtConceptoAsignar.Size = New System.Drawing.Size(65, 17)
        Me.rbtConceptoAsignar.TabIndex = 1
        Me.rbtConceptoAsignar.TabStop = True
        Me.rbtConceptoAsignar.Text = "Artículo:"
        Me.rbtConceptoAsignar.UseVisualStyleBackColor = True
        '
        'rbtCodigoAsignar
        '
        Me.rbtCodigoAsignar.AutoSize = True
        Me.rbtCodigoAsignar.SyS.AutoTab = True
        Me.rbtCodigoAsignar.Checked = True
        Me.rbtCodigoAsignar.Location = New System.Drawing.Point(8, 6)
        Me.rbtCodigoAsignar.Name = "rbtCodigoAsignar"
        Me.rbtCodigoAsignar.Size = New System.Drawing.Size(61, 17)
        Me.rbtCodigoAsignar.TabIndex = 0
        Me.rbtCodigoAsignar.TabStop = True
        Me.rbtCodigoAsignar.Text = "Código:"
        Me.rbtCodigoAsignar.UseVisualStyleBackColor = True
        '
        'cboTipoIngresoAsignar
        '
        Me.cboTipoIngresoAsignar.SyS.AllowNullValue = False
        Me.cboTipoIngresoAsignar.SyS.AutoTab = True
        Me.cboTipoIngresoAsignar.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoIngresoAsignar.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoIngresoAsignar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoIngresoAsignar.FormattingEnabled = True
        Me.cboTipoIngresoAsignar.Location = New System.Drawing.Point(91, 16)
        Me.cboTipoIngresoAsignar.Name = "cboTipoIngresoAsignar"
        Me.cboTipoIngresoAsignar.Size = New System.Drawing.Size(273, 21)
        Me.cboTipoIngresoAsignar.TabIndex = 1
        '
        'dgvAsignar
        '
        Me.dgvAsignar.AllowUserToAddRows = False
        Me.dgvAsignar.AllowUserToDeleteRows = False
        Me.dgvAsignar.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvAsignar.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvAsignar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAsignar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.numero_a, Me.cod_articulo1, Me.nom_articulo1, Me.nom_tipo_ingreso1})
        Me.dgvAsignar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAsignar.Location = New System.Drawing.Point(428, 151)
        Me.dgvAsignar.Name = "dgvAsignar"
        Me.dgvAsignar.ReadOnly = True
        Me.dgvAsignar.RowHeadersWidth = 24
        Me.dgvAsignar.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvAsignar.RowTemplate.Height = 18
        Me.dgvAsignar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAsignar.Size = New System.Drawing.Size(373, 257)
        Me.dgvAsignar.TabIndex = 18
        '
        'cod_articulo
        '
        Me.cod_articulo.HeaderText = "Código"
        Me.cod_articulo.Name = "cod_articulo"
        Me.cod_articulo.ReadOnly = True
        Me.cod_articulo.Width = 70
        '
        'nom_articulo
        '
        Me.nom_articulo.HeaderText = "Artículo"
        Me.nom_articulo.Name = "nom_articulo"
        Me.nom_articulo.ReadOnly = True
        Me.nom_articulo.Width = 320
        '
        'nom_tipo_ingreso
        '
        Me.nom_tipo_ingreso.HeaderText = "Tipo ingreso"
        Me.nom_tipo_ingreso.Name = "nom_tipo_ingreso"
        Me.nom_tipo_ingreso.ReadOnly = True
        '
        'numero_a
        '
        Me.numero_a.HeaderText = "Numero"
        Me.numero_a.Name = "numero_a"
        Me.numero_a.ReadOnly = True
        '
        'cod_articulo1
        '
        Me.cod_articulo1.HeaderText = "Código"
        Me.cod_articulo1.Name = "cod_articulo1"
        Me.cod_articulo1.ReadOnly = True
        Me.cod_articulo1.Width = 70
        '
        'nom_articulo1
        '
        Me.nom_articulo1.HeaderText = "Artículo"
        Me.nom_articulo1.Name = "nom_articulo1"
        Me.nom_articulo1.ReadOnly = True
        Me.nom_articulo1.Width = 320
        '
        'nom_tipo_ingreso1
        '
        Me.nom_tipo_ingreso1.HeaderText = "Tipo ingreso"
        Me.nom_tipo_ingreso1.Name = "nom_tipo_ingreso1"
        Me.nom_tipo_ingreso1.ReadOnly = True
        '
        'frmArticuloMigrarTipoIngreso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 411)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmArticuloMigrarTipoIngreso"
        Me.Text = "Migrar artículos tipo de ingreso"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        CType(Me.dgvMigrar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvAsignar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents dgvMigrar As DataGridView
    Friend WithEvents btnAsignar As Button
    Friend WithEvents btnAsignarTodo As Button
    Friend WithEvents btnRemoverTodo As Button
    Friend WithEvents btnRemover As Button
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents cboTipoIngresoMigrar As SySObjects.SySComboBox
    Friend WithEvents txtArticulo As SySObjects.SySTextBox
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Private WithEvents btnBuscarMigrar As Button
    Private WithEvents panel2 As Panel
    Friend WithEvents rbtConcepto As SySObjects.SySRadioButton
    Friend WithEvents rbtCodigo As SySObjects.SySRadioButton
    Friend WithEvents Label2 As Label
    Public WithEvents MainMenu1 As MenuStrip
    Private WithEvents tsmRegistro As ToolStripMenuItem
    Friend WithEvents tsmCerrar As ToolStripMenuItem
    Public WithEvents tsmSep1 As ToolStripSeparator
    Friend WithEvents tsmGuardar As ToolStripMenuItem
    Friend WithEvents sepGuardar As ToolStripSeparator
    Public WithEvents tsmSalir As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtArticuloAsignar As SySObjects.SySTextBox
    Friend WithEvents txtCodigoAsignar As SySObjects.SySTextBox
    Private WithEvents btnBuscarAsignar As Button
    Private WithEvents Panel1 As Panel
    Friend WithEvents rbtConceptoAsignar As SySObjects.SySRadioButton
    Friend WithEvents rbtCodigoAsignar As SySObjects.SySRadioButton
    Friend WithEvents cboTipoIngresoAsignar As SySObjects.SySComboBox
    Friend WithEvents dgvAsignar As DataGridView
    Friend WithEvents cod_articulo As DataGridViewTextBoxColumn
    Friend WithEvents nom_articulo As DataGridViewTextBoxColumn
    Friend WithEvents nom_tipo_ingreso As DataGridViewTextBoxColumn
    Friend WithEvents numero_a As DataGridViewTextBoxColumn
    Friend WithEvents cod_articulo1 As DataGridViewTextBoxColumn
    Friend WithEvents nom_articulo1 As DataGridViewTextBoxColumn
    Friend WithEvents nom_tipo_ingreso1 As DataGridViewTextBoxColumn
End Class
