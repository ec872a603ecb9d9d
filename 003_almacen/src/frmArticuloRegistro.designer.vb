Partial Class frmArticuloRegistro
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoArticuloServicio = New SySObjects.SySTextBox()
        Me.cboUnidadMedida = New SySObjects.SySComboBox()
        Me.txtArticuloServicio = New SySObjects.SySTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboPresentacion = New SySObjects.SySComboBox()
        Me.txtTopeMinino = New SySObjects.SySTextBox()
        Me.txtTopeMaximo = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboSubgrupo = New SySObjects.SySComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboGrupo = New SySObjects.SySComboBox()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbcArticulo = New System.Windows.Forms.TabPage()
        Me.txtICA = New SySObjects.SySTextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtprecio1 = New SySObjects.SySTextBox()
        Me.mskfechaingreso = New SySObjects.SySMaskedTextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.mskFechaven = New SySObjects.SySMaskedTextBox()
        Me.txtlote = New SySObjects.SySTextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtinvima = New SySObjects.SySTextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtubicacion = New SySObjects.SySTextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtpreciocompra = New SySObjects.SySTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.grpManejaSerie = New System.Windows.Forms.GroupBox()
        Me.rbtManejaSerieNo = New SySObjects.SySRadioButton()
        Me.txtcan_articuloDigitoSerie = New SySObjects.SySTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.rbtManejaSerieSi = New SySObjects.SySRadioButton()
        Me.txtPrecio = New SySObjects.SySTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAccesorio = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCaracteristica = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboReferencia = New SySObjects.SySComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboModelo = New SySObjects.SySComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboMarca = New SySObjects.SySComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboLinea = New SySObjects.SySComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtIVA = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpTipoArticuloServicio = New System.Windows.Forms.GroupBox()
        Me.rbtTipoServicio = New SySObjects.SySRadioButton()
        Me.rbtTipoArticuloDevolutivo = New SySObjects.SySRadioButton()
        Me.rbtTipoArticuloConsumo = New SySObjects.SySRadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvprovedor = New System.Windows.Forms.DataGridView()
        Me.nit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.buscar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.plazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkactivo = New SySObjects.SySCheckBox()
        Me.cboestado = New SySObjects.SySComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkpedido = New SySObjects.SySCheckBox()
        Me.chkfabricar = New SySObjects.SySCheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtpesoneto = New SySObjects.SySTextBox()
        Me.txtpesobruto = New SySObjects.SySTextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtvolumen = New SySObjects.SySTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtcaja = New SySObjects.SySTextBox()
        Me.txtentrepaño = New SySObjects.SySTextBox()
        Me.txtestante = New SySObjects.SySTextBox()
        Me.txtcuerpo = New SySObjects.SySTextBox()
        Me.txtbloque = New SySObjects.SySTextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtgarantia = New SySObjects.SySTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtplazocliente = New SySObjects.SySTextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtplazo = New SySObjects.SySTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkcomprado = New SySObjects.SySCheckBox()
        Me.chkvendido = New SySObjects.SySCheckBox()
        Me.cbodeabas = New SySObjects.SySComboBox()
        Me.cboabas = New SySObjects.SySComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbcTipoIngreso = New System.Windows.Forms.TabPage()
        Me.chkSeleccionarTodoIngreso = New SySObjects.SySCheckBox()
        Me.dgvIngreso = New System.Windows.Forms.DataGridView()
        Me.cod_tipo_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aplica_ingreso = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.nom_tipo_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbcTipoEgreso = New System.Windows.Forms.TabPage()
        Me.chkSeleccionarTodoEgreso = New SySObjects.SySCheckBox()
        Me.dgvEgreso = New System.Windows.Forms.DataGridView()
        Me.cod_tipo_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aplica_egreso = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.nom_tipo_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvvna = New System.Windows.Forms.DataGridView()
        Me.codigo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aplica1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.vnr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkseleccionartodovna = New SySObjects.SySCheckBox()
        Me.SySCheckBox1 = New SySObjects.SySCheckBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.tbc.SuspendLayout()
        Me.tbcArticulo.SuspendLayout()
        Me.grpManejaSerie.SuspendLayout()
        Me.grpTipoArticuloServicio.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvprovedor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbcTipoIngreso.SuspendLayout()
        CType(Me.dgvIngreso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcTipoEgreso.SuspendLayout()
        CType(Me.dgvEgreso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvvna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(8, 70)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(43, 13)
        Me._Label1_1.TabIndex = 2
        Me._Label1_1.Text = "Código:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(315, 433)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(219, 434)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Artículo/servicio:"
        '
        'txtCodigoArticuloServicio
        '
        Me.txtCodigoArticuloServicio.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigoArticuloServicio.Location = New System.Drawing.Point(100, 66)
        Me.txtCodigoArticuloServicio.MaxLength = 20
        Me.txtCodigoArticuloServicio.Name = "txtCodigoArticuloServicio"
        Me.txtCodigoArticuloServicio.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoArticuloServicio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoArticuloServicio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoArticuloServicio.SyS.FormatText = Nothing
        Me.txtCodigoArticuloServicio.SyS.MaxValue = 0R
        Me.txtCodigoArticuloServicio.SyS.MinValue = 0R
        Me.txtCodigoArticuloServicio.TabIndex = 3
        '
        'cboUnidadMedida
        '
        Me.cboUnidadMedida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnidadMedida.FormattingEnabled = True
        Me.cboUnidadMedida.Location = New System.Drawing.Point(100, 171)
        Me.cboUnidadMedida.Name = "cboUnidadMedida"
        Me.cboUnidadMedida.Size = New System.Drawing.Size(492, 21)
        Me.cboUnidadMedida.SyS.AllowNullValue = False
        Me.cboUnidadMedida.SyS.AutoTab = True
        Me.cboUnidadMedida.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboUnidadMedida.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboUnidadMedida.TabIndex = 11
        '
        'txtArticuloServicio
        '
        Me.txtArticuloServicio.Location = New System.Drawing.Point(100, 92)
        Me.txtArticuloServicio.MaxLength = 2000
        Me.txtArticuloServicio.Multiline = True
        Me.txtArticuloServicio.Name = "txtArticuloServicio"
        Me.txtArticuloServicio.Size = New System.Drawing.Size(492, 20)
        Me.txtArticuloServicio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticuloServicio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticuloServicio.SyS.FormatText = Nothing
        Me.txtArticuloServicio.SyS.MaxValue = 0R
        Me.txtArticuloServicio.SyS.MinValue = 0R
        Me.txtArticuloServicio.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 202)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(72, 13)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Presentación:"
        '
        'cboPresentacion
        '
        Me.cboPresentacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPresentacion.FormattingEnabled = True
        Me.cboPresentacion.Location = New System.Drawing.Point(100, 198)
        Me.cboPresentacion.Name = "cboPresentacion"
        Me.cboPresentacion.Size = New System.Drawing.Size(492, 21)
        Me.cboPresentacion.SyS.AllowNullValue = False
        Me.cboPresentacion.SyS.AutoTab = True
        Me.cboPresentacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPresentacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPresentacion.TabIndex = 13
        '
        'txtTopeMinino
        '
        Me.txtTopeMinino.Location = New System.Drawing.Point(100, 347)
        Me.txtTopeMinino.MaxLength = 10
        Me.txtTopeMinino.Name = "txtTopeMinino"
        Me.txtTopeMinino.Size = New System.Drawing.Size(47, 20)
        Me.txtTopeMinino.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTopeMinino.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTopeMinino.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtTopeMinino.SyS.FormatText = Nothing
        Me.txtTopeMinino.SyS.MaxValue = 9223372036854775807.0R
        Me.txtTopeMinino.SyS.MinValue = -9223372036854775807.0R
        Me.txtTopeMinino.SyS.NullValue = "0"
        Me.txtTopeMinino.TabIndex = 27
        Me.txtTopeMinino.Text = "0"
        Me.txtTopeMinino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTopeMaximo
        '
        Me.txtTopeMaximo.Location = New System.Drawing.Point(219, 347)
        Me.txtTopeMaximo.MaxLength = 10
        Me.txtTopeMaximo.Name = "txtTopeMaximo"
        Me.txtTopeMaximo.Size = New System.Drawing.Size(51, 20)
        Me.txtTopeMaximo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTopeMaximo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTopeMaximo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtTopeMaximo.SyS.FormatText = Nothing
        Me.txtTopeMaximo.SyS.MaxValue = 9223372036854775807.0R
        Me.txtTopeMaximo.SyS.MinValue = -9223372036854775807.0R
        Me.txtTopeMaximo.SyS.NullValue = "0"
        Me.txtTopeMaximo.TabIndex = 29
        Me.txtTopeMaximo.Text = "0"
        Me.txtTopeMaximo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Subgrupo:"
        '
        'cboSubgrupo
        '
        Me.cboSubgrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubgrupo.FormattingEnabled = True
        Me.cboSubgrupo.Location = New System.Drawing.Point(100, 144)
        Me.cboSubgrupo.Name = "cboSubgrupo"
        Me.cboSubgrupo.Size = New System.Drawing.Size(492, 21)
        Me.cboSubgrupo.SyS.AllowNullValue = False
        Me.cboSubgrupo.SyS.AutoTab = True
        Me.cboSubgrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSubgrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSubgrupo.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Grupo:"
        '
        'cboGrupo
        '
        Me.cboGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrupo.FormattingEnabled = True
        Me.cboGrupo.Location = New System.Drawing.Point(100, 118)
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.Size = New System.Drawing.Size(492, 21)
        Me.cboGrupo.SyS.AllowNullValue = False
        Me.cboGrupo.SyS.AutoTab = True
        Me.cboGrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboGrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboGrupo.TabIndex = 7
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbcArticulo)
        Me.tbc.Controls.Add(Me.TabPage2)
        Me.tbc.Controls.Add(Me.tbcTipoIngreso)
        Me.tbc.Controls.Add(Me.tbcTipoEgreso)
        Me.tbc.Controls.Add(Me.TabPage1)
        Me.tbc.Location = New System.Drawing.Point(-3, 2)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(612, 426)
        Me.tbc.TabIndex = 1
        '
        'tbcArticulo
        '
        Me.tbcArticulo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbcArticulo.Controls.Add(Me.Button4)
        Me.tbcArticulo.Controls.Add(Me.Button3)
        Me.tbcArticulo.Controls.Add(Me.Button2)
        Me.tbcArticulo.Controls.Add(Me.Button1)
        Me.tbcArticulo.Controls.Add(Me.txtICA)
        Me.tbcArticulo.Controls.Add(Me.Label41)
        Me.tbcArticulo.Controls.Add(Me.Label40)
        Me.tbcArticulo.Controls.Add(Me.txtprecio1)
        Me.tbcArticulo.Controls.Add(Me.mskfechaingreso)
        Me.tbcArticulo.Controls.Add(Me.Label39)
        Me.tbcArticulo.Controls.Add(Me.Label38)
        Me.tbcArticulo.Controls.Add(Me.mskFechaven)
        Me.tbcArticulo.Controls.Add(Me.txtlote)
        Me.tbcArticulo.Controls.Add(Me.Label37)
        Me.tbcArticulo.Controls.Add(Me.txtinvima)
        Me.tbcArticulo.Controls.Add(Me.Label36)
        Me.tbcArticulo.Controls.Add(Me.txtubicacion)
        Me.tbcArticulo.Controls.Add(Me.Label35)
        Me.tbcArticulo.Controls.Add(Me.txtpreciocompra)
        Me.tbcArticulo.Controls.Add(Me.Label15)
        Me.tbcArticulo.Controls.Add(Me.grpManejaSerie)
        Me.tbcArticulo.Controls.Add(Me.txtPrecio)
        Me.tbcArticulo.Controls.Add(Me.Label13)
        Me.tbcArticulo.Controls.Add(Me.txtAccesorio)
        Me.tbcArticulo.Controls.Add(Me.Label12)
        Me.tbcArticulo.Controls.Add(Me.txtCaracteristica)
        Me.tbcArticulo.Controls.Add(Me.Label11)
        Me.tbcArticulo.Controls.Add(Me.cboReferencia)
        Me.tbcArticulo.Controls.Add(Me.Label10)
        Me.tbcArticulo.Controls.Add(Me.cboModelo)
        Me.tbcArticulo.Controls.Add(Me.Label9)
        Me.tbcArticulo.Controls.Add(Me.cboMarca)
        Me.tbcArticulo.Controls.Add(Me.Label23)
        Me.tbcArticulo.Controls.Add(Me.Label8)
        Me.tbcArticulo.Controls.Add(Me.cboLinea)
        Me.tbcArticulo.Controls.Add(Me.Label7)
        Me.tbcArticulo.Controls.Add(Me.txtIVA)
        Me.tbcArticulo.Controls.Add(Me.Label6)
        Me.tbcArticulo.Controls.Add(Me.grpTipoArticuloServicio)
        Me.tbcArticulo.Controls.Add(Me.Label4)
        Me.tbcArticulo.Controls.Add(Me.txtArticuloServicio)
        Me.tbcArticulo.Controls.Add(Me.cboSubgrupo)
        Me.tbcArticulo.Controls.Add(Me._Label1_1)
        Me.tbcArticulo.Controls.Add(Me.Label5)
        Me.tbcArticulo.Controls.Add(Me.Label1)
        Me.tbcArticulo.Controls.Add(Me.cboGrupo)
        Me.tbcArticulo.Controls.Add(Me.txtCodigoArticuloServicio)
        Me.tbcArticulo.Controls.Add(Me.txtTopeMaximo)
        Me.tbcArticulo.Controls.Add(Me.cboUnidadMedida)
        Me.tbcArticulo.Controls.Add(Me.Label18)
        Me.tbcArticulo.Controls.Add(Me.Label3)
        Me.tbcArticulo.Controls.Add(Me.txtTopeMinino)
        Me.tbcArticulo.Controls.Add(Me.cboPresentacion)
        Me.tbcArticulo.Controls.Add(Me.Label2)
        Me.tbcArticulo.Controls.Add(Me.Label17)
        Me.tbcArticulo.Location = New System.Drawing.Point(4, 22)
        Me.tbcArticulo.Name = "tbcArticulo"
        Me.tbcArticulo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbcArticulo.Size = New System.Drawing.Size(604, 400)
        Me.tbcArticulo.TabIndex = 0
        Me.tbcArticulo.Text = "Artículo/Servicio"
        '
        'txtICA
        '
        Me.txtICA.Location = New System.Drawing.Point(169, 375)
        Me.txtICA.MaxLength = 4
        Me.txtICA.Name = "txtICA"
        Me.txtICA.Size = New System.Drawing.Size(51, 20)
        Me.txtICA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtICA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtICA.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtICA.SyS.FormatText = Nothing
        Me.txtICA.SyS.MaxValue = 9223372036854775807.0R
        Me.txtICA.SyS.MinValue = -9223372036854775807.0R
        Me.txtICA.SyS.NullValue = "0"
        Me.txtICA.TabIndex = 49
        Me.txtICA.Text = "0"
        Me.txtICA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(120, 377)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(44, 13)
        Me.Label41.TabIndex = 48
        Me.Label41.Text = "ICA (%):"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(484, 355)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(47, 13)
        Me.Label40.TabIndex = 47
        Me.Label40.Text = "PrecVD:"
        '
        'txtprecio1
        '
        Me.txtprecio1.Location = New System.Drawing.Point(524, 351)
        Me.txtprecio1.MaxLength = 10
        Me.txtprecio1.Name = "txtprecio1"
        Me.txtprecio1.Size = New System.Drawing.Size(68, 20)
        Me.txtprecio1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtprecio1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtprecio1.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtprecio1.SyS.FormatText = Nothing
        Me.txtprecio1.SyS.MaxValue = 9223372036854775807.0R
        Me.txtprecio1.SyS.MinValue = -9223372036854775807.0R
        Me.txtprecio1.SyS.NullValue = "0"
        Me.txtprecio1.TabIndex = 46
        Me.txtprecio1.Text = "0"
        Me.txtprecio1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mskfechaingreso
        '
        Me.mskfechaingreso.BackColor = System.Drawing.SystemColors.Window
        Me.mskfechaingreso.Location = New System.Drawing.Point(320, 67)
        Me.mskfechaingreso.Mask = "##/##/####"
        Me.mskfechaingreso.Name = "mskfechaingreso"
        Me.mskfechaingreso.Size = New System.Drawing.Size(87, 20)
        Me.mskfechaingreso.SyS.AllowNullValue = False
        Me.mskfechaingreso.SyS.AutoSelect = True
        Me.mskfechaingreso.SyS.AutoTab = True
        Me.mskfechaingreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskfechaingreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskfechaingreso.SyS.MaxValue = ""
        Me.mskfechaingreso.SyS.MinValue = ""
        Me.mskfechaingreso.SyS.NullValue = ""
        Me.mskfechaingreso.TabIndex = 45
        Me.mskfechaingreso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskfechaingreso.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(248, 70)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(74, 13)
        Me.Label39.TabIndex = 44
        Me.Label39.Text = "Fecha ingreso"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(408, 70)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(100, 13)
        Me.Label38.TabIndex = 43
        Me.Label38.Text = "Fecha vencimiento:"
        '
        'mskFechaven
        '
        Me.mskFechaven.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechaven.Enabled = False
        Me.mskFechaven.Location = New System.Drawing.Point(505, 66)
        Me.mskFechaven.Mask = "##/##/####"
        Me.mskFechaven.Name = "mskFechaven"
        Me.mskFechaven.Size = New System.Drawing.Size(87, 20)
        Me.mskFechaven.SyS.AllowNullValue = False
        Me.mskFechaven.SyS.AutoSelect = True
        Me.mskFechaven.SyS.AutoTab = True
        Me.mskFechaven.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaven.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaven.SyS.MaxValue = ""
        Me.mskFechaven.SyS.MinValue = ""
        Me.mskFechaven.SyS.NullValue = ""
        Me.mskFechaven.TabIndex = 42
        Me.mskFechaven.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaven.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txtlote
        '
        Me.txtlote.Location = New System.Drawing.Point(521, 374)
        Me.txtlote.MaxLength = 2000
        Me.txtlote.Multiline = True
        Me.txtlote.Name = "txtlote"
        Me.txtlote.Size = New System.Drawing.Size(71, 20)
        Me.txtlote.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtlote.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtlote.SyS.FormatText = Nothing
        Me.txtlote.SyS.MaxValue = 0R
        Me.txtlote.SyS.MinValue = 0R
        Me.txtlote.TabIndex = 41
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(484, 378)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(31, 13)
        Me.Label37.TabIndex = 40
        Me.Label37.Text = "Lote:"
        '
        'txtinvima
        '
        Me.txtinvima.Location = New System.Drawing.Point(414, 375)
        Me.txtinvima.MaxLength = 2000
        Me.txtinvima.Multiline = True
        Me.txtinvima.Name = "txtinvima"
        Me.txtinvima.Size = New System.Drawing.Size(64, 20)
        Me.txtinvima.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtinvima.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtinvima.SyS.FormatText = Nothing
        Me.txtinvima.SyS.MaxValue = 0R
        Me.txtinvima.SyS.MinValue = 0R
        Me.txtinvima.TabIndex = 39
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(372, 380)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(41, 13)
        Me.Label36.TabIndex = 38
        Me.Label36.Text = "Invima:"
        '
        'txtubicacion
        '
        Me.txtubicacion.Location = New System.Drawing.Point(290, 375)
        Me.txtubicacion.MaxLength = 2000
        Me.txtubicacion.Multiline = True
        Me.txtubicacion.Name = "txtubicacion"
        Me.txtubicacion.Size = New System.Drawing.Size(76, 20)
        Me.txtubicacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtubicacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtubicacion.SyS.FormatText = Nothing
        Me.txtubicacion.SyS.MaxValue = 0R
        Me.txtubicacion.SyS.MinValue = 0R
        Me.txtubicacion.TabIndex = 37
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(226, 380)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(58, 13)
        Me.Label35.TabIndex = 36
        Me.Label35.Text = "Ubicacion:"
        '
        'txtpreciocompra
        '
        Me.txtpreciocompra.Location = New System.Drawing.Point(420, 352)
        Me.txtpreciocompra.MaxLength = 10
        Me.txtpreciocompra.Name = "txtpreciocompra"
        Me.txtpreciocompra.Size = New System.Drawing.Size(58, 20)
        Me.txtpreciocompra.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtpreciocompra.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtpreciocompra.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtpreciocompra.SyS.FormatText = Nothing
        Me.txtpreciocompra.SyS.MaxValue = 9223372036854775807.0R
        Me.txtpreciocompra.SyS.MinValue = -9223372036854775807.0R
        Me.txtpreciocompra.SyS.NullValue = "0"
        Me.txtpreciocompra.TabIndex = 35
        Me.txtpreciocompra.Text = "0"
        Me.txtpreciocompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(382, 350)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(41, 13)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "PrecVi:"
        '
        'grpManejaSerie
        '
        Me.grpManejaSerie.Controls.Add(Me.rbtManejaSerieNo)
        Me.grpManejaSerie.Controls.Add(Me.txtcan_articuloDigitoSerie)
        Me.grpManejaSerie.Controls.Add(Me.Label14)
        Me.grpManejaSerie.Controls.Add(Me.rbtManejaSerieSi)
        Me.grpManejaSerie.Location = New System.Drawing.Point(264, 8)
        Me.grpManejaSerie.Name = "grpManejaSerie"
        Me.grpManejaSerie.Size = New System.Drawing.Size(328, 52)
        Me.grpManejaSerie.TabIndex = 1
        Me.grpManejaSerie.TabStop = False
        Me.grpManejaSerie.Text = "Maneja series?"
        '
        'rbtManejaSerieNo
        '
        Me.rbtManejaSerieNo.AutoSize = True
        Me.rbtManejaSerieNo.Checked = True
        Me.rbtManejaSerieNo.Location = New System.Drawing.Point(88, 24)
        Me.rbtManejaSerieNo.Name = "rbtManejaSerieNo"
        Me.rbtManejaSerieNo.Size = New System.Drawing.Size(39, 17)
        Me.rbtManejaSerieNo.SyS.AutoTab = True
        Me.rbtManejaSerieNo.TabIndex = 1
        Me.rbtManejaSerieNo.TabStop = True
        Me.rbtManejaSerieNo.Text = "No"
        Me.rbtManejaSerieNo.UseVisualStyleBackColor = True
        '
        'txtcan_articuloDigitoSerie
        '
        Me.txtcan_articuloDigitoSerie.Location = New System.Drawing.Point(226, 21)
        Me.txtcan_articuloDigitoSerie.MaxLength = 3
        Me.txtcan_articuloDigitoSerie.Name = "txtcan_articuloDigitoSerie"
        Me.txtcan_articuloDigitoSerie.Size = New System.Drawing.Size(91, 20)
        Me.txtcan_articuloDigitoSerie.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcan_articuloDigitoSerie.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcan_articuloDigitoSerie.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtcan_articuloDigitoSerie.SyS.FormatText = Nothing
        Me.txtcan_articuloDigitoSerie.SyS.MaxValue = 9223372036854775807.0R
        Me.txtcan_articuloDigitoSerie.SyS.MinValue = -9223372036854775807.0R
        Me.txtcan_articuloDigitoSerie.SyS.NullValue = "0"
        Me.txtcan_articuloDigitoSerie.TabIndex = 3
        Me.txtcan_articuloDigitoSerie.Text = "0"
        Me.txtcan_articuloDigitoSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(150, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(69, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Dígitos serie:"
        '
        'rbtManejaSerieSi
        '
        Me.rbtManejaSerieSi.AutoSize = True
        Me.rbtManejaSerieSi.Location = New System.Drawing.Point(39, 24)
        Me.rbtManejaSerieSi.Name = "rbtManejaSerieSi"
        Me.rbtManejaSerieSi.Size = New System.Drawing.Size(34, 17)
        Me.rbtManejaSerieSi.SyS.AutoTab = True
        Me.rbtManejaSerieSi.TabIndex = 0
        Me.rbtManejaSerieSi.Text = "Si"
        Me.rbtManejaSerieSi.UseVisualStyleBackColor = True
        '
        'txtPrecio
        '
        Me.txtPrecio.Location = New System.Drawing.Point(314, 351)
        Me.txtPrecio.MaxLength = 10
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(68, 20)
        Me.txtPrecio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPrecio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPrecio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtPrecio.SyS.FormatText = Nothing
        Me.txtPrecio.SyS.MaxValue = 9223372036854775807.0R
        Me.txtPrecio.SyS.MinValue = -9223372036854775807.0R
        Me.txtPrecio.SyS.NullValue = "0"
        Me.txtPrecio.TabIndex = 31
        Me.txtPrecio.Text = "0"
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(271, 351)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "PreVC:"
        '
        'txtAccesorio
        '
        Me.txtAccesorio.Location = New System.Drawing.Point(100, 321)
        Me.txtAccesorio.MaxLength = 255
        Me.txtAccesorio.Multiline = True
        Me.txtAccesorio.Name = "txtAccesorio"
        Me.txtAccesorio.Size = New System.Drawing.Size(492, 20)
        Me.txtAccesorio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAccesorio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAccesorio.SyS.FormatText = Nothing
        Me.txtAccesorio.SyS.MaxValue = 0R
        Me.txtAccesorio.SyS.MinValue = 0R
        Me.txtAccesorio.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 324)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(62, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Accesorios:"
        '
        'txtCaracteristica
        '
        Me.txtCaracteristica.Location = New System.Drawing.Point(100, 273)
        Me.txtCaracteristica.MaxLength = 255
        Me.txtCaracteristica.Multiline = True
        Me.txtCaracteristica.Name = "txtCaracteristica"
        Me.txtCaracteristica.Size = New System.Drawing.Size(492, 44)
        Me.txtCaracteristica.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCaracteristica.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCaracteristica.SyS.FormatText = Nothing
        Me.txtCaracteristica.SyS.MaxValue = 0R
        Me.txtCaracteristica.SyS.MinValue = 0R
        Me.txtCaracteristica.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 284)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(81, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Características:"
        '
        'cboReferencia
        '
        Me.cboReferencia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReferencia.FormattingEnabled = True
        Me.cboReferencia.Location = New System.Drawing.Point(376, 249)
        Me.cboReferencia.Name = "cboReferencia"
        Me.cboReferencia.Size = New System.Drawing.Size(183, 21)
        Me.cboReferencia.SyS.AllowNullValue = False
        Me.cboReferencia.SyS.AutoTab = True
        Me.cboReferencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboReferencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboReferencia.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(312, 253)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Referencia:"
        '
        'cboModelo
        '
        Me.cboModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModelo.FormattingEnabled = True
        Me.cboModelo.Location = New System.Drawing.Point(100, 248)
        Me.cboModelo.Name = "cboModelo"
        Me.cboModelo.Size = New System.Drawing.Size(184, 21)
        Me.cboModelo.SyS.AllowNullValue = False
        Me.cboModelo.SyS.AutoTab = True
        Me.cboModelo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboModelo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboModelo.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 253)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Modelo:"
        '
        'cboMarca
        '
        Me.cboMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarca.FormattingEnabled = True
        Me.cboMarca.Location = New System.Drawing.Point(376, 224)
        Me.cboMarca.Name = "cboMarca"
        Me.cboMarca.Size = New System.Drawing.Size(183, 21)
        Me.cboMarca.SyS.AllowNullValue = False
        Me.cboMarca.SyS.AutoTab = True
        Me.cboMarca.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMarca.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMarca.TabIndex = 17
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(312, 228)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(40, 13)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Marca:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(312, 228)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Marca:"
        '
        'cboLinea
        '
        Me.cboLinea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLinea.FormattingEnabled = True
        Me.cboLinea.Location = New System.Drawing.Point(100, 224)
        Me.cboLinea.Name = "cboLinea"
        Me.cboLinea.Size = New System.Drawing.Size(184, 21)
        Me.cboLinea.SyS.AllowNullValue = False
        Me.cboLinea.SyS.AutoTab = True
        Me.cboLinea.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboLinea.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboLinea.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 228)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Línea:"
        '
        'txtIVA
        '
        Me.txtIVA.Location = New System.Drawing.Point(63, 371)
        Me.txtIVA.MaxLength = 2
        Me.txtIVA.Name = "txtIVA"
        Me.txtIVA.Size = New System.Drawing.Size(51, 20)
        Me.txtIVA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIVA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIVA.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtIVA.SyS.FormatText = Nothing
        Me.txtIVA.SyS.MaxValue = 9223372036854775807.0R
        Me.txtIVA.SyS.MinValue = -9223372036854775807.0R
        Me.txtIVA.SyS.NullValue = "0"
        Me.txtIVA.TabIndex = 33
        Me.txtIVA.Text = "0"
        Me.txtIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(13, 378)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "IVA (%):"
        '
        'grpTipoArticuloServicio
        '
        Me.grpTipoArticuloServicio.Controls.Add(Me.rbtTipoServicio)
        Me.grpTipoArticuloServicio.Controls.Add(Me.rbtTipoArticuloDevolutivo)
        Me.grpTipoArticuloServicio.Controls.Add(Me.rbtTipoArticuloConsumo)
        Me.grpTipoArticuloServicio.Location = New System.Drawing.Point(16, 8)
        Me.grpTipoArticuloServicio.Name = "grpTipoArticuloServicio"
        Me.grpTipoArticuloServicio.Size = New System.Drawing.Size(241, 52)
        Me.grpTipoArticuloServicio.TabIndex = 0
        Me.grpTipoArticuloServicio.TabStop = False
        Me.grpTipoArticuloServicio.Text = "Tipo de artículo/servicio"
        '
        'rbtTipoServicio
        '
        Me.rbtTipoServicio.AutoSize = True
        Me.rbtTipoServicio.Location = New System.Drawing.Point(168, 24)
        Me.rbtTipoServicio.Name = "rbtTipoServicio"
        Me.rbtTipoServicio.Size = New System.Drawing.Size(63, 17)
        Me.rbtTipoServicio.SyS.AutoTab = True
        Me.rbtTipoServicio.TabIndex = 2
        Me.rbtTipoServicio.Text = "Servicio"
        Me.rbtTipoServicio.UseVisualStyleBackColor = True
        '
        'rbtTipoArticuloDevolutivo
        '
        Me.rbtTipoArticuloDevolutivo.AutoSize = True
        Me.rbtTipoArticuloDevolutivo.Location = New System.Drawing.Point(88, 24)
        Me.rbtTipoArticuloDevolutivo.Name = "rbtTipoArticuloDevolutivo"
        Me.rbtTipoArticuloDevolutivo.Size = New System.Drawing.Size(76, 17)
        Me.rbtTipoArticuloDevolutivo.SyS.AutoTab = True
        Me.rbtTipoArticuloDevolutivo.TabIndex = 1
        Me.rbtTipoArticuloDevolutivo.Text = "Devolutivo"
        Me.rbtTipoArticuloDevolutivo.UseVisualStyleBackColor = True
        '
        'rbtTipoArticuloConsumo
        '
        Me.rbtTipoArticuloConsumo.AutoSize = True
        Me.rbtTipoArticuloConsumo.Checked = True
        Me.rbtTipoArticuloConsumo.Location = New System.Drawing.Point(12, 24)
        Me.rbtTipoArticuloConsumo.Name = "rbtTipoArticuloConsumo"
        Me.rbtTipoArticuloConsumo.Size = New System.Drawing.Size(69, 17)
        Me.rbtTipoArticuloConsumo.SyS.AutoTab = True
        Me.rbtTipoArticuloConsumo.TabIndex = 0
        Me.rbtTipoArticuloConsumo.TabStop = True
        Me.rbtTipoArticuloConsumo.Text = "Consumo"
        Me.rbtTipoArticuloConsumo.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 175)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(81, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Unidad medida:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(147, 351)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Tope máximo:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 351)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Tope mínimo:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage2.Controls.Add(Me.dgvprovedor)
        Me.TabPage2.Controls.Add(Me.chkactivo)
        Me.TabPage2.Controls.Add(Me.cboestado)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.chkcomprado)
        Me.TabPage2.Controls.Add(Me.chkvendido)
        Me.TabPage2.Controls.Add(Me.cbodeabas)
        Me.TabPage2.Controls.Add(Me.cboabas)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(604, 400)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Produccion"
        '
        'dgvprovedor
        '
        Me.dgvprovedor.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.dgvprovedor.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvprovedor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvprovedor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nit, Me.buscar, Me.nom_ter, Me.cantidad, Me.precio, Me.plazo})
        Me.dgvprovedor.Location = New System.Drawing.Point(10, 267)
        Me.dgvprovedor.Name = "dgvprovedor"
        Me.dgvprovedor.RowHeadersWidth = 24
        Me.dgvprovedor.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvprovedor.RowTemplate.Height = 18
        Me.dgvprovedor.Size = New System.Drawing.Size(575, 113)
        Me.dgvprovedor.TabIndex = 26
        '
        'nit
        '
        Me.nit.HeaderText = "Identificacion"
        Me.nit.Name = "nit"
        Me.nit.Width = 90
        '
        'buscar
        '
        Me.buscar.HeaderText = "..."
        Me.buscar.Name = "buscar"
        Me.buscar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.buscar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.buscar.Width = 20
        '
        'nom_ter
        '
        Me.nom_ter.HeaderText = "Nombre Provedor"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.Width = 150
        '
        'cantidad
        '
        Me.cantidad.HeaderText = "Cantidad minima"
        Me.cantidad.Name = "cantidad"
        Me.cantidad.Width = 120
        '
        'precio
        '
        Me.precio.HeaderText = "Precio"
        Me.precio.Name = "precio"
        Me.precio.Width = 80
        '
        'plazo
        '
        Me.plazo.HeaderText = "Plazo de entrega"
        Me.plazo.Name = "plazo"
        Me.plazo.Width = 150
        '
        'chkactivo
        '
        Me.chkactivo.AutoSize = True
        Me.chkactivo.Checked = True
        Me.chkactivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkactivo.Location = New System.Drawing.Point(307, 17)
        Me.chkactivo.Name = "chkactivo"
        Me.chkactivo.Size = New System.Drawing.Size(56, 17)
        Me.chkactivo.TabIndex = 22
        Me.chkactivo.Text = "Activo"
        Me.chkactivo.UseVisualStyleBackColor = True
        '
        'cboestado
        '
        Me.cboestado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboestado.FormattingEnabled = True
        Me.cboestado.Items.AddRange(New Object() {"En desarrollo", "Normal", "Fin del ciclo de vida", "Obsoleto"})
        Me.cboestado.Location = New System.Drawing.Point(421, 15)
        Me.cboestado.Name = "cboestado"
        Me.cboestado.Size = New System.Drawing.Size(177, 21)
        Me.cboestado.SyS.AllowNullValue = False
        Me.cboestado.SyS.AutoTab = True
        Me.cboestado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboestado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboestado.TabIndex = 23
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(372, 21)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(43, 13)
        Me.Label32.TabIndex = 25
        Me.Label32.Text = "Estado:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkpedido)
        Me.GroupBox4.Controls.Add(Me.chkfabricar)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 116)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(589, 49)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ruta"
        '
        'chkpedido
        '
        Me.chkpedido.AutoSize = True
        Me.chkpedido.Location = New System.Drawing.Point(109, 18)
        Me.chkpedido.Name = "chkpedido"
        Me.chkpedido.Size = New System.Drawing.Size(83, 17)
        Me.chkpedido.TabIndex = 30
        Me.chkpedido.Text = "Bajo Pedido"
        Me.chkpedido.UseVisualStyleBackColor = True
        '
        'chkfabricar
        '
        Me.chkfabricar.AutoSize = True
        Me.chkfabricar.Location = New System.Drawing.Point(34, 18)
        Me.chkfabricar.Name = "chkfabricar"
        Me.chkfabricar.Size = New System.Drawing.Size(64, 17)
        Me.chkfabricar.TabIndex = 29
        Me.chkfabricar.Text = "Fabricar"
        Me.chkfabricar.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtpesoneto)
        Me.GroupBox3.Controls.Add(Me.txtpesobruto)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.txtvolumen)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 166)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(576, 49)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pesos"
        '
        'txtpesoneto
        '
        Me.txtpesoneto.Location = New System.Drawing.Point(460, 15)
        Me.txtpesoneto.MaxLength = 10
        Me.txtpesoneto.Name = "txtpesoneto"
        Me.txtpesoneto.Size = New System.Drawing.Size(77, 20)
        Me.txtpesoneto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtpesoneto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtpesoneto.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtpesoneto.SyS.FormatText = Nothing
        Me.txtpesoneto.SyS.MaxValue = 9223372036854775807.0R
        Me.txtpesoneto.SyS.MinValue = -9223372036854775807.0R
        Me.txtpesoneto.SyS.NullValue = "0"
        Me.txtpesoneto.TabIndex = 35
        Me.txtpesoneto.Text = "0"
        Me.txtpesoneto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpesobruto
        '
        Me.txtpesobruto.Location = New System.Drawing.Point(267, 16)
        Me.txtpesobruto.MaxLength = 10
        Me.txtpesobruto.Name = "txtpesobruto"
        Me.txtpesobruto.Size = New System.Drawing.Size(77, 20)
        Me.txtpesobruto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtpesobruto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtpesobruto.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtpesobruto.SyS.FormatText = Nothing
        Me.txtpesobruto.SyS.MaxValue = 9223372036854775807.0R
        Me.txtpesobruto.SyS.MinValue = -9223372036854775807.0R
        Me.txtpesobruto.SyS.NullValue = "0"
        Me.txtpesobruto.TabIndex = 32
        Me.txtpesobruto.Text = "0"
        Me.txtpesobruto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(377, 19)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(60, 13)
        Me.Label31.TabIndex = 33
        Me.Label31.Text = "Peso Neto:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(192, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(61, 13)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Peso bruto:"
        '
        'txtvolumen
        '
        Me.txtvolumen.Location = New System.Drawing.Point(89, 16)
        Me.txtvolumen.MaxLength = 10
        Me.txtvolumen.Name = "txtvolumen"
        Me.txtvolumen.Size = New System.Drawing.Size(77, 20)
        Me.txtvolumen.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvolumen.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvolumen.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtvolumen.SyS.FormatText = Nothing
        Me.txtvolumen.SyS.MaxValue = 9223372036854775807.0R
        Me.txtvolumen.SyS.MinValue = -9223372036854775807.0R
        Me.txtvolumen.SyS.NullValue = "0"
        Me.txtvolumen.TabIndex = 31
        Me.txtvolumen.Text = "0"
        Me.txtvolumen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(20, 22)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(51, 13)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Volumen:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtcaja)
        Me.GroupBox2.Controls.Add(Me.txtentrepaño)
        Me.GroupBox2.Controls.Add(Me.txtestante)
        Me.GroupBox2.Controls.Add(Me.txtcuerpo)
        Me.GroupBox2.Controls.Add(Me.txtbloque)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 216)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(576, 45)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ubicacion"
        '
        'txtcaja
        '
        Me.txtcaja.BackColor = System.Drawing.SystemColors.Window
        Me.txtcaja.Location = New System.Drawing.Point(485, 14)
        Me.txtcaja.MaxLength = 20
        Me.txtcaja.Name = "txtcaja"
        Me.txtcaja.Size = New System.Drawing.Size(52, 20)
        Me.txtcaja.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcaja.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcaja.SyS.FormatText = Nothing
        Me.txtcaja.SyS.MaxValue = 0R
        Me.txtcaja.SyS.MinValue = 0R
        Me.txtcaja.TabIndex = 40
        Me.txtcaja.Text = "0"
        '
        'txtentrepaño
        '
        Me.txtentrepaño.BackColor = System.Drawing.SystemColors.Window
        Me.txtentrepaño.Location = New System.Drawing.Point(368, 13)
        Me.txtentrepaño.MaxLength = 20
        Me.txtentrepaño.Name = "txtentrepaño"
        Me.txtentrepaño.Size = New System.Drawing.Size(52, 20)
        Me.txtentrepaño.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtentrepaño.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtentrepaño.SyS.FormatText = Nothing
        Me.txtentrepaño.SyS.MaxValue = 0R
        Me.txtentrepaño.SyS.MinValue = 0R
        Me.txtentrepaño.TabIndex = 39
        Me.txtentrepaño.Text = "0"
        '
        'txtestante
        '
        Me.txtestante.BackColor = System.Drawing.SystemColors.Window
        Me.txtestante.Location = New System.Drawing.Point(251, 14)
        Me.txtestante.MaxLength = 20
        Me.txtestante.Name = "txtestante"
        Me.txtestante.Size = New System.Drawing.Size(52, 20)
        Me.txtestante.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtestante.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtestante.SyS.FormatText = Nothing
        Me.txtestante.SyS.MaxValue = 0R
        Me.txtestante.SyS.MinValue = 0R
        Me.txtestante.TabIndex = 38
        Me.txtestante.Text = "0"
        '
        'txtcuerpo
        '
        Me.txtcuerpo.BackColor = System.Drawing.SystemColors.Window
        Me.txtcuerpo.Location = New System.Drawing.Point(156, 13)
        Me.txtcuerpo.MaxLength = 20
        Me.txtcuerpo.Name = "txtcuerpo"
        Me.txtcuerpo.Size = New System.Drawing.Size(52, 20)
        Me.txtcuerpo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcuerpo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcuerpo.SyS.FormatText = Nothing
        Me.txtcuerpo.SyS.MaxValue = 0R
        Me.txtcuerpo.SyS.MinValue = 0R
        Me.txtcuerpo.TabIndex = 37
        Me.txtcuerpo.Text = "0"
        '
        'txtbloque
        '
        Me.txtbloque.BackColor = System.Drawing.SystemColors.Window
        Me.txtbloque.Location = New System.Drawing.Point(48, 14)
        Me.txtbloque.MaxLength = 20
        Me.txtbloque.Name = "txtbloque"
        Me.txtbloque.Size = New System.Drawing.Size(52, 20)
        Me.txtbloque.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbloque.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbloque.SyS.FormatText = Nothing
        Me.txtbloque.SyS.MaxValue = 0R
        Me.txtbloque.SyS.MinValue = 0R
        Me.txtbloque.TabIndex = 36
        Me.txtbloque.Text = "0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(437, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(31, 13)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "Caja:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(303, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(59, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "Entrepaño:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(207, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(46, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Estante:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(106, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(44, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Cuerpo:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(6, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(42, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "bloque:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtgarantia)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.txtplazocliente)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtplazo)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 76)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(589, 42)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Retraso"
        '
        'txtgarantia
        '
        Me.txtgarantia.Location = New System.Drawing.Point(514, 16)
        Me.txtgarantia.MaxLength = 3
        Me.txtgarantia.Name = "txtgarantia"
        Me.txtgarantia.Size = New System.Drawing.Size(45, 20)
        Me.txtgarantia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtgarantia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtgarantia.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtgarantia.SyS.FormatText = Nothing
        Me.txtgarantia.SyS.MaxValue = 9223372036854775807.0R
        Me.txtgarantia.SyS.MinValue = -9223372036854775807.0R
        Me.txtgarantia.SyS.NullValue = "0"
        Me.txtgarantia.TabIndex = 28
        Me.txtgarantia.Text = "0"
        Me.txtgarantia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(419, 18)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(99, 13)
        Me.Label34.TabIndex = 26
        Me.Label34.Text = "Garantia en Meses:"
        '
        'txtplazocliente
        '
        Me.txtplazocliente.Location = New System.Drawing.Point(368, 15)
        Me.txtplazocliente.MaxLength = 3
        Me.txtplazocliente.Name = "txtplazocliente"
        Me.txtplazocliente.Size = New System.Drawing.Size(45, 20)
        Me.txtplazocliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtplazocliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtplazocliente.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtplazocliente.SyS.FormatText = Nothing
        Me.txtplazocliente.SyS.MaxValue = 9223372036854775807.0R
        Me.txtplazocliente.SyS.MinValue = -9223372036854775807.0R
        Me.txtplazocliente.SyS.NullValue = "0"
        Me.txtplazocliente.TabIndex = 27
        Me.txtplazocliente.Text = "0"
        Me.txtplazocliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(245, 18)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(124, 13)
        Me.Label33.TabIndex = 24
        Me.Label33.Text = "Plazo de entrega cliente:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(214, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(28, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Dias"
        '
        'txtplazo
        '
        Me.txtplazo.Location = New System.Drawing.Point(163, 15)
        Me.txtplazo.MaxLength = 3
        Me.txtplazo.Name = "txtplazo"
        Me.txtplazo.Size = New System.Drawing.Size(45, 20)
        Me.txtplazo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtplazo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtplazo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number_Integer
        Me.txtplazo.SyS.FormatText = Nothing
        Me.txtplazo.SyS.MaxValue = 9223372036854775807.0R
        Me.txtplazo.SyS.MinValue = -9223372036854775807.0R
        Me.txtplazo.SyS.NullValue = "0"
        Me.txtplazo.TabIndex = 26
        Me.txtplazo.Text = "0"
        Me.txtplazo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(6, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(160, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Plazo de entrega de fabricacion:"
        '
        'chkcomprado
        '
        Me.chkcomprado.AutoSize = True
        Me.chkcomprado.Location = New System.Drawing.Point(149, 17)
        Me.chkcomprado.Name = "chkcomprado"
        Me.chkcomprado.Size = New System.Drawing.Size(124, 17)
        Me.chkcomprado.TabIndex = 21
        Me.chkcomprado.Text = "Puede ser comprado"
        Me.chkcomprado.UseVisualStyleBackColor = True
        '
        'chkvendido
        '
        Me.chkvendido.AutoSize = True
        Me.chkvendido.Checked = True
        Me.chkvendido.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkvendido.Location = New System.Drawing.Point(9, 17)
        Me.chkvendido.Name = "chkvendido"
        Me.chkvendido.Size = New System.Drawing.Size(115, 17)
        Me.chkvendido.TabIndex = 20
        Me.chkvendido.Text = "Puede ser vendido"
        Me.chkvendido.UseVisualStyleBackColor = True
        '
        'cbodeabas
        '
        Me.cbodeabas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbodeabas.FormattingEnabled = True
        Me.cbodeabas.Items.AddRange(New Object() {"Comprar", "Fabricar"})
        Me.cbodeabas.Location = New System.Drawing.Point(421, 55)
        Me.cbodeabas.Name = "cbodeabas"
        Me.cbodeabas.Size = New System.Drawing.Size(180, 21)
        Me.cbodeabas.SyS.AllowNullValue = False
        Me.cbodeabas.SyS.AutoTab = True
        Me.cbodeabas.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cbodeabas.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cbodeabas.TabIndex = 25
        '
        'cboabas
        '
        Me.cboabas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboabas.FormattingEnabled = True
        Me.cboabas.Items.AddRange(New Object() {"Obtener desde Stock", "Obtener desde Pedido"})
        Me.cboabas.Location = New System.Drawing.Point(123, 52)
        Me.cboabas.Name = "cboabas"
        Me.cboabas.Size = New System.Drawing.Size(150, 21)
        Me.cboabas.SyS.AllowNullValue = False
        Me.cboabas.SyS.AutoTab = True
        Me.cboabas.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboabas.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboabas.TabIndex = 24
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(280, 58)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(135, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Metodo de abastecimiento:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(6, 55)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(120, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Metodo abastecimiento:"
        '
        'tbcTipoIngreso
        '
        Me.tbcTipoIngreso.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbcTipoIngreso.Controls.Add(Me.chkSeleccionarTodoIngreso)
        Me.tbcTipoIngreso.Controls.Add(Me.dgvIngreso)
        Me.tbcTipoIngreso.Location = New System.Drawing.Point(4, 22)
        Me.tbcTipoIngreso.Name = "tbcTipoIngreso"
        Me.tbcTipoIngreso.Padding = New System.Windows.Forms.Padding(3)
        Me.tbcTipoIngreso.Size = New System.Drawing.Size(604, 400)
        Me.tbcTipoIngreso.TabIndex = 1
        Me.tbcTipoIngreso.Text = "Tipo de ingreso"
        '
        'chkSeleccionarTodoIngreso
        '
        Me.chkSeleccionarTodoIngreso.AutoSize = True
        Me.chkSeleccionarTodoIngreso.Location = New System.Drawing.Point(12, 8)
        Me.chkSeleccionarTodoIngreso.Name = "chkSeleccionarTodoIngreso"
        Me.chkSeleccionarTodoIngreso.Size = New System.Drawing.Size(106, 17)
        Me.chkSeleccionarTodoIngreso.TabIndex = 0
        Me.chkSeleccionarTodoIngreso.Text = "Seleccionar todo"
        Me.chkSeleccionarTodoIngreso.UseVisualStyleBackColor = True
        '
        'dgvIngreso
        '
        Me.dgvIngreso.AllowUserToAddRows = False
        Me.dgvIngreso.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dgvIngreso.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvIngreso.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvIngreso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIngreso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_tipo_ingreso, Me.aplica_ingreso, Me.nom_tipo_ingreso})
        Me.dgvIngreso.Location = New System.Drawing.Point(8, 30)
        Me.dgvIngreso.Name = "dgvIngreso"
        Me.dgvIngreso.RowHeadersVisible = False
        Me.dgvIngreso.RowHeadersWidth = 24
        Me.dgvIngreso.RowTemplate.Height = 18
        Me.dgvIngreso.Size = New System.Drawing.Size(584, 322)
        Me.dgvIngreso.TabIndex = 1
        '
        'cod_tipo_ingreso
        '
        Me.cod_tipo_ingreso.DataPropertyName = "cod_tipo_ingreso"
        Me.cod_tipo_ingreso.HeaderText = "Código"
        Me.cod_tipo_ingreso.Name = "cod_tipo_ingreso"
        Me.cod_tipo_ingreso.ReadOnly = True
        Me.cod_tipo_ingreso.Visible = False
        '
        'aplica_ingreso
        '
        Me.aplica_ingreso.DataPropertyName = "aplica_ingreso"
        Me.aplica_ingreso.HeaderText = "Aplica"
        Me.aplica_ingreso.Name = "aplica_ingreso"
        Me.aplica_ingreso.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.aplica_ingreso.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.aplica_ingreso.Width = 50
        '
        'nom_tipo_ingreso
        '
        Me.nom_tipo_ingreso.DataPropertyName = "nom_tipo_ingreso"
        Me.nom_tipo_ingreso.HeaderText = "Tipo de ingreso"
        Me.nom_tipo_ingreso.Name = "nom_tipo_ingreso"
        Me.nom_tipo_ingreso.ReadOnly = True
        Me.nom_tipo_ingreso.Width = 480
        '
        'tbcTipoEgreso
        '
        Me.tbcTipoEgreso.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbcTipoEgreso.Controls.Add(Me.chkSeleccionarTodoEgreso)
        Me.tbcTipoEgreso.Controls.Add(Me.dgvEgreso)
        Me.tbcTipoEgreso.Location = New System.Drawing.Point(4, 22)
        Me.tbcTipoEgreso.Name = "tbcTipoEgreso"
        Me.tbcTipoEgreso.Size = New System.Drawing.Size(604, 400)
        Me.tbcTipoEgreso.TabIndex = 2
        Me.tbcTipoEgreso.Text = "Tipo de egreso"
        '
        'chkSeleccionarTodoEgreso
        '
        Me.chkSeleccionarTodoEgreso.AutoSize = True
        Me.chkSeleccionarTodoEgreso.Location = New System.Drawing.Point(12, 8)
        Me.chkSeleccionarTodoEgreso.Name = "chkSeleccionarTodoEgreso"
        Me.chkSeleccionarTodoEgreso.Size = New System.Drawing.Size(106, 17)
        Me.chkSeleccionarTodoEgreso.TabIndex = 0
        Me.chkSeleccionarTodoEgreso.Text = "Seleccionar todo"
        Me.chkSeleccionarTodoEgreso.UseVisualStyleBackColor = True
        '
        'dgvEgreso
        '
        Me.dgvEgreso.AllowUserToAddRows = False
        Me.dgvEgreso.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvEgreso.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvEgreso.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvEgreso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEgreso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_tipo_egreso, Me.aplica_egreso, Me.nom_tipo_egreso})
        Me.dgvEgreso.Location = New System.Drawing.Point(8, 30)
        Me.dgvEgreso.Name = "dgvEgreso"
        Me.dgvEgreso.RowHeadersVisible = False
        Me.dgvEgreso.RowHeadersWidth = 24
        Me.dgvEgreso.RowTemplate.Height = 18
        Me.dgvEgreso.Size = New System.Drawing.Size(584, 322)
        Me.dgvEgreso.TabIndex = 1
        '
        'cod_tipo_egreso
        '
        Me.cod_tipo_egreso.DataPropertyName = "cod_tipo_egreso"
        Me.cod_tipo_egreso.HeaderText = "Código"
        Me.cod_tipo_egreso.Name = "cod_tipo_egreso"
        Me.cod_tipo_egreso.ReadOnly = True
        Me.cod_tipo_egreso.Visible = False
        '
        'aplica_egreso
        '
        Me.aplica_egreso.DataPropertyName = "aplica_egreso"
        Me.aplica_egreso.HeaderText = "Aplica"
        Me.aplica_egreso.Name = "aplica_egreso"
        Me.aplica_egreso.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.aplica_egreso.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.aplica_egreso.Width = 50
        '
        'nom_tipo_egreso
        '
        Me.nom_tipo_egreso.DataPropertyName = "nom_tipo_egreso"
        Me.nom_tipo_egreso.HeaderText = "Tipo de egreso"
        Me.nom_tipo_egreso.Name = "nom_tipo_egreso"
        Me.nom_tipo_egreso.ReadOnly = True
        Me.nom_tipo_egreso.Width = 480
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage1.Controls.Add(Me.dgvvna)
        Me.TabPage1.Controls.Add(Me.chkseleccionartodovna)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(604, 400)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "VNR"
        '
        'dgvvna
        '
        Me.dgvvna.AllowUserToAddRows = False
        Me.dgvvna.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvvna.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvvna.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvvna.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvvna.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo1, Me.aplica1, Me.vnr})
        Me.dgvvna.Location = New System.Drawing.Point(6, 29)
        Me.dgvvna.Name = "dgvvna"
        Me.dgvvna.RowHeadersVisible = False
        Me.dgvvna.RowHeadersWidth = 24
        Me.dgvvna.RowTemplate.Height = 18
        Me.dgvvna.Size = New System.Drawing.Size(584, 322)
        Me.dgvvna.TabIndex = 2
        '
        'codigo1
        '
        Me.codigo1.DataPropertyName = "cod_tipo_egreso"
        Me.codigo1.HeaderText = "Código"
        Me.codigo1.Name = "codigo1"
        Me.codigo1.ReadOnly = True
        Me.codigo1.Visible = False
        '
        'aplica1
        '
        Me.aplica1.DataPropertyName = "aplica_egreso"
        Me.aplica1.HeaderText = "Aplica"
        Me.aplica1.Name = "aplica1"
        Me.aplica1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.aplica1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.aplica1.Width = 50
        '
        'vnr
        '
        Me.vnr.HeaderText = "Vnr"
        Me.vnr.Name = "vnr"
        Me.vnr.ReadOnly = True
        Me.vnr.Width = 480
        '
        'chkseleccionartodovna
        '
        Me.chkseleccionartodovna.AutoSize = True
        Me.chkseleccionartodovna.Location = New System.Drawing.Point(6, 6)
        Me.chkseleccionartodovna.Name = "chkseleccionartodovna"
        Me.chkseleccionartodovna.Size = New System.Drawing.Size(106, 17)
        Me.chkseleccionartodovna.TabIndex = 1
        Me.chkseleccionartodovna.Text = "Seleccionar todo"
        Me.chkseleccionartodovna.UseVisualStyleBackColor = True
        '
        'SySCheckBox1
        '
        Me.SySCheckBox1.AutoSize = True
        Me.SySCheckBox1.Location = New System.Drawing.Point(12, 8)
        Me.SySCheckBox1.Name = "SySCheckBox1"
        Me.SySCheckBox1.Size = New System.Drawing.Size(106, 17)
        Me.SySCheckBox1.TabIndex = 0
        Me.SySCheckBox1.Text = "Seleccionar todo"
        Me.SySCheckBox1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.DataGridView1.Location = New System.Drawing.Point(8, 30)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 24
        Me.DataGridView1.RowTemplate.Height = 18
        Me.DataGridView1.Size = New System.Drawing.Size(584, 322)
        Me.DataGridView1.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cod_tipo_egreso"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "aplica_egreso"
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Aplica"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "nom_tipo_egreso"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Tipo de egreso"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 480
        '
        'Button1
        '
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(560, 224)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 21)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "+.."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(560, 246)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 21)
        Me.Button2.TabIndex = 50
        Me.Button2.Text = "+.."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(283, 224)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 21)
        Me.Button3.TabIndex = 51
        Me.Button3.Text = "+.."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(283, 247)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(32, 21)
        Me.Button4.TabIndex = 52
        Me.Button4.Text = "+.."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'frmArticuloRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(621, 456)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmArticuloRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de artículos/servicios"
        Me.tbc.ResumeLayout(False)
        Me.tbcArticulo.ResumeLayout(False)
        Me.tbcArticulo.PerformLayout()
        Me.grpManejaSerie.ResumeLayout(False)
        Me.grpManejaSerie.PerformLayout()
        Me.grpTipoArticuloServicio.ResumeLayout(False)
        Me.grpTipoArticuloServicio.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvprovedor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbcTipoIngreso.ResumeLayout(False)
        Me.tbcTipoIngreso.PerformLayout()
        CType(Me.dgvIngreso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcTipoEgreso.ResumeLayout(False)
        Me.tbcTipoEgreso.PerformLayout()
        CType(Me.dgvEgreso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgvvna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
