<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNovedadRetroactivoSueldoRegistro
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
        Me.cboRetroactivo = New SySObjects.SySComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSalario = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPorcentajeRetroactivo = New SySObjects.SySTextBox()
        Me.lblPorcentajeValor = New System.Windows.Forms.Label()
        Me.txtTotalPorcentajeRetroactivo = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtValorRetroactivo = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtValorHora = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotalValorRetroactivo = New SySObjects.SySTextBox()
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
        Me.txtPeriodo = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(236, 252)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 24
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = true
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(133, 252)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 23
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = true
        '
        'cboRetroactivo
        '
        Me.cboRetroactivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRetroactivo.FormattingEnabled = true
        Me.cboRetroactivo.Location = New System.Drawing.Point(100, 160)
        Me.cboRetroactivo.Name = "cboRetroactivo"
        Me.cboRetroactivo.Size = New System.Drawing.Size(348, 21)
        Me.cboRetroactivo.SyS.AllowNullValue = false
        Me.cboRetroactivo.SyS.AutoTab = true
        Me.cboRetroactivo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboRetroactivo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboRetroactivo.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 164)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Retroactivo:"
        '
        'txtSalario
        '
        Me.txtSalario.BackColor = System.Drawing.SystemColors.Control
        Me.txtSalario.Enabled = false
        Me.txtSalario.Location = New System.Drawing.Point(100, 132)
        Me.txtSalario.MaxLength = 20
        Me.txtSalario.Name = "txtSalario"
        Me.txtSalario.Size = New System.Drawing.Size(132, 20)
        Me.txtSalario.SyS.AllowNullValue = true
        Me.txtSalario.SyS.AutoTab = false
        Me.txtSalario.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSalario.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSalario.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtSalario.SyS.FormatText = Nothing
        Me.txtSalario.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtSalario.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtSalario.SyS.NullValue = "0"
        Me.txtSalario.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtSalario.TabIndex = 10
        Me.txtSalario.Text = "0"
        Me.txtSalario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Salario:"
        '
        'txtPorcentajeRetroactivo
        '
        Me.txtPorcentajeRetroactivo.BackColor = System.Drawing.SystemColors.Control
        Me.txtPorcentajeRetroactivo.Enabled = false
        Me.txtPorcentajeRetroactivo.Location = New System.Drawing.Point(100, 192)
        Me.txtPorcentajeRetroactivo.MaxLength = 20
        Me.txtPorcentajeRetroactivo.Name = "txtPorcentajeRetroactivo"
        Me.txtPorcentajeRetroactivo.Size = New System.Drawing.Size(132, 20)
        Me.txtPorcentajeRetroactivo.SyS.AllowNullValue = true
        Me.txtPorcentajeRetroactivo.SyS.AutoTab = false
        Me.txtPorcentajeRetroactivo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPorcentajeRetroactivo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPorcentajeRetroactivo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtPorcentajeRetroactivo.SyS.FormatText = Nothing
        Me.txtPorcentajeRetroactivo.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtPorcentajeRetroactivo.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtPorcentajeRetroactivo.SyS.NullValue = "0"
        Me.txtPorcentajeRetroactivo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtPorcentajeRetroactivo.TabIndex = 16
        Me.txtPorcentajeRetroactivo.Text = "0"
        Me.txtPorcentajeRetroactivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPorcentajeValor
        '
        Me.lblPorcentajeValor.AutoSize = true
        Me.lblPorcentajeValor.BackColor = System.Drawing.Color.Transparent
        Me.lblPorcentajeValor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPorcentajeValor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPorcentajeValor.Location = New System.Drawing.Point(8, 196)
        Me.lblPorcentajeValor.Name = "lblPorcentajeValor"
        Me.lblPorcentajeValor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPorcentajeValor.Size = New System.Drawing.Size(58, 13)
        Me.lblPorcentajeValor.TabIndex = 15
        Me.lblPorcentajeValor.Text = "Porcentaje"
        '
        'txtTotalPorcentajeRetroactivo
        '
        Me.txtTotalPorcentajeRetroactivo.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPorcentajeRetroactivo.Enabled = false
        Me.txtTotalPorcentajeRetroactivo.Location = New System.Drawing.Point(100, 220)
        Me.txtTotalPorcentajeRetroactivo.MaxLength = 20
        Me.txtTotalPorcentajeRetroactivo.Name = "txtTotalPorcentajeRetroactivo"
        Me.txtTotalPorcentajeRetroactivo.Size = New System.Drawing.Size(132, 20)
        Me.txtTotalPorcentajeRetroactivo.SyS.AllowNullValue = true
        Me.txtTotalPorcentajeRetroactivo.SyS.AutoTab = false
        Me.txtTotalPorcentajeRetroactivo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTotalPorcentajeRetroactivo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTotalPorcentajeRetroactivo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalPorcentajeRetroactivo.SyS.FormatText = Nothing
        Me.txtTotalPorcentajeRetroactivo.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalPorcentajeRetroactivo.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalPorcentajeRetroactivo.SyS.NullValue = "0"
        Me.txtTotalPorcentajeRetroactivo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtTotalPorcentajeRetroactivo.TabIndex = 20
        Me.txtTotalPorcentajeRetroactivo.Text = "0"
        Me.txtTotalPorcentajeRetroactivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 224)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Total porcentaje:"
        '
        'txtValorRetroactivo
        '
        Me.txtValorRetroactivo.BackColor = System.Drawing.SystemColors.Window
        Me.txtValorRetroactivo.Location = New System.Drawing.Point(320, 192)
        Me.txtValorRetroactivo.MaxLength = 20
        Me.txtValorRetroactivo.Name = "txtValorRetroactivo"
        Me.txtValorRetroactivo.Size = New System.Drawing.Size(128, 20)
        Me.txtValorRetroactivo.SyS.AllowNullValue = true
        Me.txtValorRetroactivo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorRetroactivo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorRetroactivo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtValorRetroactivo.SyS.FormatText = Nothing
        Me.txtValorRetroactivo.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorRetroactivo.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorRetroactivo.SyS.NullValue = "0"
        Me.txtValorRetroactivo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtValorRetroactivo.TabIndex = 18
        Me.txtValorRetroactivo.Text = "0"
        Me.txtValorRetroactivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(241, 197)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Valor:"
        '
        'txtValorHora
        '
        Me.txtValorHora.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorHora.Enabled = false
        Me.txtValorHora.Location = New System.Drawing.Point(320, 132)
        Me.txtValorHora.MaxLength = 20
        Me.txtValorHora.Name = "txtValorHora"
        Me.txtValorHora.Size = New System.Drawing.Size(128, 20)
        Me.txtValorHora.SyS.AllowNullValue = true
        Me.txtValorHora.SyS.AutoTab = false
        Me.txtValorHora.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorHora.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorHora.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtValorHora.SyS.FormatText = Nothing
        Me.txtValorHora.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorHora.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorHora.SyS.NullValue = "0"
        Me.txtValorHora.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtValorHora.TabIndex = 12
        Me.txtValorHora.Text = "0"
        Me.txtValorHora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(241, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Valor hora:"
        '
        'txtTotalValorRetroactivo
        '
        Me.txtTotalValorRetroactivo.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalValorRetroactivo.Enabled = false
        Me.txtTotalValorRetroactivo.Location = New System.Drawing.Point(320, 220)
        Me.txtTotalValorRetroactivo.MaxLength = 20
        Me.txtTotalValorRetroactivo.Name = "txtTotalValorRetroactivo"
        Me.txtTotalValorRetroactivo.Size = New System.Drawing.Size(128, 20)
        Me.txtTotalValorRetroactivo.SyS.AllowNullValue = true
        Me.txtTotalValorRetroactivo.SyS.AutoTab = false
        Me.txtTotalValorRetroactivo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTotalValorRetroactivo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTotalValorRetroactivo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalValorRetroactivo.SyS.FormatText = Nothing
        Me.txtTotalValorRetroactivo.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalValorRetroactivo.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalValorRetroactivo.SyS.NullValue = "0"
        Me.txtTotalValorRetroactivo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtTotalValorRetroactivo.TabIndex = 22
        Me.txtTotalValorRetroactivo.Text = "0"
        Me.txtTotalValorRetroactivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(241, 225)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Total valor:"
        '
        'cboSeccion
        '
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = true
        Me.cboSeccion.Location = New System.Drawing.Point(100, 12)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(348, 21)
        Me.cboSeccion.SyS.AllowNullValue = false
        Me.cboSeccion.SyS.AutoTab = true
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = true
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
        Me.txtCodigo.Enabled = false
        Me.txtCodigo.Location = New System.Drawing.Point(320, 76)
        Me.txtCodigo.MaxLength = 5
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(128, 20)
        Me.txtCodigo.SyS.AllowNullValue = true
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0R
        Me.txtCodigo.SyS.MinValue = 0R
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCodigo.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(276, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Código:"
        '
        'btnSeleccionarPersonal
        '
        Me.btnSeleccionarPersonal.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarPersonal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnSeleccionarPersonal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarPersonal.Location = New System.Drawing.Point(240, 76)
        Me.btnSeleccionarPersonal.Name = "btnSeleccionarPersonal"
        Me.btnSeleccionarPersonal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarPersonal.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarPersonal.TabIndex = 4
        Me.btnSeleccionarPersonal.Text = "..."
        Me.btnSeleccionarPersonal.UseVisualStyleBackColor = false
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.Location = New System.Drawing.Point(100, 76)
        Me.txtIdentificacion.MaxLength = 20
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(132, 20)
        Me.txtIdentificacion.SyS.AllowNullValue = true
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0R
        Me.txtIdentificacion.SyS.MinValue = 0R
        Me.txtIdentificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtIdentificacion.TabIndex = 3
        '
        'txtPersonal
        '
        Me.txtPersonal.BackColor = System.Drawing.SystemColors.Control
        Me.txtPersonal.Enabled = false
        Me.txtPersonal.Location = New System.Drawing.Point(100, 104)
        Me.txtPersonal.MaxLength = 0
        Me.txtPersonal.Name = "txtPersonal"
        Me.txtPersonal.Size = New System.Drawing.Size(348, 20)
        Me.txtPersonal.SyS.AllowNullValue = true
        Me.txtPersonal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPersonal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPersonal.SyS.FormatText = Nothing
        Me.txtPersonal.SyS.MaxValue = 0R
        Me.txtPersonal.SyS.MinValue = 0R
        Me.txtPersonal.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtPersonal.TabIndex = 8
        '
        '_Label1_14
        '
        Me._Label1_14.AutoSize = true
        Me._Label1_14.BackColor = System.Drawing.Color.Transparent
        Me._Label1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_14.Location = New System.Drawing.Point(8, 80)
        Me._Label1_14.Name = "_Label1_14"
        Me._Label1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_14.Size = New System.Drawing.Size(73, 13)
        Me._Label1_14.TabIndex = 2
        Me._Label1_14.Text = "Identificación:"
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Personal:"
        '
        'txtPeriodo
        '
        Me.txtPeriodo.BackColor = System.Drawing.SystemColors.Control
        Me.txtPeriodo.Enabled = false
        Me.txtPeriodo.Location = New System.Drawing.Point(100, 44)
        Me.txtPeriodo.MaxLength = 0
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(348, 20)
        Me.txtPeriodo.SyS.AllowNullValue = true
        Me.txtPeriodo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPeriodo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPeriodo.SyS.FormatText = Nothing
        Me.txtPeriodo.SyS.MaxValue = 0R
        Me.txtPeriodo.SyS.MinValue = 0R
        Me.txtPeriodo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtPeriodo.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Periodo pago:"
        '
        'frmNovedadRetroactivoSueldoRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(458, 293)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnSeleccionarPersonal)
        Me.Controls.Add(Me.txtIdentificacion)
        Me.Controls.Add(Me.txtPersonal)
        Me.Controls.Add(Me._Label1_14)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboSeccion)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtTotalValorRetroactivo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtValorHora)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtValorRetroactivo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTotalPorcentajeRetroactivo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPorcentajeRetroactivo)
        Me.Controls.Add(Me.lblPorcentajeValor)
        Me.Controls.Add(Me.txtSalario)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboRetroactivo)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmNovedadRetroactivoSueldoRegistro"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro novedad sueldo retroactivo"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents cboRetroactivo As SySObjects.SySComboBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSalario As SySObjects.SySTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentajeRetroactivo As SySObjects.SySTextBox
    Public WithEvents lblPorcentajeValor As System.Windows.Forms.Label
    Friend WithEvents txtTotalPorcentajeRetroactivo As SySObjects.SySTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtValorRetroactivo As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtValorHora As SySObjects.SySTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotalValorRetroactivo As SySObjects.SySTextBox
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
    Friend WithEvents txtPeriodo As SySObjects.SySTextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
End Class
