<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNovedadDeduccionRegistro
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
        Me.cboDeduccion = New SySObjects.SySComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSalario = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPorcentajeDeduccion = New SySObjects.SySTextBox()
        Me.lblPorcentajeValor = New System.Windows.Forms.Label()
        Me.txtTotalPorcentajeDeduccion = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtValorDeduccion = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtValorHora = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotalValorDeduccion = New SySObjects.SySTextBox()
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
        Me.txtTotal = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBonificacion = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(236, 280)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 30
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(133, 280)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 29
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cboDeduccion
        '
        Me.cboDeduccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeduccion.FormattingEnabled = True
        Me.cboDeduccion.Location = New System.Drawing.Point(100, 188)
        Me.cboDeduccion.Name = "cboDeduccion"
        Me.cboDeduccion.Size = New System.Drawing.Size(348, 21)
        Me.cboDeduccion.SyS.AllowNullValue = False
        Me.cboDeduccion.SyS.AutoTab = True
        Me.cboDeduccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDeduccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDeduccion.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 192)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Deducción:"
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
        Me.txtSalario.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal1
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
        Me.Label2.Location = New System.Drawing.Point(8, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Salario:"
        '
        'txtPorcentajeDeduccion
        '
        Me.txtPorcentajeDeduccion.BackColor = System.Drawing.SystemColors.Control
        Me.txtPorcentajeDeduccion.Enabled = False
        Me.txtPorcentajeDeduccion.Location = New System.Drawing.Point(100, 220)
        Me.txtPorcentajeDeduccion.MaxLength = 20
        Me.txtPorcentajeDeduccion.Name = "txtPorcentajeDeduccion"
        Me.txtPorcentajeDeduccion.Size = New System.Drawing.Size(132, 20)
        Me.txtPorcentajeDeduccion.SyS.AllowNullValue = True
        Me.txtPorcentajeDeduccion.SyS.AutoTab = False
        Me.txtPorcentajeDeduccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPorcentajeDeduccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPorcentajeDeduccion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal1
        Me.txtPorcentajeDeduccion.SyS.FormatText = Nothing
        Me.txtPorcentajeDeduccion.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtPorcentajeDeduccion.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtPorcentajeDeduccion.SyS.NullValue = "0"
        Me.txtPorcentajeDeduccion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtPorcentajeDeduccion.TabIndex = 22
        Me.txtPorcentajeDeduccion.Text = "0"
        Me.txtPorcentajeDeduccion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPorcentajeValor
        '
        Me.lblPorcentajeValor.AutoSize = True
        Me.lblPorcentajeValor.BackColor = System.Drawing.Color.Transparent
        Me.lblPorcentajeValor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPorcentajeValor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPorcentajeValor.Location = New System.Drawing.Point(8, 224)
        Me.lblPorcentajeValor.Name = "lblPorcentajeValor"
        Me.lblPorcentajeValor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPorcentajeValor.Size = New System.Drawing.Size(58, 13)
        Me.lblPorcentajeValor.TabIndex = 21
        Me.lblPorcentajeValor.Text = "Porcentaje"
        '
        'txtTotalPorcentajeDeduccion
        '
        Me.txtTotalPorcentajeDeduccion.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPorcentajeDeduccion.Enabled = False
        Me.txtTotalPorcentajeDeduccion.Location = New System.Drawing.Point(100, 248)
        Me.txtTotalPorcentajeDeduccion.MaxLength = 20
        Me.txtTotalPorcentajeDeduccion.Name = "txtTotalPorcentajeDeduccion"
        Me.txtTotalPorcentajeDeduccion.Size = New System.Drawing.Size(132, 20)
        Me.txtTotalPorcentajeDeduccion.SyS.AllowNullValue = True
        Me.txtTotalPorcentajeDeduccion.SyS.AutoTab = False
        Me.txtTotalPorcentajeDeduccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTotalPorcentajeDeduccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTotalPorcentajeDeduccion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal1
        Me.txtTotalPorcentajeDeduccion.SyS.FormatText = Nothing
        Me.txtTotalPorcentajeDeduccion.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalPorcentajeDeduccion.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalPorcentajeDeduccion.SyS.NullValue = "0"
        Me.txtTotalPorcentajeDeduccion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtTotalPorcentajeDeduccion.TabIndex = 26
        Me.txtTotalPorcentajeDeduccion.Text = "0"
        Me.txtTotalPorcentajeDeduccion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 252)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Total porcentaje:"
        '
        'txtValorDeduccion
        '
        Me.txtValorDeduccion.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorDeduccion.Enabled = False
        Me.txtValorDeduccion.Location = New System.Drawing.Point(320, 220)
        Me.txtValorDeduccion.MaxLength = 20
        Me.txtValorDeduccion.Name = "txtValorDeduccion"
        Me.txtValorDeduccion.Size = New System.Drawing.Size(128, 20)
        Me.txtValorDeduccion.SyS.AllowNullValue = True
        Me.txtValorDeduccion.SyS.AutoTab = False
        Me.txtValorDeduccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorDeduccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorDeduccion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal1
        Me.txtValorDeduccion.SyS.FormatText = Nothing
        Me.txtValorDeduccion.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorDeduccion.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorDeduccion.SyS.NullValue = "0"
        Me.txtValorDeduccion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtValorDeduccion.TabIndex = 24
        Me.txtValorDeduccion.Text = "0"
        Me.txtValorDeduccion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(241, 224)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Valor:"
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
        Me.txtValorHora.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal1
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
        Me.Label3.Location = New System.Drawing.Point(241, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Valor hora:"
        '
        'txtTotalValorDeduccion
        '
        Me.txtTotalValorDeduccion.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalValorDeduccion.Enabled = False
        Me.txtTotalValorDeduccion.Location = New System.Drawing.Point(320, 248)
        Me.txtTotalValorDeduccion.MaxLength = 20
        Me.txtTotalValorDeduccion.Name = "txtTotalValorDeduccion"
        Me.txtTotalValorDeduccion.Size = New System.Drawing.Size(128, 20)
        Me.txtTotalValorDeduccion.SyS.AllowNullValue = True
        Me.txtTotalValorDeduccion.SyS.AutoTab = False
        Me.txtTotalValorDeduccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTotalValorDeduccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTotalValorDeduccion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal1
        Me.txtTotalValorDeduccion.SyS.FormatText = Nothing
        Me.txtTotalValorDeduccion.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalValorDeduccion.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalValorDeduccion.SyS.NullValue = "0"
        Me.txtTotalValorDeduccion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtTotalValorDeduccion.TabIndex = 28
        Me.txtTotalValorDeduccion.Text = "0"
        Me.txtTotalValorDeduccion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(241, 252)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 27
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
        Me.Label7.Location = New System.Drawing.Point(9, 16)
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
        Me.txtCodigo.SyS.MaxValue = 0R
        Me.txtCodigo.SyS.MinValue = 0R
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
        Me.txtIdentificacion.SyS.MaxValue = 0R
        Me.txtIdentificacion.SyS.MinValue = 0R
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
        Me.txtPersonal.SyS.MaxValue = 0R
        Me.txtPersonal.SyS.MinValue = 0R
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
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(320, 160)
        Me.txtTotal.MaxLength = 20
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(128, 20)
        Me.txtTotal.SyS.AllowNullValue = True
        Me.txtTotal.SyS.AutoTab = False
        Me.txtTotal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTotal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTotal.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal1
        Me.txtTotal.SyS.FormatText = Nothing
        Me.txtTotal.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotal.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotal.SyS.NullValue = "0"
        Me.txtTotal.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtTotal.TabIndex = 18
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(240, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Total:"
        '
        'txtBonificacion
        '
        Me.txtBonificacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtBonificacion.Enabled = False
        Me.txtBonificacion.Location = New System.Drawing.Point(100, 160)
        Me.txtBonificacion.MaxLength = 20
        Me.txtBonificacion.Name = "txtBonificacion"
        Me.txtBonificacion.Size = New System.Drawing.Size(132, 20)
        Me.txtBonificacion.SyS.AllowNullValue = True
        Me.txtBonificacion.SyS.AutoTab = False
        Me.txtBonificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtBonificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtBonificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Decimal1
        Me.txtBonificacion.SyS.FormatText = Nothing
        Me.txtBonificacion.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtBonificacion.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtBonificacion.SyS.NullValue = "0"
        Me.txtBonificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtBonificacion.TabIndex = 16
        Me.txtBonificacion.Text = "0"
        Me.txtBonificacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 160)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Valor adicional:"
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
        Me.txtPeriodo.SyS.MaxValue = 0R
        Me.txtPeriodo.SyS.MinValue = 0R
        Me.txtPeriodo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtPeriodo.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(9, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Periodo pago:"
        '
        'frmNovedadDeduccionRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(458, 322)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtBonificacion)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnSeleccionarPersonal)
        Me.Controls.Add(Me.txtIdentificacion)
        Me.Controls.Add(Me.txtPersonal)
        Me.Controls.Add(Me._Label1_14)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboSeccion)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtTotalValorDeduccion)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtValorHora)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtValorDeduccion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTotalPorcentajeDeduccion)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPorcentajeDeduccion)
        Me.Controls.Add(Me.lblPorcentajeValor)
        Me.Controls.Add(Me.txtSalario)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboDeduccion)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNovedadDeduccionRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro novedad deducción"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents cboDeduccion As SySObjects.SySComboBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSalario As SySObjects.SySTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentajeDeduccion As SySObjects.SySTextBox
    Public WithEvents lblPorcentajeValor As System.Windows.Forms.Label
    Friend WithEvents txtTotalPorcentajeDeduccion As SySObjects.SySTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtValorDeduccion As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtValorHora As SySObjects.SySTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotalValorDeduccion As SySObjects.SySTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents btnSeleccionarPersonal As System.Windows.Forms.Button
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents txtPersonal As SySObjects.SySTextBox
    Public WithEvents _Label1_14 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As SySObjects.SySTextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBonificacion As SySObjects.SySTextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As SySObjects.SySTextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
End Class
