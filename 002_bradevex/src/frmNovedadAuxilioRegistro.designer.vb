<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNovedadAuxilioRegistro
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
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.cboAuxilio = New SySObjects.SySComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtSalario = New SySObjects.SySTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPorcentajeAuxilio = New SySObjects.SySTextBox
        Me.lblPorcentajeValor = New System.Windows.Forms.Label
        Me.txtTotalPorcentajeAuxilio = New SySObjects.SySTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtValorAuxilio = New SySObjects.SySTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtValorHora = New SySObjects.SySTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTotalValorAuxilio = New SySObjects.SySTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboSeccion = New SySObjects.SySComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtCodigo = New SySObjects.SySTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnSeleccionarPersonal = New System.Windows.Forms.Button
        Me.txtIdentificacion = New SySObjects.SySTextBox
        Me.txtPersonal = New SySObjects.SySTextBox
        Me._Label1_14 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPeriodo = New SySObjects.SySTextBox
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(236, 248)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 26
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(133, 248)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 25
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cboAuxilio
        '
        Me.cboAuxilio.SyS.AllowNullValue = False
        Me.cboAuxilio.SyS.AutoTab = True
        Me.cboAuxilio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboAuxilio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboAuxilio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAuxilio.FormattingEnabled = True
        Me.cboAuxilio.Location = New System.Drawing.Point(100, 156)
        Me.cboAuxilio.Name = "cboAuxilio"
        Me.cboAuxilio.Size = New System.Drawing.Size(348, 21)
        Me.cboAuxilio.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 157)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Auxilio:"
        '
        'txtSalario
        '
        Me.txtSalario.SyS.AdditionalChar = ""
        Me.txtSalario.SyS.AllowNegative = False
        Me.txtSalario.SyS.AllowNullValue = True
        Me.txtSalario.SyS.AutoSelect = True
        Me.txtSalario.SyS.AutoTab = False
        Me.txtSalario.BackColor = System.Drawing.SystemColors.Control
        Me.txtSalario.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSalario.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSalario.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtSalario.Enabled = False
        Me.txtSalario.SyS.FormatText = Nothing
        Me.txtSalario.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtSalario.Location = New System.Drawing.Point(100, 128)
        Me.txtSalario.MaxLength = 20
        Me.txtSalario.Name = "txtSalario"
        Me.txtSalario.SyS.NullValue = "0"
        Me.txtSalario.SyS.OmitChar = ""
        Me.txtSalario.SyS.PadLeft = ""
        Me.txtSalario.SyS.PadRight = ""
        Me.txtSalario.Size = New System.Drawing.Size(132, 20)
        Me.txtSalario.TabIndex = 12
        Me.txtSalario.Text = "0"
        Me.txtSalario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSalario.SyS.TotalWidthLeft = 0
        Me.txtSalario.SyS.TotalWidthLeft = 0
        Me.txtSalario.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Salario:"
        '
        'txtPorcentajeAuxilio
        '
        Me.txtPorcentajeAuxilio.SyS.AdditionalChar = ""
        Me.txtPorcentajeAuxilio.SyS.AllowNegative = False
        Me.txtPorcentajeAuxilio.SyS.AllowNullValue = True
        Me.txtPorcentajeAuxilio.SyS.AutoSelect = True
        Me.txtPorcentajeAuxilio.SyS.AutoTab = False
        Me.txtPorcentajeAuxilio.BackColor = System.Drawing.SystemColors.Control
        Me.txtPorcentajeAuxilio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPorcentajeAuxilio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPorcentajeAuxilio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtPorcentajeAuxilio.Enabled = False
        Me.txtPorcentajeAuxilio.SyS.FormatText = Nothing
        Me.txtPorcentajeAuxilio.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtPorcentajeAuxilio.Location = New System.Drawing.Point(100, 188)
        Me.txtPorcentajeAuxilio.MaxLength = 20
        Me.txtPorcentajeAuxilio.Name = "txtPorcentajeAuxilio"
        Me.txtPorcentajeAuxilio.SyS.NullValue = "0"
        Me.txtPorcentajeAuxilio.SyS.OmitChar = ""
        Me.txtPorcentajeAuxilio.SyS.PadLeft = ""
        Me.txtPorcentajeAuxilio.SyS.PadRight = ""
        Me.txtPorcentajeAuxilio.Size = New System.Drawing.Size(132, 20)
        Me.txtPorcentajeAuxilio.TabIndex = 18
        Me.txtPorcentajeAuxilio.Text = "0"
        Me.txtPorcentajeAuxilio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPorcentajeAuxilio.SyS.TotalWidthLeft = 0
        Me.txtPorcentajeAuxilio.SyS.TotalWidthLeft = 0
        Me.txtPorcentajeAuxilio.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'lblPorcentajeValor
        '
        Me.lblPorcentajeValor.AutoSize = True
        Me.lblPorcentajeValor.BackColor = System.Drawing.Color.Transparent
        Me.lblPorcentajeValor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPorcentajeValor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPorcentajeValor.Location = New System.Drawing.Point(8, 193)
        Me.lblPorcentajeValor.Name = "lblPorcentajeValor"
        Me.lblPorcentajeValor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPorcentajeValor.Size = New System.Drawing.Size(58, 13)
        Me.lblPorcentajeValor.TabIndex = 17
        Me.lblPorcentajeValor.Text = "Porcentaje"
        '
        'txtTotalPorcentajeAuxilio
        '
        Me.txtTotalPorcentajeAuxilio.SyS.AdditionalChar = ""
        Me.txtTotalPorcentajeAuxilio.SyS.AllowNegative = False
        Me.txtTotalPorcentajeAuxilio.SyS.AllowNullValue = True
        Me.txtTotalPorcentajeAuxilio.SyS.AutoSelect = True
        Me.txtTotalPorcentajeAuxilio.SyS.AutoTab = False
        Me.txtTotalPorcentajeAuxilio.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPorcentajeAuxilio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTotalPorcentajeAuxilio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTotalPorcentajeAuxilio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalPorcentajeAuxilio.Enabled = False
        Me.txtTotalPorcentajeAuxilio.SyS.FormatText = Nothing
        Me.txtTotalPorcentajeAuxilio.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtTotalPorcentajeAuxilio.Location = New System.Drawing.Point(100, 216)
        Me.txtTotalPorcentajeAuxilio.MaxLength = 20
        Me.txtTotalPorcentajeAuxilio.Name = "txtTotalPorcentajeAuxilio"
        Me.txtTotalPorcentajeAuxilio.SyS.NullValue = "0"
        Me.txtTotalPorcentajeAuxilio.SyS.OmitChar = ""
        Me.txtTotalPorcentajeAuxilio.SyS.PadLeft = ""
        Me.txtTotalPorcentajeAuxilio.SyS.PadRight = ""
        Me.txtTotalPorcentajeAuxilio.Size = New System.Drawing.Size(132, 20)
        Me.txtTotalPorcentajeAuxilio.TabIndex = 22
        Me.txtTotalPorcentajeAuxilio.Text = "0"
        Me.txtTotalPorcentajeAuxilio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalPorcentajeAuxilio.SyS.TotalWidthLeft = 0
        Me.txtTotalPorcentajeAuxilio.SyS.TotalWidthLeft = 0
        Me.txtTotalPorcentajeAuxilio.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 221)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Total porcentaje:"
        '
        'txtValorAuxilio
        '
        Me.txtValorAuxilio.SyS.AdditionalChar = ""
        Me.txtValorAuxilio.SyS.AllowNegative = False
        Me.txtValorAuxilio.SyS.AllowNullValue = True
        Me.txtValorAuxilio.SyS.AutoSelect = True
        Me.txtValorAuxilio.SyS.AutoTab = False
        Me.txtValorAuxilio.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorAuxilio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorAuxilio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorAuxilio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtValorAuxilio.Enabled = False
        Me.txtValorAuxilio.SyS.FormatText = Nothing
        Me.txtValorAuxilio.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtValorAuxilio.Location = New System.Drawing.Point(320, 188)
        Me.txtValorAuxilio.MaxLength = 20
        Me.txtValorAuxilio.Name = "txtValorAuxilio"
        Me.txtValorAuxilio.SyS.NullValue = "0"
        Me.txtValorAuxilio.SyS.OmitChar = ""
        Me.txtValorAuxilio.SyS.PadLeft = ""
        Me.txtValorAuxilio.SyS.PadRight = ""
        Me.txtValorAuxilio.Size = New System.Drawing.Size(128, 20)
        Me.txtValorAuxilio.TabIndex = 20
        Me.txtValorAuxilio.Text = "0"
        Me.txtValorAuxilio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtValorAuxilio.SyS.TotalWidthLeft = 0
        Me.txtValorAuxilio.SyS.TotalWidthLeft = 0
        Me.txtValorAuxilio.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(241, 193)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Valor:"
        '
        'txtValorHora
        '
        Me.txtValorHora.SyS.AdditionalChar = ""
        Me.txtValorHora.SyS.AllowNegative = False
        Me.txtValorHora.SyS.AllowNullValue = True
        Me.txtValorHora.SyS.AutoSelect = True
        Me.txtValorHora.SyS.AutoTab = False
        Me.txtValorHora.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorHora.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorHora.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorHora.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtValorHora.Enabled = False
        Me.txtValorHora.SyS.FormatText = Nothing
        Me.txtValorHora.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtValorHora.Location = New System.Drawing.Point(320, 128)
        Me.txtValorHora.MaxLength = 20
        Me.txtValorHora.Name = "txtValorHora"
        Me.txtValorHora.SyS.NullValue = "0"
        Me.txtValorHora.SyS.OmitChar = ""
        Me.txtValorHora.SyS.PadLeft = ""
        Me.txtValorHora.SyS.PadRight = ""
        Me.txtValorHora.Size = New System.Drawing.Size(128, 20)
        Me.txtValorHora.TabIndex = 14
        Me.txtValorHora.Text = "0"
        Me.txtValorHora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtValorHora.SyS.TotalWidthLeft = 0
        Me.txtValorHora.SyS.TotalWidthLeft = 0
        Me.txtValorHora.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(241, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Valor hora:"
        '
        'txtTotalValorAuxilio
        '
        Me.txtTotalValorAuxilio.SyS.AdditionalChar = ""
        Me.txtTotalValorAuxilio.SyS.AllowNegative = False
        Me.txtTotalValorAuxilio.SyS.AllowNullValue = True
        Me.txtTotalValorAuxilio.SyS.AutoSelect = True
        Me.txtTotalValorAuxilio.SyS.AutoTab = False
        Me.txtTotalValorAuxilio.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalValorAuxilio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTotalValorAuxilio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTotalValorAuxilio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalValorAuxilio.Enabled = False
        Me.txtTotalValorAuxilio.SyS.FormatText = Nothing
        Me.txtTotalValorAuxilio.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtTotalValorAuxilio.Location = New System.Drawing.Point(320, 216)
        Me.txtTotalValorAuxilio.MaxLength = 20
        Me.txtTotalValorAuxilio.Name = "txtTotalValorAuxilio"
        Me.txtTotalValorAuxilio.SyS.NullValue = "0"
        Me.txtTotalValorAuxilio.SyS.OmitChar = ""
        Me.txtTotalValorAuxilio.SyS.PadLeft = ""
        Me.txtTotalValorAuxilio.SyS.PadRight = ""
        Me.txtTotalValorAuxilio.Size = New System.Drawing.Size(128, 20)
        Me.txtTotalValorAuxilio.TabIndex = 24
        Me.txtTotalValorAuxilio.Text = "0"
        Me.txtTotalValorAuxilio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalValorAuxilio.SyS.TotalWidthLeft = 0
        Me.txtTotalValorAuxilio.SyS.TotalWidthLeft = 0
        Me.txtTotalValorAuxilio.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(241, 221)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Total valor:"
        '
        'cboSeccion
        '
        Me.cboSeccion.SyS.AllowNullValue = False
        Me.cboSeccion.SyS.AutoTab = True
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(100, 12)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(348, 21)
        Me.cboSeccion.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Periodo pago:"
        '
        'txtCodigo
        '
        Me.txtCodigo.SyS.AdditionalChar = ""
        Me.txtCodigo.SyS.AllowNegative = False
        Me.txtCodigo.SyS.AllowNullValue = True
        Me.txtCodigo.SyS.AutoSelect = True
        Me.txtCodigo.SyS.AutoTab = True
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Text
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtCodigo.Location = New System.Drawing.Point(320, 72)
        Me.txtCodigo.MaxLength = 5
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.SyS.NullValue = ""
        Me.txtCodigo.SyS.OmitChar = ""
        Me.txtCodigo.SyS.PadLeft = ""
        Me.txtCodigo.SyS.PadRight = ""
        Me.txtCodigo.Size = New System.Drawing.Size(128, 20)
        Me.txtCodigo.TabIndex = 8
        Me.txtCodigo.SyS.TotalWidthLeft = 0
        Me.txtCodigo.SyS.TotalWidthLeft = 0
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(276, 76)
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
        Me.btnSeleccionarPersonal.Location = New System.Drawing.Point(240, 72)
        Me.btnSeleccionarPersonal.Name = "btnSeleccionarPersonal"
        Me.btnSeleccionarPersonal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarPersonal.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarPersonal.TabIndex = 6
        Me.btnSeleccionarPersonal.Text = "..."
        Me.btnSeleccionarPersonal.UseVisualStyleBackColor = False
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.SyS.AdditionalChar = ""
        Me.txtIdentificacion.SyS.AllowNegative = False
        Me.txtIdentificacion.SyS.AllowNullValue = True
        Me.txtIdentificacion.SyS.AutoSelect = True
        Me.txtIdentificacion.SyS.AutoTab = True
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Text
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtIdentificacion.Location = New System.Drawing.Point(100, 72)
        Me.txtIdentificacion.MaxLength = 20
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.SyS.NullValue = ""
        Me.txtIdentificacion.SyS.OmitChar = ""
        Me.txtIdentificacion.SyS.PadLeft = ""
        Me.txtIdentificacion.SyS.PadRight = ""
        Me.txtIdentificacion.Size = New System.Drawing.Size(132, 20)
        Me.txtIdentificacion.TabIndex = 5
        Me.txtIdentificacion.SyS.TotalWidthLeft = 0
        Me.txtIdentificacion.SyS.TotalWidthLeft = 0
        Me.txtIdentificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'txtPersonal
        '
        Me.txtPersonal.SyS.AdditionalChar = ""
        Me.txtPersonal.SyS.AllowNegative = False
        Me.txtPersonal.SyS.AllowNullValue = True
        Me.txtPersonal.SyS.AutoSelect = True
        Me.txtPersonal.SyS.AutoTab = True
        Me.txtPersonal.BackColor = System.Drawing.SystemColors.Control
        Me.txtPersonal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPersonal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPersonal.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Text
        Me.txtPersonal.Enabled = False
        Me.txtPersonal.SyS.FormatText = Nothing
        Me.txtPersonal.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtPersonal.Location = New System.Drawing.Point(100, 100)
        Me.txtPersonal.MaxLength = 0
        Me.txtPersonal.Name = "txtPersonal"
        Me.txtPersonal.SyS.NullValue = ""
        Me.txtPersonal.SyS.OmitChar = ""
        Me.txtPersonal.SyS.PadLeft = ""
        Me.txtPersonal.SyS.PadRight = ""
        Me.txtPersonal.Size = New System.Drawing.Size(348, 20)
        Me.txtPersonal.TabIndex = 10
        Me.txtPersonal.SyS.TotalWidthLeft = 0
        Me.txtPersonal.SyS.TotalWidthLeft = 0
        Me.txtPersonal.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        '_Label1_14
        '
        Me._Label1_14.AutoSize = True
        Me._Label1_14.BackColor = System.Drawing.Color.Transparent
        Me._Label1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_14.Location = New System.Drawing.Point(8, 76)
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
        Me.Label10.Location = New System.Drawing.Point(8, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Personal:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Sección nómina:"
        '
        'txtPeriodo
        '
        Me.txtPeriodo.SyS.AdditionalChar = ""
        Me.txtPeriodo.SyS.AllowNegative = False
        Me.txtPeriodo.SyS.AllowNullValue = True
        Me.txtPeriodo.SyS.AutoSelect = True
        Me.txtPeriodo.SyS.AutoTab = True
        Me.txtPeriodo.BackColor = System.Drawing.SystemColors.Control
        Me.txtPeriodo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPeriodo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPeriodo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Text
        Me.txtPeriodo.Enabled = False
        Me.txtPeriodo.SyS.FormatText = Nothing
        Me.txtPeriodo.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtPeriodo.Location = New System.Drawing.Point(100, 44)
        Me.txtPeriodo.MaxLength = 0
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.SyS.NullValue = ""
        Me.txtPeriodo.SyS.OmitChar = ""
        Me.txtPeriodo.SyS.PadLeft = ""
        Me.txtPeriodo.SyS.PadRight = ""
        Me.txtPeriodo.Size = New System.Drawing.Size(348, 20)
        Me.txtPeriodo.TabIndex = 3
        Me.txtPeriodo.SyS.TotalWidthLeft = 0
        Me.txtPeriodo.SyS.TotalWidthLeft = 0
        Me.txtPeriodo.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'frmNovedadAuxilioRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(458, 292)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnSeleccionarPersonal)
        Me.Controls.Add(Me.txtIdentificacion)
        Me.Controls.Add(Me.txtPersonal)
        Me.Controls.Add(Me._Label1_14)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboSeccion)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtTotalValorAuxilio)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtValorHora)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtValorAuxilio)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTotalPorcentajeAuxilio)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPorcentajeAuxilio)
        Me.Controls.Add(Me.lblPorcentajeValor)
        Me.Controls.Add(Me.txtSalario)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboAuxilio)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNovedadAuxilioRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro novedad auxilio"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents cboAuxilio As SySObjects.SySComboBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSalario As SySObjects.SySTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentajeAuxilio As SySObjects.SySTextBox
    Public WithEvents lblPorcentajeValor As System.Windows.Forms.Label
    Friend WithEvents txtTotalPorcentajeAuxilio As SySObjects.SySTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtValorAuxilio As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtValorHora As SySObjects.SySTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotalValorAuxilio As SySObjects.SySTextBox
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
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As SySObjects.SySTextBox
End Class
