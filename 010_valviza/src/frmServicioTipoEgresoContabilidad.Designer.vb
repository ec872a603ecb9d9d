<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServicioTipoEgresoContabilidad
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
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbogrupo = New SySObjects.SySComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSubgrupo = New SySObjects.SySComboBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtArticulo = New System.Windows.Forms.RadioButton()
        Me.rbtCodigo = New System.Windows.Forms.RadioButton()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtServicio = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboTipoEgreso = New SySObjects.SySComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcuentadescuento = New System.Windows.Forms.TextBox()
        Me.btnSeleccionarCodigodescuento = New System.Windows.Forms.Button()
        Me.txtcodigodescuento = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCuentaiva = New System.Windows.Forms.TextBox()
        Me.btnSeleccionarCodigoiva = New System.Windows.Forms.Button()
        Me.txtCodigoiva = New SySObjects.SySTextBox()
        Me.txtCodigoCredito = New SySObjects.SySTextBox()
        Me.txtCodigoDebito = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoCredito = New System.Windows.Forms.Button()
        Me.txtCuentaCredito = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnAsignar = New System.Windows.Forms.Button()
        Me.btnSeleccionarCodigoDebito = New System.Windows.Forms.Button()
        Me.txtCuentaDebito = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvArticulo = New System.Windows.Forms.DataGridView()
        Me.ide_registro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debito_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credito_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descuento_codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descuento_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.grp.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvArticulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.GroupBox2)
        Me.grp.Controls.Add(Me.Label1)
        Me.grp.Controls.Add(Me.cboTipoEgreso)
        Me.grp.Controls.Add(Me.GroupBox1)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Location = New System.Drawing.Point(16, 3)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(684, 351)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cbogrupo)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cboSubgrupo)
        Me.GroupBox2.Controls.Add(Me.panel2)
        Me.GroupBox2.Controls.Add(Me.txtCodigo)
        Me.GroupBox2.Controls.Add(Me.txtServicio)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(526, 141)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Servicio"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Grupo:"
        '
        'cbogrupo
        '
        Me.cbogrupo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbogrupo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbogrupo.BackColor = System.Drawing.Color.White
        Me.cbogrupo.FormattingEnabled = True
        Me.cbogrupo.Location = New System.Drawing.Point(102, 17)
        Me.cbogrupo.Name = "cbogrupo"
        Me.cbogrupo.Size = New System.Drawing.Size(413, 21)
        Me.cbogrupo.SyS.AllowNullValue = False
        Me.cbogrupo.SyS.AutoTab = False
        Me.cbogrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cbogrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cbogrupo.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Subgrupo:"
        '
        'cboSubgrupo
        '
        Me.cboSubgrupo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSubgrupo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSubgrupo.BackColor = System.Drawing.Color.White
        Me.cboSubgrupo.FormattingEnabled = True
        Me.cboSubgrupo.Location = New System.Drawing.Point(102, 48)
        Me.cboSubgrupo.Name = "cboSubgrupo"
        Me.cboSubgrupo.Size = New System.Drawing.Size(413, 21)
        Me.cboSubgrupo.SyS.AllowNullValue = False
        Me.cboSubgrupo.SyS.AutoTab = False
        Me.cboSubgrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSubgrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSubgrupo.TabIndex = 1
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtArticulo)
        Me.panel2.Controls.Add(Me.rbtCodigo)
        Me.panel2.Location = New System.Drawing.Point(12, 79)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(84, 58)
        Me.panel2.TabIndex = 2
        '
        'rbtArticulo
        '
        Me.rbtArticulo.Location = New System.Drawing.Point(12, 32)
        Me.rbtArticulo.Name = "rbtArticulo"
        Me.rbtArticulo.Size = New System.Drawing.Size(64, 20)
        Me.rbtArticulo.TabIndex = 1
        Me.rbtArticulo.TabStop = True
        Me.rbtArticulo.Text = "Servicio:"
        Me.rbtArticulo.UseVisualStyleBackColor = True
        '
        'rbtCodigo
        '
        Me.rbtCodigo.Checked = True
        Me.rbtCodigo.Location = New System.Drawing.Point(12, 7)
        Me.rbtCodigo.Name = "rbtCodigo"
        Me.rbtCodigo.Size = New System.Drawing.Size(64, 20)
        Me.rbtCodigo.TabIndex = 0
        Me.rbtCodigo.TabStop = True
        Me.rbtCodigo.Text = "Código:"
        Me.rbtCodigo.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(102, 86)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(412, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0.0R
        Me.txtCodigo.SyS.MinValue = 0.0R
        Me.txtCodigo.TabIndex = 3
        '
        'txtServicio
        '
        Me.txtServicio.BackColor = System.Drawing.SystemColors.Control
        Me.txtServicio.Enabled = False
        Me.txtServicio.Location = New System.Drawing.Point(104, 115)
        Me.txtServicio.Name = "txtServicio"
        Me.txtServicio.Size = New System.Drawing.Size(412, 20)
        Me.txtServicio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtServicio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtServicio.SyS.FormatText = Nothing
        Me.txtServicio.SyS.MaxValue = 0.0R
        Me.txtServicio.SyS.MinValue = 0.0R
        Me.txtServicio.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Facturación:"
        '
        'cboTipoEgreso
        '
        Me.cboTipoEgreso.BackColor = System.Drawing.Color.White
        Me.cboTipoEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoEgreso.FormattingEnabled = True
        Me.cboTipoEgreso.Location = New System.Drawing.Point(112, 16)
        Me.cboTipoEgreso.Name = "cboTipoEgreso"
        Me.cboTipoEgreso.Size = New System.Drawing.Size(420, 21)
        Me.cboTipoEgreso.SyS.AllowNullValue = False
        Me.cboTipoEgreso.SyS.AutoTab = True
        Me.cboTipoEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoEgreso.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtcuentadescuento)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigodescuento)
        Me.GroupBox1.Controls.Add(Me.txtcodigodescuento)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCuentaiva)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoiva)
        Me.GroupBox1.Controls.Add(Me.txtCodigoiva)
        Me.GroupBox1.Controls.Add(Me.txtCodigoCredito)
        Me.GroupBox1.Controls.Add(Me.txtCodigoDebito)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoCredito)
        Me.GroupBox1.Controls.Add(Me.txtCuentaCredito)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnAsignar)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoDebito)
        Me.GroupBox1.Controls.Add(Me.txtCuentaDebito)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 191)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(662, 154)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Enlace contabilidad"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "C. Descuen:"
        '
        'txtcuentadescuento
        '
        Me.txtcuentadescuento.AcceptsReturn = True
        Me.txtcuentadescuento.BackColor = System.Drawing.SystemColors.Control
        Me.txtcuentadescuento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcuentadescuento.Enabled = False
        Me.txtcuentadescuento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcuentadescuento.Location = New System.Drawing.Point(228, 119)
        Me.txtcuentadescuento.Name = "txtcuentadescuento"
        Me.txtcuentadescuento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcuentadescuento.Size = New System.Drawing.Size(300, 20)
        Me.txtcuentadescuento.TabIndex = 15
        '
        'btnSeleccionarCodigodescuento
        '
        Me.btnSeleccionarCodigodescuento.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigodescuento.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigodescuento.Enabled = False
        Me.btnSeleccionarCodigodescuento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigodescuento.Location = New System.Drawing.Point(197, 115)
        Me.btnSeleccionarCodigodescuento.Name = "btnSeleccionarCodigodescuento"
        Me.btnSeleccionarCodigodescuento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigodescuento.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigodescuento.TabIndex = 14
        Me.btnSeleccionarCodigodescuento.Text = "..."
        Me.btnSeleccionarCodigodescuento.UseVisualStyleBackColor = False
        '
        'txtcodigodescuento
        '
        Me.txtcodigodescuento.BackColor = System.Drawing.SystemColors.Control
        Me.txtcodigodescuento.Enabled = False
        Me.txtcodigodescuento.Location = New System.Drawing.Point(76, 119)
        Me.txtcodigodescuento.MaxLength = 20
        Me.txtcodigodescuento.Name = "txtcodigodescuento"
        Me.txtcodigodescuento.Size = New System.Drawing.Size(117, 20)
        Me.txtcodigodescuento.SyS.AutoTab = False
        Me.txtcodigodescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcodigodescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcodigodescuento.SyS.FormatText = Nothing
        Me.txtcodigodescuento.SyS.MaxValue = 0.0R
        Me.txtcodigodescuento.SyS.MinValue = 0.0R
        Me.txtcodigodescuento.TabIndex = 13
        Me.txtcodigodescuento.Text = "53053501"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "C. IVA:"
        '
        'txtCuentaiva
        '
        Me.txtCuentaiva.AcceptsReturn = True
        Me.txtCuentaiva.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaiva.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCuentaiva.Enabled = False
        Me.txtCuentaiva.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCuentaiva.Location = New System.Drawing.Point(228, 83)
        Me.txtCuentaiva.Name = "txtCuentaiva"
        Me.txtCuentaiva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCuentaiva.Size = New System.Drawing.Size(300, 20)
        Me.txtCuentaiva.TabIndex = 11
        '
        'btnSeleccionarCodigoiva
        '
        Me.btnSeleccionarCodigoiva.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoiva.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoiva.Enabled = False
        Me.btnSeleccionarCodigoiva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoiva.Location = New System.Drawing.Point(197, 79)
        Me.btnSeleccionarCodigoiva.Name = "btnSeleccionarCodigoiva"
        Me.btnSeleccionarCodigoiva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoiva.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoiva.TabIndex = 10
        Me.btnSeleccionarCodigoiva.Text = "..."
        Me.btnSeleccionarCodigoiva.UseVisualStyleBackColor = False
        '
        'txtCodigoiva
        '
        Me.txtCodigoiva.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoiva.Enabled = False
        Me.txtCodigoiva.Location = New System.Drawing.Point(76, 83)
        Me.txtCodigoiva.MaxLength = 20
        Me.txtCodigoiva.Name = "txtCodigoiva"
        Me.txtCodigoiva.Size = New System.Drawing.Size(117, 20)
        Me.txtCodigoiva.SyS.AutoTab = False
        Me.txtCodigoiva.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoiva.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoiva.SyS.FormatText = Nothing
        Me.txtCodigoiva.SyS.MaxValue = 0.0R
        Me.txtCodigoiva.SyS.MinValue = 0.0R
        Me.txtCodigoiva.TabIndex = 9
        '
        'txtCodigoCredito
        '
        Me.txtCodigoCredito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoCredito.Enabled = False
        Me.txtCodigoCredito.Location = New System.Drawing.Point(74, 52)
        Me.txtCodigoCredito.MaxLength = 20
        Me.txtCodigoCredito.Name = "txtCodigoCredito"
        Me.txtCodigoCredito.Size = New System.Drawing.Size(117, 20)
        Me.txtCodigoCredito.SyS.AutoTab = False
        Me.txtCodigoCredito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCredito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCredito.SyS.FormatText = Nothing
        Me.txtCodigoCredito.SyS.MaxValue = 0.0R
        Me.txtCodigoCredito.SyS.MinValue = 0.0R
        Me.txtCodigoCredito.TabIndex = 5
        '
        'txtCodigoDebito
        '
        Me.txtCodigoDebito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoDebito.Enabled = False
        Me.txtCodigoDebito.Location = New System.Drawing.Point(76, 21)
        Me.txtCodigoDebito.MaxLength = 20
        Me.txtCodigoDebito.Name = "txtCodigoDebito"
        Me.txtCodigoDebito.Size = New System.Drawing.Size(117, 20)
        Me.txtCodigoDebito.SyS.AutoTab = False
        Me.txtCodigoDebito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebito.SyS.FormatText = Nothing
        Me.txtCodigoDebito.SyS.MaxValue = 0.0R
        Me.txtCodigoDebito.SyS.MinValue = 0.0R
        Me.txtCodigoDebito.TabIndex = 1
        '
        'btnSeleccionarCodigoCredito
        '
        Me.btnSeleccionarCodigoCredito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoCredito.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoCredito.Enabled = False
        Me.btnSeleccionarCodigoCredito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoCredito.Location = New System.Drawing.Point(197, 51)
        Me.btnSeleccionarCodigoCredito.Name = "btnSeleccionarCodigoCredito"
        Me.btnSeleccionarCodigoCredito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoCredito.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoCredito.TabIndex = 6
        Me.btnSeleccionarCodigoCredito.Text = "..."
        Me.btnSeleccionarCodigoCredito.UseVisualStyleBackColor = False
        '
        'txtCuentaCredito
        '
        Me.txtCuentaCredito.AcceptsReturn = True
        Me.txtCuentaCredito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaCredito.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCuentaCredito.Enabled = False
        Me.txtCuentaCredito.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCuentaCredito.Location = New System.Drawing.Point(228, 52)
        Me.txtCuentaCredito.Name = "txtCuentaCredito"
        Me.txtCuentaCredito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCuentaCredito.Size = New System.Drawing.Size(300, 20)
        Me.txtCuentaCredito.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "C. Crédito:"
        '
        'btnAsignar
        '
        Me.btnAsignar.Enabled = False
        Me.btnAsignar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAsignar.Location = New System.Drawing.Point(554, 61)
        Me.btnAsignar.Name = "btnAsignar"
        Me.btnAsignar.Size = New System.Drawing.Size(88, 26)
        Me.btnAsignar.TabIndex = 8
        Me.btnAsignar.Text = "&Asignar"
        Me.btnAsignar.UseCompatibleTextRendering = True
        Me.btnAsignar.UseVisualStyleBackColor = True
        '
        'btnSeleccionarCodigoDebito
        '
        Me.btnSeleccionarCodigoDebito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoDebito.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoDebito.Enabled = False
        Me.btnSeleccionarCodigoDebito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoDebito.Location = New System.Drawing.Point(197, 19)
        Me.btnSeleccionarCodigoDebito.Name = "btnSeleccionarCodigoDebito"
        Me.btnSeleccionarCodigoDebito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoDebito.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoDebito.TabIndex = 2
        Me.btnSeleccionarCodigoDebito.Text = "..."
        Me.btnSeleccionarCodigoDebito.UseVisualStyleBackColor = False
        '
        'txtCuentaDebito
        '
        Me.txtCuentaDebito.AcceptsReturn = True
        Me.txtCuentaDebito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaDebito.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCuentaDebito.Enabled = False
        Me.txtCuentaDebito.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCuentaDebito.Location = New System.Drawing.Point(228, 21)
        Me.txtCuentaDebito.Name = "txtCuentaDebito"
        Me.txtCuentaDebito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCuentaDebito.Size = New System.Drawing.Size(300, 20)
        Me.txtCuentaDebito.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "C. Debito:"
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(564, 87)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 26)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseCompatibleTextRendering = True
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'dgvArticulo
        '
        Me.dgvArticulo.AllowUserToAddRows = False
        Me.dgvArticulo.AllowUserToDeleteRows = False
        Me.dgvArticulo.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        Me.dgvArticulo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvArticulo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvArticulo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_registro, Me.cod_articulo, Me.nom_articulo, Me.debito_codigo, Me.debito_cuenta, Me.credito_codigo, Me.credito_cuenta, Me.iva_codigo, Me.iva_cuenta, Me.descuento_codigo, Me.descuento_cuenta})
        Me.dgvArticulo.Location = New System.Drawing.Point(0, 360)
        Me.dgvArticulo.Name = "dgvArticulo"
        Me.dgvArticulo.ReadOnly = True
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArticulo.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvArticulo.RowHeadersWidth = 24
        Me.dgvArticulo.RowTemplate.Height = 18
        Me.dgvArticulo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArticulo.Size = New System.Drawing.Size(708, 81)
        Me.dgvArticulo.TabIndex = 1
        '
        'ide_registro
        '
        Me.ide_registro.DataPropertyName = "ide_registro"
        Me.ide_registro.HeaderText = "Registro"
        Me.ide_registro.Name = "ide_registro"
        Me.ide_registro.ReadOnly = True
        '
        'cod_articulo
        '
        Me.cod_articulo.DataPropertyName = "cod_articulo"
        Me.cod_articulo.HeaderText = "Código"
        Me.cod_articulo.Name = "cod_articulo"
        Me.cod_articulo.ReadOnly = True
        '
        'nom_articulo
        '
        Me.nom_articulo.DataPropertyName = "nom_articulo"
        Me.nom_articulo.HeaderText = "Servicio"
        Me.nom_articulo.Name = "nom_articulo"
        Me.nom_articulo.ReadOnly = True
        Me.nom_articulo.Width = 400
        '
        'debito_codigo
        '
        Me.debito_codigo.DataPropertyName = "debito_codigo"
        Me.debito_codigo.HeaderText = "Código debito"
        Me.debito_codigo.Name = "debito_codigo"
        Me.debito_codigo.ReadOnly = True
        '
        'debito_cuenta
        '
        Me.debito_cuenta.DataPropertyName = "debito_cuenta"
        Me.debito_cuenta.HeaderText = "Cuenta debito"
        Me.debito_cuenta.Name = "debito_cuenta"
        Me.debito_cuenta.ReadOnly = True
        '
        'credito_codigo
        '
        Me.credito_codigo.DataPropertyName = "credito_codigo"
        Me.credito_codigo.HeaderText = "Código crédito"
        Me.credito_codigo.Name = "credito_codigo"
        Me.credito_codigo.ReadOnly = True
        '
        'credito_cuenta
        '
        Me.credito_cuenta.DataPropertyName = "credito_cuenta"
        Me.credito_cuenta.HeaderText = "Cuenta crédito"
        Me.credito_cuenta.Name = "credito_cuenta"
        Me.credito_cuenta.ReadOnly = True
        '
        'iva_codigo
        '
        Me.iva_codigo.DataPropertyName = "codigo_cuenta_iva"
        Me.iva_codigo.HeaderText = "iva_codigo"
        Me.iva_codigo.Name = "iva_codigo"
        Me.iva_codigo.ReadOnly = True
        '
        'iva_cuenta
        '
        Me.iva_cuenta.DataPropertyName = "nombre_cuenta_iva"
        Me.iva_cuenta.HeaderText = "iva_cuenta"
        Me.iva_cuenta.Name = "iva_cuenta"
        Me.iva_cuenta.ReadOnly = True
        '
        'descuento_codigo
        '
        Me.descuento_codigo.DataPropertyName = "codigo_cuenta_desc"
        Me.descuento_codigo.HeaderText = "descuento_codigo"
        Me.descuento_codigo.Name = "descuento_codigo"
        Me.descuento_codigo.ReadOnly = True
        '
        'descuento_cuenta
        '
        Me.descuento_cuenta.DataPropertyName = "nombre_cuenta_desc"
        Me.descuento_cuenta.HeaderText = "descuento_cuenta"
        Me.descuento_cuenta.Name = "descuento_cuenta"
        Me.descuento_cuenta.ReadOnly = True
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(574, 24)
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
        '
        'tsmGuardar
        '
        Me.tsmGuardar.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsmGuardar.Name = "tsmGuardar"
        Me.tsmGuardar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmGuardar.Size = New System.Drawing.Size(158, 22)
        Me.tsmGuardar.Text = "&Guardar"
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
        'frmServicioTipoEgresoContabilidad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 403)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.dgvArticulo)
        Me.Name = "frmServicioTipoEgresoContabilidad"
        Me.Text = "Enlace de servicios  - contabilidad"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvArticulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents btnBuscar As System.Windows.Forms.Button
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Private WithEvents rbtArticulo As System.Windows.Forms.RadioButton
    Private WithEvents rbtCodigo As System.Windows.Forms.RadioButton
    Friend WithEvents dgvArticulo As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents btnAsignar As System.Windows.Forms.Button
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboTipoEgreso As SySObjects.SySComboBox
    Friend WithEvents txtServicio As SySObjects.SySTextBox
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoCredito As SySObjects.SySTextBox
    Friend WithEvents txtCodigoDebito As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoCredito As System.Windows.Forms.Button
    Public WithEvents txtCuentaCredito As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents btnSeleccionarCodigoDebito As System.Windows.Forms.Button
    Public WithEvents txtCuentaDebito As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSubgrupo As SySObjects.SySComboBox
    Public WithEvents btnSeleccionarCodigoiva As System.Windows.Forms.Button
    Friend WithEvents txtCodigoiva As SySObjects.SySTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtCuentaiva As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbogrupo As SySObjects.SySComboBox
    Friend WithEvents ide_registro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debito_codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debito_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credito_codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credito_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva_codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descuento_codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descuento_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtcuentadescuento As System.Windows.Forms.TextBox
    Public WithEvents btnSeleccionarCodigodescuento As System.Windows.Forms.Button
    Friend WithEvents txtcodigodescuento As SySObjects.SySTextBox
End Class
