<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuxilioRegistro
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.txtNombreAuxilio = New SySObjects.SySTextBox()
        Me.txtValorAuxilio = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPorcentajeAuxilio = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSeleccionarCodigoPresupuesto = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._lblTitulo_3 = New System.Windows.Forms.Label()
        Me.txtCuentaPresupuesto = New SySObjects.SySTextBox()
        Me.txtCodigoPresupuesto = New SySObjects.SySTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCodigoCreditoCausacion = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoCredito = New System.Windows.Forms.Button()
        Me.txtCuentaCreditoCausacion = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodigoDebitoCausacion = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoDebito = New System.Windows.Forms.Button()
        Me.txtCuentaDebitoCausacion = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSalarioHasta = New SySObjects.SySTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSalarioDesde = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me._lblTitulo_8 = New System.Windows.Forms.Label()
        Me.cboDepende = New SySObjects.SySComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(260, 380)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 6
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(156, 380)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 5
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(8, 12)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(79, 13)
        Me._Label1_1.TabIndex = 0
        Me._Label1_1.Text = "Nombre auxilio:"
        '
        'txtNombreAuxilio
        '
        Me.txtNombreAuxilio.SyS.AdditionalChar = ""
        Me.txtNombreAuxilio.SyS.AllowNullValue = False
        Me.txtNombreAuxilio.SyS.AutoSelect = True
        Me.txtNombreAuxilio.SyS.AutoTab = True
        Me.txtNombreAuxilio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreAuxilio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreAuxilio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreAuxilio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.TextBox
        Me.txtNombreAuxilio.SyS.FormatText = Nothing
        Me.txtNombreAuxilio.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.NoneType
        Me.txtNombreAuxilio.Location = New System.Drawing.Point(108, 8)
        Me.txtNombreAuxilio.MaxLength = 255
        Me.txtNombreAuxilio.Name = "txtNombreAuxilio"
        Me.txtNombreAuxilio.SyS.NullValue = ""
        Me.txtNombreAuxilio.SyS.OmitChar = ""
        Me.txtNombreAuxilio.SyS.PadLeft = ""
        Me.txtNombreAuxilio.SyS.PadRight = ""
        Me.txtNombreAuxilio.Size = New System.Drawing.Size(380, 20)
        Me.txtNombreAuxilio.TabIndex = 1
        Me.txtNombreAuxilio.SyS.TotalWidthLeft = 0
        Me.txtNombreAuxilio.SyS.TotalWidthLeft = 0
        Me.txtNombreAuxilio.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'txtValorAuxilio
        '
        Me.txtValorAuxilio.SyS.AdditionalChar = ""
        Me.txtValorAuxilio.SyS.AllowNullValue = False
        Me.txtValorAuxilio.SyS.AutoSelect = True
        Me.txtValorAuxilio.SyS.AutoTab = True
        Me.txtValorAuxilio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorAuxilio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorAuxilio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtValorAuxilio.SyS.FormatText = Nothing
        Me.txtValorAuxilio.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.NoneType
        Me.txtValorAuxilio.Location = New System.Drawing.Point(96, 52)
        Me.txtValorAuxilio.MaxLength = 20
        Me.txtValorAuxilio.Name = "txtValorAuxilio"
        Me.txtValorAuxilio.SyS.NullValue = "0"
        Me.txtValorAuxilio.SyS.OmitChar = ""
        Me.txtValorAuxilio.SyS.PadLeft = ""
        Me.txtValorAuxilio.SyS.PadRight = ""
        Me.txtValorAuxilio.Size = New System.Drawing.Size(136, 20)
        Me.txtValorAuxilio.TabIndex = 3
        Me.txtValorAuxilio.Text = "0"
        Me.txtValorAuxilio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtValorAuxilio.SyS.TotalWidthLeft = 0
        Me.txtValorAuxilio.SyS.TotalWidthLeft = 0
        Me.txtValorAuxilio.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Valor auxilio:"
        '
        'txtPorcentajeAuxilio
        '
        Me.txtPorcentajeAuxilio.SyS.AdditionalChar = ""
        Me.txtPorcentajeAuxilio.SyS.AllowNullValue = False
        Me.txtPorcentajeAuxilio.SyS.AutoSelect = True
        Me.txtPorcentajeAuxilio.SyS.AutoTab = True
        Me.txtPorcentajeAuxilio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPorcentajeAuxilio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPorcentajeAuxilio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtPorcentajeAuxilio.SyS.FormatText = Nothing
        Me.txtPorcentajeAuxilio.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.NoneType
        Me.txtPorcentajeAuxilio.Location = New System.Drawing.Point(340, 52)
        Me.txtPorcentajeAuxilio.MaxLength = 20
        Me.txtPorcentajeAuxilio.Name = "txtPorcentajeAuxilio"
        Me.txtPorcentajeAuxilio.SyS.NullValue = "0"
        Me.txtPorcentajeAuxilio.SyS.OmitChar = ""
        Me.txtPorcentajeAuxilio.SyS.PadLeft = ""
        Me.txtPorcentajeAuxilio.SyS.PadRight = ""
        Me.txtPorcentajeAuxilio.Size = New System.Drawing.Size(136, 20)
        Me.txtPorcentajeAuxilio.TabIndex = 5
        Me.txtPorcentajeAuxilio.Text = "0"
        Me.txtPorcentajeAuxilio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPorcentajeAuxilio.SyS.TotalWidthLeft = 0
        Me.txtPorcentajeAuxilio.SyS.TotalWidthLeft = 0
        Me.txtPorcentajeAuxilio.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(240, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Porcentaje auxilio:"
        '
        'btnSeleccionarCodigoPresupuesto
        '
        Me.btnSeleccionarCodigoPresupuesto.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoPresupuesto.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoPresupuesto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoPresupuesto.Location = New System.Drawing.Point(240, 20)
        Me.btnSeleccionarCodigoPresupuesto.Name = "btnSeleccionarCodigoPresupuesto"
        Me.btnSeleccionarCodigoPresupuesto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoPresupuesto.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCodigoPresupuesto.TabIndex = 2
        Me.btnSeleccionarCodigoPresupuesto.Text = "..."
        Me.btnSeleccionarCodigoPresupuesto.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Cuenta:"
        '
        '_lblTitulo_3
        '
        Me._lblTitulo_3.AutoSize = True
        Me._lblTitulo_3.BackColor = System.Drawing.Color.Transparent
        Me._lblTitulo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulo_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTitulo_3.Location = New System.Drawing.Point(8, 24)
        Me._lblTitulo_3.Name = "_lblTitulo_3"
        Me._lblTitulo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTitulo_3.Size = New System.Drawing.Size(43, 13)
        Me._lblTitulo_3.TabIndex = 0
        Me._lblTitulo_3.Text = "Código:"
        '
        'txtCuentaPresupuesto
        '
        Me.txtCuentaPresupuesto.SyS.AdditionalChar = ""
        Me.txtCuentaPresupuesto.SyS.AllowNullValue = False
        Me.txtCuentaPresupuesto.SyS.AutoSelect = True
        Me.txtCuentaPresupuesto.SyS.AutoTab = True
        Me.txtCuentaPresupuesto.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaPresupuesto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaPresupuesto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaPresupuesto.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.TextBox
        Me.txtCuentaPresupuesto.Enabled = False
        Me.txtCuentaPresupuesto.SyS.FormatText = Nothing
        Me.txtCuentaPresupuesto.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.NoneType
        Me.txtCuentaPresupuesto.Location = New System.Drawing.Point(96, 48)
        Me.txtCuentaPresupuesto.Name = "txtCuentaPresupuesto"
        Me.txtCuentaPresupuesto.SyS.NullValue = ""
        Me.txtCuentaPresupuesto.SyS.OmitChar = ""
        Me.txtCuentaPresupuesto.SyS.PadLeft = ""
        Me.txtCuentaPresupuesto.SyS.PadRight = ""
        Me.txtCuentaPresupuesto.Size = New System.Drawing.Size(380, 20)
        Me.txtCuentaPresupuesto.TabIndex = 4
        Me.txtCuentaPresupuesto.TabStop = False
        Me.txtCuentaPresupuesto.SyS.TotalWidthLeft = 0
        Me.txtCuentaPresupuesto.SyS.TotalWidthLeft = 0
        Me.txtCuentaPresupuesto.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'txtCodigoPresupuesto
        '
        Me.txtCodigoPresupuesto.SyS.AdditionalChar = ""
        Me.txtCodigoPresupuesto.SyS.AllowNullValue = False
        Me.txtCodigoPresupuesto.SyS.AutoSelect = True
        Me.txtCodigoPresupuesto.SyS.AutoTab = True
        Me.txtCodigoPresupuesto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoPresupuesto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoPresupuesto.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Autonumerico
        Me.txtCodigoPresupuesto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoPresupuesto.SyS.FormatText = Nothing
        Me.txtCodigoPresupuesto.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.NoneType
        Me.txtCodigoPresupuesto.Location = New System.Drawing.Point(96, 20)
        Me.txtCodigoPresupuesto.MaxLength = 30
        Me.txtCodigoPresupuesto.Name = "txtCodigoPresupuesto"
        Me.txtCodigoPresupuesto.SyS.NullValue = ""
        Me.txtCodigoPresupuesto.SyS.OmitChar = ""
        Me.txtCodigoPresupuesto.SyS.PadLeft = ""
        Me.txtCodigoPresupuesto.SyS.PadRight = ""
        Me.txtCodigoPresupuesto.Size = New System.Drawing.Size(136, 20)
        Me.txtCodigoPresupuesto.TabIndex = 1
        Me.txtCodigoPresupuesto.SyS.TotalWidthLeft = 0
        Me.txtCodigoPresupuesto.SyS.TotalWidthLeft = 0
        Me.txtCodigoPresupuesto.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._lblTitulo_3)
        Me.GroupBox1.Controls.Add(Me.txtCodigoPresupuesto)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoPresupuesto)
        Me.GroupBox1.Controls.Add(Me.txtCuentaPresupuesto)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 152)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(484, 76)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cuenta presupuestal"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtCodigoCreditoCausacion)
        Me.GroupBox2.Controls.Add(Me.btnSeleccionarCodigoCredito)
        Me.GroupBox2.Controls.Add(Me.txtCuentaCreditoCausacion)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtCodigoDebitoCausacion)
        Me.GroupBox2.Controls.Add(Me.btnSeleccionarCodigoDebito)
        Me.GroupBox2.Controls.Add(Me.txtCuentaDebitoCausacion)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 236)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(484, 132)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cuenta contable causación"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Código crédito:"
        '
        'txtCodigoCreditoCausacion
        '
        Me.txtCodigoCreditoCausacion.SyS.AdditionalChar = ""
        Me.txtCodigoCreditoCausacion.SyS.AllowNullValue = False
        Me.txtCodigoCreditoCausacion.SyS.AutoSelect = True
        Me.txtCodigoCreditoCausacion.SyS.AutoTab = True
        Me.txtCodigoCreditoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCreditoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCreditoCausacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Autonumerico
        Me.txtCodigoCreditoCausacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoCreditoCausacion.SyS.FormatText = Nothing
        Me.txtCodigoCreditoCausacion.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.NoneType
        Me.txtCodigoCreditoCausacion.Location = New System.Drawing.Point(96, 76)
        Me.txtCodigoCreditoCausacion.MaxLength = 16
        Me.txtCodigoCreditoCausacion.Name = "txtCodigoCreditoCausacion"
        Me.txtCodigoCreditoCausacion.SyS.NullValue = ""
        Me.txtCodigoCreditoCausacion.SyS.OmitChar = ""
        Me.txtCodigoCreditoCausacion.SyS.PadLeft = ""
        Me.txtCodigoCreditoCausacion.SyS.PadRight = ""
        Me.txtCodigoCreditoCausacion.Size = New System.Drawing.Size(136, 20)
        Me.txtCodigoCreditoCausacion.TabIndex = 6
        Me.txtCodigoCreditoCausacion.SyS.TotalWidthLeft = 0
        Me.txtCodigoCreditoCausacion.SyS.TotalWidthLeft = 0
        Me.txtCodigoCreditoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'btnSeleccionarCodigoCredito
        '
        Me.btnSeleccionarCodigoCredito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoCredito.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoCredito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoCredito.Location = New System.Drawing.Point(240, 76)
        Me.btnSeleccionarCodigoCredito.Name = "btnSeleccionarCodigoCredito"
        Me.btnSeleccionarCodigoCredito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoCredito.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCodigoCredito.TabIndex = 7
        Me.btnSeleccionarCodigoCredito.Text = "..."
        Me.btnSeleccionarCodigoCredito.UseVisualStyleBackColor = False
        '
        'txtCuentaCreditoCausacion
        '
        Me.txtCuentaCreditoCausacion.SyS.AdditionalChar = ""
        Me.txtCuentaCreditoCausacion.SyS.AllowNullValue = False
        Me.txtCuentaCreditoCausacion.SyS.AutoSelect = True
        Me.txtCuentaCreditoCausacion.SyS.AutoTab = True
        Me.txtCuentaCreditoCausacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaCreditoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaCreditoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaCreditoCausacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.TextBox
        Me.txtCuentaCreditoCausacion.Enabled = False
        Me.txtCuentaCreditoCausacion.SyS.FormatText = Nothing
        Me.txtCuentaCreditoCausacion.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.NoneType
        Me.txtCuentaCreditoCausacion.Location = New System.Drawing.Point(96, 104)
        Me.txtCuentaCreditoCausacion.Name = "txtCuentaCreditoCausacion"
        Me.txtCuentaCreditoCausacion.SyS.NullValue = ""
        Me.txtCuentaCreditoCausacion.SyS.OmitChar = ""
        Me.txtCuentaCreditoCausacion.SyS.PadLeft = ""
        Me.txtCuentaCreditoCausacion.SyS.PadRight = ""
        Me.txtCuentaCreditoCausacion.Size = New System.Drawing.Size(380, 20)
        Me.txtCuentaCreditoCausacion.TabIndex = 9
        Me.txtCuentaCreditoCausacion.TabStop = False
        Me.txtCuentaCreditoCausacion.SyS.TotalWidthLeft = 0
        Me.txtCuentaCreditoCausacion.SyS.TotalWidthLeft = 0
        Me.txtCuentaCreditoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Cuenta crédito:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Código débito:"
        '
        'txtCodigoDebitoCausacion
        '
        Me.txtCodigoDebitoCausacion.SyS.AdditionalChar = ""
        Me.txtCodigoDebitoCausacion.SyS.AllowNullValue = False
        Me.txtCodigoDebitoCausacion.SyS.AutoSelect = True
        Me.txtCodigoDebitoCausacion.SyS.AutoTab = True
        Me.txtCodigoDebitoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebitoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebitoCausacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Autonumerico
        Me.txtCodigoDebitoCausacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoDebitoCausacion.SyS.FormatText = Nothing
        Me.txtCodigoDebitoCausacion.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.NoneType
        Me.txtCodigoDebitoCausacion.Location = New System.Drawing.Point(96, 20)
        Me.txtCodigoDebitoCausacion.MaxLength = 16
        Me.txtCodigoDebitoCausacion.Name = "txtCodigoDebitoCausacion"
        Me.txtCodigoDebitoCausacion.SyS.NullValue = ""
        Me.txtCodigoDebitoCausacion.SyS.OmitChar = ""
        Me.txtCodigoDebitoCausacion.SyS.PadLeft = ""
        Me.txtCodigoDebitoCausacion.SyS.PadRight = ""
        Me.txtCodigoDebitoCausacion.Size = New System.Drawing.Size(136, 20)
        Me.txtCodigoDebitoCausacion.TabIndex = 1
        Me.txtCodigoDebitoCausacion.SyS.TotalWidthLeft = 0
        Me.txtCodigoDebitoCausacion.SyS.TotalWidthLeft = 0
        Me.txtCodigoDebitoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'btnSeleccionarCodigoDebito
        '
        Me.btnSeleccionarCodigoDebito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoDebito.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoDebito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoDebito.Location = New System.Drawing.Point(240, 20)
        Me.btnSeleccionarCodigoDebito.Name = "btnSeleccionarCodigoDebito"
        Me.btnSeleccionarCodigoDebito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoDebito.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCodigoDebito.TabIndex = 2
        Me.btnSeleccionarCodigoDebito.Text = "..."
        Me.btnSeleccionarCodigoDebito.UseVisualStyleBackColor = False
        '
        'txtCuentaDebitoCausacion
        '
        Me.txtCuentaDebitoCausacion.SyS.AdditionalChar = ""
        Me.txtCuentaDebitoCausacion.SyS.AllowNullValue = False
        Me.txtCuentaDebitoCausacion.SyS.AutoSelect = True
        Me.txtCuentaDebitoCausacion.SyS.AutoTab = True
        Me.txtCuentaDebitoCausacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaDebitoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaDebitoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaDebitoCausacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.TextBox
        Me.txtCuentaDebitoCausacion.Enabled = False
        Me.txtCuentaDebitoCausacion.SyS.FormatText = Nothing
        Me.txtCuentaDebitoCausacion.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.NoneType
        Me.txtCuentaDebitoCausacion.Location = New System.Drawing.Point(96, 48)
        Me.txtCuentaDebitoCausacion.Name = "txtCuentaDebitoCausacion"
        Me.txtCuentaDebitoCausacion.SyS.NullValue = ""
        Me.txtCuentaDebitoCausacion.SyS.OmitChar = ""
        Me.txtCuentaDebitoCausacion.SyS.PadLeft = ""
        Me.txtCuentaDebitoCausacion.SyS.PadRight = ""
        Me.txtCuentaDebitoCausacion.Size = New System.Drawing.Size(380, 20)
        Me.txtCuentaDebitoCausacion.TabIndex = 4
        Me.txtCuentaDebitoCausacion.TabStop = False
        Me.txtCuentaDebitoCausacion.SyS.TotalWidthLeft = 0
        Me.txtCuentaDebitoCausacion.SyS.TotalWidthLeft = 0
        Me.txtCuentaDebitoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Cuenta débito:"
        '
        'txtSalarioHasta
        '
        Me.txtSalarioHasta.SyS.AdditionalChar = ""
        Me.txtSalarioHasta.SyS.AllowNullValue = False
        Me.txtSalarioHasta.SyS.AutoSelect = True
        Me.txtSalarioHasta.SyS.AutoTab = True
        Me.txtSalarioHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSalarioHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSalarioHasta.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtSalarioHasta.SyS.FormatText = Nothing
        Me.txtSalarioHasta.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.NoneType
        Me.txtSalarioHasta.Location = New System.Drawing.Point(340, 80)
        Me.txtSalarioHasta.MaxLength = 20
        Me.txtSalarioHasta.Name = "txtSalarioHasta"
        Me.txtSalarioHasta.SyS.NullValue = "0"
        Me.txtSalarioHasta.SyS.OmitChar = ""
        Me.txtSalarioHasta.SyS.PadLeft = ""
        Me.txtSalarioHasta.SyS.PadRight = ""
        Me.txtSalarioHasta.Size = New System.Drawing.Size(136, 20)
        Me.txtSalarioHasta.TabIndex = 9
        Me.txtSalarioHasta.Text = "0"
        Me.txtSalarioHasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSalarioHasta.SyS.TotalWidthLeft = 0
        Me.txtSalarioHasta.SyS.TotalWidthLeft = 0
        Me.txtSalarioHasta.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(240, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Salario hasta:"
        '
        'txtSalarioDesde
        '
        Me.txtSalarioDesde.SyS.AdditionalChar = ""
        Me.txtSalarioDesde.SyS.AllowNullValue = False
        Me.txtSalarioDesde.SyS.AutoSelect = True
        Me.txtSalarioDesde.SyS.AutoTab = True
        Me.txtSalarioDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSalarioDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSalarioDesde.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtSalarioDesde.SyS.FormatText = Nothing
        Me.txtSalarioDesde.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.NoneType
        Me.txtSalarioDesde.Location = New System.Drawing.Point(96, 80)
        Me.txtSalarioDesde.MaxLength = 20
        Me.txtSalarioDesde.Name = "txtSalarioDesde"
        Me.txtSalarioDesde.SyS.NullValue = "0"
        Me.txtSalarioDesde.SyS.OmitChar = ""
        Me.txtSalarioDesde.SyS.PadLeft = ""
        Me.txtSalarioDesde.SyS.PadRight = ""
        Me.txtSalarioDesde.Size = New System.Drawing.Size(136, 20)
        Me.txtSalarioDesde.TabIndex = 7
        Me.txtSalarioDesde.Text = "0"
        Me.txtSalarioDesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSalarioDesde.SyS.TotalWidthLeft = 0
        Me.txtSalarioDesde.SyS.TotalWidthLeft = 0
        Me.txtSalarioDesde.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(74, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Salario desde:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._lblTitulo_8)
        Me.GroupBox3.Controls.Add(Me.txtPorcentajeAuxilio)
        Me.GroupBox3.Controls.Add(Me.txtSalarioHasta)
        Me.GroupBox3.Controls.Add(Me.cboDepende)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtValorAuxilio)
        Me.GroupBox3.Controls.Add(Me.txtSalarioDesde)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 36)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(484, 108)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Aplicar así"
        '
        '_lblTitulo_8
        '
        Me._lblTitulo_8.AutoSize = True
        Me._lblTitulo_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblTitulo_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulo_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTitulo_8.Location = New System.Drawing.Point(8, 24)
        Me._lblTitulo_8.Name = "_lblTitulo_8"
        Me._lblTitulo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTitulo_8.Size = New System.Drawing.Size(69, 13)
        Me._lblTitulo_8.TabIndex = 0
        Me._lblTitulo_8.Text = "Depende de:"
        '
        'cboDepende
        '
        Me.cboDepende.SyS.AllowNullValue = False
        Me.cboDepende.SyS.AutoTab = True
        Me.cboDepende.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDepende.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDepende.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepende.FormattingEnabled = True
        Me.cboDepende.Location = New System.Drawing.Point(96, 20)
        Me.cboDepende.Name = "cboDepende"
        Me.cboDepende.Size = New System.Drawing.Size(380, 21)
        Me.cboDepende.TabIndex = 1
        '
        'frmAuxilioRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(506, 418)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtNombreAuxilio)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAuxilioRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de auxilio"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Friend WithEvents txtNombreAuxilio As SySObjects.SySTextBox
    Friend WithEvents txtValorAuxilio As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentajeAuxilio As SySObjects.SySTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents btnSeleccionarCodigoPresupuesto As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents _lblTitulo_3 As System.Windows.Forms.Label
    Friend WithEvents txtCuentaPresupuesto As SySObjects.SySTextBox
    Friend WithEvents txtCodigoPresupuesto As SySObjects.SySTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoDebitoCausacion As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoDebito As System.Windows.Forms.Button
    Friend WithEvents txtCuentaDebitoCausacion As SySObjects.SySTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoCreditoCausacion As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoCredito As System.Windows.Forms.Button
    Friend WithEvents txtCuentaCreditoCausacion As SySObjects.SySTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSalarioHasta As SySObjects.SySTextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSalarioDesde As SySObjects.SySTextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents _lblTitulo_8 As System.Windows.Forms.Label
    Friend WithEvents cboDepende As SySObjects.SySComboBox
End Class
