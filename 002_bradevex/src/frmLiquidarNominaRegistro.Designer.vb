Partial Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._lblLabels_0 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.cboPeriodo = New SySObjects.SySComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.dgvNomina = New System.Windows.Forms.DataGridView
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ide_patronal_salud_nomina = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ide_patronal_pension_nomina = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.val_salario = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dia_trabajados = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bas_devengado = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnGenerar = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboSeccion = New SySObjects.SySComboBox
        Me.mskFechaNomina = New SySObjects.SySMaskedTextBox
        Me.txtMes = New SySObjects.SySTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDia = New SySObjects.SySTextBox
        Me.txtAño = New SySObjects.SySTextBox
        Me.btnExportar = New System.Windows.Forms.Button
        Me.cboMes = New SySObjects.SySComboBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvNomina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblLabels_0
        '
        Me._lblLabels_0.AutoSize = True
        Me._lblLabels_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_0.Location = New System.Drawing.Point(396, 12)
        Me._lblLabels_0.Name = "_lblLabels_0"
        Me._lblLabels_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_0.Size = New System.Drawing.Size(46, 13)
        Me._lblLabels_0.TabIndex = 2
        Me._lblLabels_0.Text = "Periodo:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(553, 592)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 13
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseCompatibleTextRendering = True
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(346, 592)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 11
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cboPeriodo
        '
        Me.cboPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriodo.FormattingEnabled = True
        Me.cboPeriodo.Location = New System.Drawing.Point(448, 8)
        Me.cboPeriodo.Name = "cboPeriodo"
        Me.cboPeriodo.Size = New System.Drawing.Size(185, 21)
        Me.cboPeriodo.SyS.AllowNullValue = False
        Me.cboPeriodo.SyS.AutoTab = True
        Me.cboPeriodo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPeriodo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPeriodo.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(722, 596)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(77, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Fecha nómina:"
        Me.Label8.Visible = False
        '
        'dgvNomina
        '
        Me.dgvNomina.AllowUserToAddRows = False
        Me.dgvNomina.AllowUserToDeleteRows = False
        Me.dgvNomina.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvNomina.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNomina.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_ter, Me.ide_patronal_salud_nomina, Me.ide_patronal_pension_nomina, Me.nit_ter, Me.nom_ter, Me.val_salario, Me.dia_trabajados, Me.bas_devengado})
        Me.dgvNomina.Location = New System.Drawing.Point(4, 40)
        Me.dgvNomina.Name = "dgvNomina"
        Me.dgvNomina.RowTemplate.Height = 18
        Me.dgvNomina.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvNomina.Size = New System.Drawing.Size(976, 544)
        Me.dgvNomina.TabIndex = 11
        '
        'cod_ter
        '
        Me.cod_ter.HeaderText = "Codigo"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_ter.Width = 50
        '
        'ide_patronal_salud_nomina
        '
        Me.ide_patronal_salud_nomina.HeaderText = "ide_entidad_salud"
        Me.ide_patronal_salud_nomina.Name = "ide_patronal_salud_nomina"
        '
        'ide_patronal_pension_nomina
        '
        Me.ide_patronal_pension_nomina.HeaderText = "ide_entidad_pension"
        Me.ide_patronal_pension_nomina.Name = "ide_patronal_pension_nomina"
        '
        'nit_ter
        '
        Me.nit_ter.HeaderText = "Identificación"
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        Me.nit_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nit_ter.Width = 80
        '
        'nom_ter
        '
        Me.nom_ter.HeaderText = "Nombre"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_ter.Width = 250
        '
        'val_salario
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.val_salario.DefaultCellStyle = DataGridViewCellStyle2
        Me.val_salario.HeaderText = "Salario básico"
        Me.val_salario.Name = "val_salario"
        Me.val_salario.ReadOnly = True
        Me.val_salario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dia_trabajados
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dia_trabajados.DefaultCellStyle = DataGridViewCellStyle3
        Me.dia_trabajados.HeaderText = "Dias trabajados"
        Me.dia_trabajados.Name = "dia_trabajados"
        Me.dia_trabajados.ReadOnly = True
        Me.dia_trabajados.Width = 90
        '
        'bas_devengado
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.bas_devengado.DefaultCellStyle = DataGridViewCellStyle4
        Me.bas_devengado.HeaderText = "Básico devengado"
        Me.bas_devengado.Name = "bas_devengado"
        Me.bas_devengado.ReadOnly = True
        Me.bas_devengado.Width = 120
        '
        'btnGenerar
        '
        Me.btnGenerar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerar.Location = New System.Drawing.Point(887, 4)
        Me.btnGenerar.Name = "btnGenerar"
        Me.btnGenerar.Size = New System.Drawing.Size(90, 28)
        Me.btnGenerar.TabIndex = 9
        Me.btnGenerar.Text = "Generar"
        Me.btnGenerar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sección:"
        '
        'cboSeccion
        '
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(68, 8)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(316, 21)
        Me.cboSeccion.SyS.AllowNullValue = False
        Me.cboSeccion.SyS.AutoTab = True
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.TabIndex = 1
        '
        'mskFechaNomina
        '
        Me.mskFechaNomina.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechaNomina.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskFechaNomina.Location = New System.Drawing.Point(804, 592)
        Me.mskFechaNomina.Mask = "##/##/####"
        Me.mskFechaNomina.Name = "mskFechaNomina"
        Me.mskFechaNomina.Size = New System.Drawing.Size(96, 20)
        Me.mskFechaNomina.SyS.AllowNullValue = False
        Me.mskFechaNomina.SyS.AutoSelect = True
        Me.mskFechaNomina.SyS.AutoTab = True
        Me.mskFechaNomina.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaNomina.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaNomina.SyS.MaxValue = Nothing
        Me.mskFechaNomina.SyS.MinValue = Nothing
        Me.mskFechaNomina.SyS.NullValue = ""
        Me.mskFechaNomina.TabIndex = 15
        Me.mskFechaNomina.Visible = False
        '
        'txtMes
        '
        Me.txtMes.BackColor = System.Drawing.SystemColors.Control
        Me.txtMes.Enabled = False
        Me.txtMes.Location = New System.Drawing.Point(724, 0)
        Me.txtMes.MaxLength = 15
        Me.txtMes.Name = "txtMes"
        Me.txtMes.Size = New System.Drawing.Size(96, 20)
        Me.txtMes.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtMes.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtMes.SyS.FormatText = Nothing
        Me.txtMes.SyS.MaxValue = 0
        Me.txtMes.SyS.MinValue = 0
        Me.txtMes.SyS.Trim = SySObjects.SySTextBox.TrimChars.LeftAndRightTrim
        Me.txtMes.TabIndex = 7
        Me.txtMes.TabStop = False
        Me.txtMes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMes.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(640, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Fecha:"
        '
        'txtDia
        '
        Me.txtDia.BackColor = System.Drawing.SystemColors.Window
        Me.txtDia.Location = New System.Drawing.Point(684, 8)
        Me.txtDia.MaxLength = 2
        Me.txtDia.Name = "txtDia"
        Me.txtDia.Size = New System.Drawing.Size(36, 20)
        Me.txtDia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDia.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NumericInteger
        Me.txtDia.SyS.FormatText = Nothing
        Me.txtDia.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtDia.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtDia.SyS.NullValue = "0"
        Me.txtDia.SyS.Trim = SySObjects.SySTextBox.TrimChars.LeftAndRightTrim
        Me.txtDia.TabIndex = 5
        Me.txtDia.Text = "0"
        Me.txtDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAño
        '
        Me.txtAño.BackColor = System.Drawing.SystemColors.Control
        Me.txtAño.Enabled = False
        Me.txtAño.Location = New System.Drawing.Point(824, 8)
        Me.txtAño.MaxLength = 4
        Me.txtAño.Name = "txtAño"
        Me.txtAño.Size = New System.Drawing.Size(48, 20)
        Me.txtAño.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAño.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAño.SyS.FormatText = Nothing
        Me.txtAño.SyS.MaxValue = 0
        Me.txtAño.SyS.MinValue = 0
        Me.txtAño.SyS.Trim = SySObjects.SySTextBox.TrimChars.LeftAndRightTrim
        Me.txtAño.TabIndex = 8
        Me.txtAño.TabStop = False
        Me.txtAño.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnExportar
        '
        Me.btnExportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportar.Location = New System.Drawing.Point(449, 592)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(90, 28)
        Me.btnExportar.TabIndex = 12
        Me.btnExportar.Text = "&Exportar"
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'cboMes
        '
        Me.cboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMes.FormattingEnabled = True
        Me.cboMes.Location = New System.Drawing.Point(724, 8)
        Me.cboMes.Name = "cboMes"
        Me.cboMes.Size = New System.Drawing.Size(96, 21)
        Me.cboMes.SyS.AllowNullValue = False
        Me.cboMes.SyS.AutoTab = True
        Me.cboMes.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMes.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMes.TabIndex = 6
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 26)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "APORTES PATRONALES PARA PENSIÓN"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(194, 20)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "APORTES PATRONALES PARA SALUD"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.DataGridView1.Location = New System.Drawing.Point(3, 22)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 18
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(958, 40)
        Me.DataGridView1.TabIndex = 12
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn1.HeaderText = "Ide"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 10
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "entidad_salud"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 10
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Codigo presupuesto"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 10
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Aporte patronal salud"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 300
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn5.HeaderText = "Base"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 120
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N4"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn6.HeaderText = "%"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 70
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N0"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn7.HeaderText = "Valor"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 120
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "No. cheque"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'frmLiquidarNominaRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(988, 630)
        Me.Controls.Add(Me.dgvNomina)
        Me.Controls.Add(Me.cboMes)
        Me.Controls.Add(Me.btnExportar)
        Me.Controls.Add(Me.txtAño)
        Me.Controls.Add(Me.txtDia)
        Me.Controls.Add(Me.txtMes)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboSeccion)
        Me.Controls.Add(Me.btnGenerar)
        Me.Controls.Add(Me.mskFechaNomina)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboPeriodo)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me._lblLabels_0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLiquidarNominaRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro liquidar nómina"
        CType(Me.dgvNomina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
