<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNovedadDescuentoRegistro
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.cboDescuento = New SySObjects.SySComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSalario = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotalPorcentajeDescuento = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtValorHora = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotalValorDescuento = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboSeccion = New SySObjects.SySComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSeleccionarPersonal = New System.Windows.Forms.Button()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me.txtPersonal = New SySObjects.SySTextBox()
        Me._Label1_14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboDepende = New SySObjects.SySComboBox()
        Me._lblTitulo_8 = New System.Windows.Forms.Label()
        Me.txtPorcentajeDescuento = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtValorDescuento = New SySObjects.SySTextBox()
        Me.txtPeriodo = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(239, 320)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 19
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(136, 320)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 18
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cboDescuento
        '
        Me.cboDescuento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDescuento.FormattingEnabled = True
        Me.cboDescuento.Location = New System.Drawing.Point(100, 160)
        Me.cboDescuento.Name = "cboDescuento"
        Me.cboDescuento.Size = New System.Drawing.Size(348, 21)
        Me.cboDescuento.SyS.AllowNullValue = False
        Me.cboDescuento.SyS.AutoTab = True
        Me.cboDescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDescuento.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 165)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Descuento:"
        '
        'txtSalario
        '
        Me.txtSalario.BackColor = System.Drawing.SystemColors.Control
        Me.txtSalario.Enabled = False
        Me.txtSalario.Location = New System.Drawing.Point(100, 132)
        Me.txtSalario.MaxLength = 20
        Me.txtSalario.Name = "txtSalario"
        Me.txtSalario.Size = New System.Drawing.Size(132, 20)
        Me.txtSalario.SyS.AllowNullValue = True
        Me.txtSalario.SyS.AutoTab = False
        Me.txtSalario.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSalario.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSalario.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Currency
        Me.txtSalario.SyS.FormatText = Nothing
        Me.txtSalario.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtSalario.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtSalario.SyS.NullValue = "0"
        Me.txtSalario.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtSalario.TabIndex = 12
        Me.txtSalario.Text = "0"
        Me.txtSalario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Salario:"
        '
        'txtTotalPorcentajeDescuento
        '
        Me.txtTotalPorcentajeDescuento.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPorcentajeDescuento.Enabled = False
        Me.txtTotalPorcentajeDescuento.Location = New System.Drawing.Point(92, 80)
        Me.txtTotalPorcentajeDescuento.MaxLength = 20
        Me.txtTotalPorcentajeDescuento.Name = "txtTotalPorcentajeDescuento"
        Me.txtTotalPorcentajeDescuento.Size = New System.Drawing.Size(132, 20)
        Me.txtTotalPorcentajeDescuento.SyS.AllowNullValue = True
        Me.txtTotalPorcentajeDescuento.SyS.AutoTab = False
        Me.txtTotalPorcentajeDescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTotalPorcentajeDescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTotalPorcentajeDescuento.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Currency
        Me.txtTotalPorcentajeDescuento.SyS.FormatText = Nothing
        Me.txtTotalPorcentajeDescuento.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalPorcentajeDescuento.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalPorcentajeDescuento.SyS.NullValue = "0"
        Me.txtTotalPorcentajeDescuento.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtTotalPorcentajeDescuento.TabIndex = 7
        Me.txtTotalPorcentajeDescuento.Text = "0"
        Me.txtTotalPorcentajeDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(4, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Total porcentaje:"
        '
        'txtValorHora
        '
        Me.txtValorHora.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorHora.Enabled = False
        Me.txtValorHora.Location = New System.Drawing.Point(320, 132)
        Me.txtValorHora.MaxLength = 20
        Me.txtValorHora.Name = "txtValorHora"
        Me.txtValorHora.Size = New System.Drawing.Size(128, 20)
        Me.txtValorHora.SyS.AllowNullValue = True
        Me.txtValorHora.SyS.AutoTab = False
        Me.txtValorHora.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorHora.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorHora.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Currency
        Me.txtValorHora.SyS.FormatText = Nothing
        Me.txtValorHora.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorHora.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorHora.SyS.NullValue = "0"
        Me.txtValorHora.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtValorHora.TabIndex = 14
        Me.txtValorHora.Text = "0"
        Me.txtValorHora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(241, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Valor hora:"
        '
        'txtTotalValorDescuento
        '
        Me.txtTotalValorDescuento.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalValorDescuento.Enabled = False
        Me.txtTotalValorDescuento.Location = New System.Drawing.Point(304, 80)
        Me.txtTotalValorDescuento.MaxLength = 20
        Me.txtTotalValorDescuento.Name = "txtTotalValorDescuento"
        Me.txtTotalValorDescuento.Size = New System.Drawing.Size(136, 20)
        Me.txtTotalValorDescuento.SyS.AllowNullValue = True
        Me.txtTotalValorDescuento.SyS.AutoTab = False
        Me.txtTotalValorDescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTotalValorDescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTotalValorDescuento.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Currency
        Me.txtTotalValorDescuento.SyS.FormatText = Nothing
        Me.txtTotalValorDescuento.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalValorDescuento.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalValorDescuento.SyS.NullValue = "0"
        Me.txtTotalValorDescuento.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtTotalValorDescuento.TabIndex = 9
        Me.txtTotalValorDescuento.Text = "0"
        Me.txtTotalValorDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(236, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Total valor:"
        '
        'cboSeccion
        '
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(100, 12)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(348, 21)
        Me.cboSeccion.SyS.AllowNullValue = False
        Me.cboSeccion.SyS.AutoTab = True
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(86, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Sección nómina:"
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(320, 76)
        Me.txtCodigo.MaxLength = 5
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(128, 20)
        Me.txtCodigo.SyS.AllowNullValue = True
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0.0R
        Me.txtCodigo.SyS.MinValue = 0.0R
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigo.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(276, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Código:"
        '
        'btnSeleccionarPersonal
        '
        Me.btnSeleccionarPersonal.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarPersonal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarPersonal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarPersonal.Location = New System.Drawing.Point(240, 76)
        Me.btnSeleccionarPersonal.Name = "btnSeleccionarPersonal"
        Me.btnSeleccionarPersonal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarPersonal.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarPersonal.TabIndex = 6
        Me.btnSeleccionarPersonal.Text = "..."
        Me.btnSeleccionarPersonal.UseVisualStyleBackColor = False
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.Location = New System.Drawing.Point(100, 76)
        Me.txtIdentificacion.MaxLength = 20
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(132, 20)
        Me.txtIdentificacion.SyS.AllowNullValue = True
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0.0R
        Me.txtIdentificacion.SyS.MinValue = 0.0R
        Me.txtIdentificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtIdentificacion.TabIndex = 5
        '
        'txtPersonal
        '
        Me.txtPersonal.BackColor = System.Drawing.SystemColors.Control
        Me.txtPersonal.Enabled = False
        Me.txtPersonal.Location = New System.Drawing.Point(100, 104)
        Me.txtPersonal.MaxLength = 0
        Me.txtPersonal.Name = "txtPersonal"
        Me.txtPersonal.Size = New System.Drawing.Size(348, 20)
        Me.txtPersonal.SyS.AllowNullValue = True
        Me.txtPersonal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPersonal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPersonal.SyS.FormatText = Nothing
        Me.txtPersonal.SyS.MaxValue = 0.0R
        Me.txtPersonal.SyS.MinValue = 0.0R
        Me.txtPersonal.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtPersonal.TabIndex = 10
        '
        '_Label1_14
        '
        Me._Label1_14.AutoSize = True
        Me._Label1_14.BackColor = System.Drawing.Color.Transparent
        Me._Label1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_14.Location = New System.Drawing.Point(8, 80)
        Me._Label1_14.Name = "_Label1_14"
        Me._Label1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_14.Size = New System.Drawing.Size(73, 13)
        Me._Label1_14.TabIndex = 4
        Me._Label1_14.Text = "Identificación:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Personal:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboDepende)
        Me.GroupBox1.Controls.Add(Me._lblTitulo_8)
        Me.GroupBox1.Controls.Add(Me.txtPorcentajeDescuento)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtValorDescuento)
        Me.GroupBox1.Controls.Add(Me.txtTotalValorDescuento)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtTotalPorcentajeDescuento)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 192)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 112)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Aplicar descueto así"
        '
        'cboDepende
        '
        Me.cboDepende.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepende.FormattingEnabled = True
        Me.cboDepende.Location = New System.Drawing.Point(92, 20)
        Me.cboDepende.Name = "cboDepende"
        Me.cboDepende.Size = New System.Drawing.Size(348, 21)
        Me.cboDepende.SyS.AllowNullValue = False
        Me.cboDepende.SyS.AutoTab = True
        Me.cboDepende.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDepende.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDepende.TabIndex = 1
        '
        '_lblTitulo_8
        '
        Me._lblTitulo_8.AutoSize = True
        Me._lblTitulo_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblTitulo_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulo_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTitulo_8.Location = New System.Drawing.Point(4, 24)
        Me._lblTitulo_8.Name = "_lblTitulo_8"
        Me._lblTitulo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTitulo_8.Size = New System.Drawing.Size(69, 13)
        Me._lblTitulo_8.TabIndex = 0
        Me._lblTitulo_8.Text = "Depende de:"
        '
        'txtPorcentajeDescuento
        '
        Me.txtPorcentajeDescuento.Location = New System.Drawing.Point(92, 52)
        Me.txtPorcentajeDescuento.MaxLength = 20
        Me.txtPorcentajeDescuento.Name = "txtPorcentajeDescuento"
        Me.txtPorcentajeDescuento.Size = New System.Drawing.Size(132, 20)
        Me.txtPorcentajeDescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPorcentajeDescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPorcentajeDescuento.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Currency
        Me.txtPorcentajeDescuento.SyS.FormatText = Nothing
        Me.txtPorcentajeDescuento.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtPorcentajeDescuento.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtPorcentajeDescuento.SyS.NullValue = "0"
        Me.txtPorcentajeDescuento.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtPorcentajeDescuento.TabIndex = 3
        Me.txtPorcentajeDescuento.Text = "0"
        Me.txtPorcentajeDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(4, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Porcentaje:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(236, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Valor:"
        '
        'txtValorDescuento
        '
        Me.txtValorDescuento.Location = New System.Drawing.Point(304, 52)
        Me.txtValorDescuento.MaxLength = 20
        Me.txtValorDescuento.Name = "txtValorDescuento"
        Me.txtValorDescuento.Size = New System.Drawing.Size(136, 20)
        Me.txtValorDescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorDescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorDescuento.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Currency
        Me.txtValorDescuento.SyS.FormatText = Nothing
        Me.txtValorDescuento.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorDescuento.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorDescuento.SyS.NullValue = "0"
        Me.txtValorDescuento.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtValorDescuento.TabIndex = 5
        Me.txtValorDescuento.Text = "0"
        Me.txtValorDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPeriodo
        '
        Me.txtPeriodo.BackColor = System.Drawing.SystemColors.Control
        Me.txtPeriodo.Enabled = False
        Me.txtPeriodo.Location = New System.Drawing.Point(100, 44)
        Me.txtPeriodo.MaxLength = 0
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(348, 20)
        Me.txtPeriodo.SyS.AllowNullValue = True
        Me.txtPeriodo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPeriodo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPeriodo.SyS.FormatText = Nothing
        Me.txtPeriodo.SyS.MaxValue = 0.0R
        Me.txtPeriodo.SyS.MinValue = 0.0R
        Me.txtPeriodo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtPeriodo.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Periodo pago:"
        '
        'frmNovedadDescuentoRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(465, 362)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnSeleccionarPersonal)
        Me.Controls.Add(Me.txtIdentificacion)
        Me.Controls.Add(Me.txtPersonal)
        Me.Controls.Add(Me._Label1_14)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboSeccion)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtValorHora)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSalario)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboDescuento)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNovedadDescuentoRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro novedad descuento"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents btnCancelar As Button
    Private WithEvents btnAceptar As Button
    Friend WithEvents cboDescuento As SySObjects.SySComboBox
    Public WithEvents Label11 As Label
    Friend WithEvents txtSalario As SySObjects.SySTextBox
    Public WithEvents Label2 As Label
    Friend WithEvents txtTotalPorcentajeDescuento As SySObjects.SySTextBox
    Public WithEvents Label4 As Label
    Friend WithEvents txtValorHora As SySObjects.SySTextBox
    Public WithEvents Label3 As Label
    Friend WithEvents txtTotalValorDescuento As SySObjects.SySTextBox
    Public WithEvents Label5 As Label
    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Public WithEvents Label7 As Label
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Public WithEvents Label8 As Label
    Public WithEvents btnSeleccionarPersonal As Button
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents txtPersonal As SySObjects.SySTextBox
    Public WithEvents _Label1_14 As Label
    Public WithEvents Label10 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cboDepende As SySObjects.SySComboBox
    Public WithEvents _lblTitulo_8 As Label
    Friend WithEvents txtPorcentajeDescuento As SySObjects.SySTextBox
    Public WithEvents Label6 As Label
    Public WithEvents Label9 As Label
    Friend WithEvents txtValorDescuento As SySObjects.SySTextBox
    Friend WithEvents txtPeriodo As SySObjects.SySTextBox
    Public WithEvents Label12 As Label
End Class
