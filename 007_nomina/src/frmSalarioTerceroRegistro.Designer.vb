Partial Class frmSalarioTerceroRegistro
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
        Me.txtValorSalario = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtValorHoraSalario = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSeleccionarCodigoPresupuesto = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._lblTitulo_3 = New System.Windows.Forms.Label()
        Me.txtCuentaPresupuesto = New SySObjects.SySTextBox()
        Me.txtCodigoPresupuesto = New SySObjects.SySTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoCreditoCausacionniif = New SySObjects.SySTextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtCuentaCreditoCausacionniif = New SySObjects.SySTextBox()
        Me.txtCodigoDebitoCausacionniif = New SySObjects.SySTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtCuentaDebitoCausacionniif = New SySObjects.SySTextBox()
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
        Me.txtValorMaximoDescuento = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me._Label1_14 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkmaternidad = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboAporteCesantias = New SySObjects.SySComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboAportePension = New SySObjects.SySComboBox()
        Me._lblTitulo_8 = New System.Windows.Forms.Label()
        Me.cboAporteSalud = New SySObjects.SySComboBox()
        Me.txtDiasTrabajados = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnSeleccionarPersonal = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoBanconiif = New SySObjects.SySTextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtCuentaBanconiif = New SySObjects.SySTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCodigoBanco = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoBanco = New System.Windows.Forms.Button()
        Me.txtCuentaBanco = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboSeccion = New SySObjects.SySComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(261, 588)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(156, 588)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtValorSalario
        '
        Me.txtValorSalario.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorSalario.Enabled = False
        Me.txtValorSalario.Location = New System.Drawing.Point(104, 76)
        Me.txtValorSalario.MaxLength = 20
        Me.txtValorSalario.Name = "txtValorSalario"
        Me.txtValorSalario.Size = New System.Drawing.Size(136, 20)
        Me.txtValorSalario.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorSalario.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorSalario.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Currency
        Me.txtValorSalario.SyS.FormatText = Nothing
        Me.txtValorSalario.SyS.MaxValue = System.Double.MaxValue
        Me.txtValorSalario.SyS.MinValue = System.Double.MinValue
        Me.txtValorSalario.SyS.NullValue = "0"
        Me.txtValorSalario.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtValorSalario.TabIndex = 8
        Me.txtValorSalario.Text = "0"
        Me.txtValorSalario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Valor salario:"
        '
        'txtValorHoraSalario
        '
        Me.txtValorHoraSalario.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorHoraSalario.Enabled = False
        Me.txtValorHoraSalario.Location = New System.Drawing.Point(348, 76)
        Me.txtValorHoraSalario.MaxLength = 20
        Me.txtValorHoraSalario.Name = "txtValorHoraSalario"
        Me.txtValorHoraSalario.Size = New System.Drawing.Size(128, 20)
        Me.txtValorHoraSalario.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorHoraSalario.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorHoraSalario.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Currency
        Me.txtValorHoraSalario.SyS.FormatText = Nothing
        Me.txtValorHoraSalario.SyS.MaxValue = System.Double.MaxValue
        Me.txtValorHoraSalario.SyS.MinValue = System.Double.MinValue
        Me.txtValorHoraSalario.SyS.NullValue = "0"
        Me.txtValorHoraSalario.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtValorHoraSalario.TabIndex = 10
        Me.txtValorHoraSalario.Text = "0"
        Me.txtValorHoraSalario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(248, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Valor hora salario:"
        '
        'btnSeleccionarCodigoPresupuesto
        '
        Me.btnSeleccionarCodigoPresupuesto.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoPresupuesto.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoPresupuesto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoPresupuesto.Location = New System.Drawing.Point(248, 20)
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
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Nombre cuenta:"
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
        Me._lblTitulo_3.Size = New System.Drawing.Size(79, 13)
        Me._lblTitulo_3.TabIndex = 0
        Me._lblTitulo_3.Text = "Código cuenta:"
        '
        'txtCuentaPresupuesto
        '
        Me.txtCuentaPresupuesto.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaPresupuesto.Enabled = False
        Me.txtCuentaPresupuesto.Location = New System.Drawing.Point(104, 48)
        Me.txtCuentaPresupuesto.Name = "txtCuentaPresupuesto"
        Me.txtCuentaPresupuesto.Size = New System.Drawing.Size(371, 20)
        Me.txtCuentaPresupuesto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaPresupuesto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaPresupuesto.SyS.FormatText = Nothing
        Me.txtCuentaPresupuesto.SyS.MaxValue = 0
        Me.txtCuentaPresupuesto.SyS.MinValue = 0
        Me.txtCuentaPresupuesto.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCuentaPresupuesto.TabIndex = 4
        Me.txtCuentaPresupuesto.TabStop = False
        '
        'txtCodigoPresupuesto
        '
        Me.txtCodigoPresupuesto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoPresupuesto.Location = New System.Drawing.Point(104, 20)
        Me.txtCodigoPresupuesto.MaxLength = 30
        Me.txtCodigoPresupuesto.Name = "txtCodigoPresupuesto"
        Me.txtCodigoPresupuesto.Size = New System.Drawing.Size(136, 20)
        Me.txtCodigoPresupuesto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoPresupuesto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoPresupuesto.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.StringType
        Me.txtCodigoPresupuesto.SyS.FormatText = Nothing
        Me.txtCodigoPresupuesto.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoPresupuesto.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoPresupuesto.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigoPresupuesto.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._lblTitulo_3)
        Me.GroupBox1.Controls.Add(Me.txtCodigoPresupuesto)
        Me.GroupBox1.Controls.Add(Me.btnSeleccionarCodigoPresupuesto)
        Me.GroupBox1.Controls.Add(Me.txtCuentaPresupuesto)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 276)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(484, 76)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cuenta presupuestal"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtCodigoCreditoCausacionniif)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.txtCuentaCreditoCausacionniif)
        Me.GroupBox2.Controls.Add(Me.txtCodigoDebitoCausacionniif)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.txtCuentaDebitoCausacionniif)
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
        Me.GroupBox2.Location = New System.Drawing.Point(12, 364)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(484, 132)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cuenta contable causación"
        '
        'txtCodigoCreditoCausacionniif
        '
        Me.txtCodigoCreditoCausacionniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoCreditoCausacionniif.Location = New System.Drawing.Point(104, 103)
        Me.txtCodigoCreditoCausacionniif.MaxLength = 16
        Me.txtCodigoCreditoCausacionniif.Name = "txtCodigoCreditoCausacionniif"
        Me.txtCodigoCreditoCausacionniif.Size = New System.Drawing.Size(110, 20)
        Me.txtCodigoCreditoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCreditoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCreditoCausacionniif.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.StringType
        Me.txtCodigoCreditoCausacionniif.SyS.FormatText = Nothing
        Me.txtCodigoCreditoCausacionniif.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacionniif.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacionniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigoCreditoCausacionniif.TabIndex = 13
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(220, 103)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(29, 22)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = False
        '
        'txtCuentaCreditoCausacionniif
        '
        Me.txtCuentaCreditoCausacionniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaCreditoCausacionniif.Enabled = False
        Me.txtCuentaCreditoCausacionniif.Location = New System.Drawing.Point(255, 105)
        Me.txtCuentaCreditoCausacionniif.Name = "txtCuentaCreditoCausacionniif"
        Me.txtCuentaCreditoCausacionniif.Size = New System.Drawing.Size(223, 20)
        Me.txtCuentaCreditoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaCreditoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaCreditoCausacionniif.SyS.FormatText = Nothing
        Me.txtCuentaCreditoCausacionniif.SyS.MaxValue = 0
        Me.txtCuentaCreditoCausacionniif.SyS.MinValue = 0
        Me.txtCuentaCreditoCausacionniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCuentaCreditoCausacionniif.TabIndex = 15
        Me.txtCuentaCreditoCausacionniif.TabStop = False
        '
        'txtCodigoDebitoCausacionniif
        '
        Me.txtCodigoDebitoCausacionniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoDebitoCausacionniif.Location = New System.Drawing.Point(105, 48)
        Me.txtCodigoDebitoCausacionniif.MaxLength = 16
        Me.txtCodigoDebitoCausacionniif.Name = "txtCodigoDebitoCausacionniif"
        Me.txtCodigoDebitoCausacionniif.Size = New System.Drawing.Size(110, 20)
        Me.txtCodigoDebitoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebitoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebitoCausacionniif.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.StringType
        Me.txtCodigoDebitoCausacionniif.SyS.FormatText = Nothing
        Me.txtCodigoDebitoCausacionniif.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacionniif.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacionniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigoDebitoCausacionniif.TabIndex = 10
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(221, 48)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(29, 22)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtCuentaDebitoCausacionniif
        '
        Me.txtCuentaDebitoCausacionniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaDebitoCausacionniif.Enabled = False
        Me.txtCuentaDebitoCausacionniif.Location = New System.Drawing.Point(256, 50)
        Me.txtCuentaDebitoCausacionniif.Name = "txtCuentaDebitoCausacionniif"
        Me.txtCuentaDebitoCausacionniif.Size = New System.Drawing.Size(220, 20)
        Me.txtCuentaDebitoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaDebitoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaDebitoCausacionniif.SyS.FormatText = Nothing
        Me.txtCuentaDebitoCausacionniif.SyS.MaxValue = 0
        Me.txtCuentaDebitoCausacionniif.SyS.MinValue = 0
        Me.txtCuentaDebitoCausacionniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCuentaDebitoCausacionniif.TabIndex = 12
        Me.txtCuentaDebitoCausacionniif.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(3, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Código crédito:"
        '
        'txtCodigoCreditoCausacion
        '
        Me.txtCodigoCreditoCausacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoCreditoCausacion.Location = New System.Drawing.Point(104, 76)
        Me.txtCodigoCreditoCausacion.MaxLength = 16
        Me.txtCodigoCreditoCausacion.Name = "txtCodigoCreditoCausacion"
        Me.txtCodigoCreditoCausacion.Size = New System.Drawing.Size(110, 20)
        Me.txtCodigoCreditoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCreditoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCreditoCausacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.StringType
        Me.txtCodigoCreditoCausacion.SyS.FormatText = Nothing
        Me.txtCodigoCreditoCausacion.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacion.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigoCreditoCausacion.TabIndex = 6
        '
        'btnSeleccionarCodigoCredito
        '
        Me.btnSeleccionarCodigoCredito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoCredito.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoCredito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoCredito.Location = New System.Drawing.Point(220, 76)
        Me.btnSeleccionarCodigoCredito.Name = "btnSeleccionarCodigoCredito"
        Me.btnSeleccionarCodigoCredito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoCredito.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCodigoCredito.TabIndex = 7
        Me.btnSeleccionarCodigoCredito.Text = "..."
        Me.btnSeleccionarCodigoCredito.UseVisualStyleBackColor = False
        '
        'txtCuentaCreditoCausacion
        '
        Me.txtCuentaCreditoCausacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaCreditoCausacion.Enabled = False
        Me.txtCuentaCreditoCausacion.Location = New System.Drawing.Point(255, 78)
        Me.txtCuentaCreditoCausacion.Name = "txtCuentaCreditoCausacion"
        Me.txtCuentaCreditoCausacion.Size = New System.Drawing.Size(223, 20)
        Me.txtCuentaCreditoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaCreditoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaCreditoCausacion.SyS.FormatText = Nothing
        Me.txtCuentaCreditoCausacion.SyS.MaxValue = 0
        Me.txtCuentaCreditoCausacion.SyS.MinValue = 0
        Me.txtCuentaCreditoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCuentaCreditoCausacion.TabIndex = 9
        Me.txtCuentaCreditoCausacion.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(3, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(101, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Codigo crédito NIIF:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(3, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Código débito:"
        '
        'txtCodigoDebitoCausacion
        '
        Me.txtCodigoDebitoCausacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoDebitoCausacion.Location = New System.Drawing.Point(104, 20)
        Me.txtCodigoDebitoCausacion.MaxLength = 16
        Me.txtCodigoDebitoCausacion.Name = "txtCodigoDebitoCausacion"
        Me.txtCodigoDebitoCausacion.Size = New System.Drawing.Size(110, 20)
        Me.txtCodigoDebitoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebitoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebitoCausacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.StringType
        Me.txtCodigoDebitoCausacion.SyS.FormatText = Nothing
        Me.txtCodigoDebitoCausacion.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacion.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigoDebitoCausacion.TabIndex = 1
        '
        'btnSeleccionarCodigoDebito
        '
        Me.btnSeleccionarCodigoDebito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoDebito.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoDebito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoDebito.Location = New System.Drawing.Point(220, 20)
        Me.btnSeleccionarCodigoDebito.Name = "btnSeleccionarCodigoDebito"
        Me.btnSeleccionarCodigoDebito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoDebito.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCodigoDebito.TabIndex = 2
        Me.btnSeleccionarCodigoDebito.Text = "..."
        Me.btnSeleccionarCodigoDebito.UseVisualStyleBackColor = False
        '
        'txtCuentaDebitoCausacion
        '
        Me.txtCuentaDebitoCausacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaDebitoCausacion.Enabled = False
        Me.txtCuentaDebitoCausacion.Location = New System.Drawing.Point(255, 22)
        Me.txtCuentaDebitoCausacion.Name = "txtCuentaDebitoCausacion"
        Me.txtCuentaDebitoCausacion.Size = New System.Drawing.Size(220, 20)
        Me.txtCuentaDebitoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaDebitoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaDebitoCausacion.SyS.FormatText = Nothing
        Me.txtCuentaDebitoCausacion.SyS.MaxValue = 0
        Me.txtCuentaDebitoCausacion.SyS.MinValue = 0
        Me.txtCuentaDebitoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCuentaDebitoCausacion.TabIndex = 4
        Me.txtCuentaDebitoCausacion.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(3, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Codigo débito NIIF:"
        '
        'txtValorMaximoDescuento
        '
        Me.txtValorMaximoDescuento.Location = New System.Drawing.Point(104, 104)
        Me.txtValorMaximoDescuento.MaxLength = 20
        Me.txtValorMaximoDescuento.Name = "txtValorMaximoDescuento"
        Me.txtValorMaximoDescuento.Size = New System.Drawing.Size(110, 20)
        Me.txtValorMaximoDescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorMaximoDescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorMaximoDescuento.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Currency
        Me.txtValorMaximoDescuento.SyS.FormatText = Nothing
        Me.txtValorMaximoDescuento.SyS.MaxValue = System.Double.MaxValue
        Me.txtValorMaximoDescuento.SyS.MinValue = System.Double.MinValue
        Me.txtValorMaximoDescuento.SyS.NullValue = "0"
        Me.txtValorMaximoDescuento.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtValorMaximoDescuento.TabIndex = 12
        Me.txtValorMaximoDescuento.Text = "0"
        Me.txtValorMaximoDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(4, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Máximo descuento:"
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombre.Enabled = False
        Me.txtNombre.Location = New System.Drawing.Point(104, 48)
        Me.txtNombre.MaxLength = 0
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(372, 20)
        Me.txtNombre.SyS.AllowNullValue = True
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0
        Me.txtNombre.SyS.MinValue = 0
        Me.txtNombre.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtNombre.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Nombre:"
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.Location = New System.Drawing.Point(104, 20)
        Me.txtIdentificacion.MaxLength = 20
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(132, 20)
        Me.txtIdentificacion.SyS.AllowNullValue = True
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0
        Me.txtIdentificacion.SyS.MinValue = 0
        Me.txtIdentificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtIdentificacion.TabIndex = 1
        '
        '_Label1_14
        '
        Me._Label1_14.AutoSize = True
        Me._Label1_14.BackColor = System.Drawing.Color.Transparent
        Me._Label1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_14.Location = New System.Drawing.Point(8, 24)
        Me._Label1_14.Name = "_Label1_14"
        Me._Label1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_14.Size = New System.Drawing.Size(73, 13)
        Me._Label1_14.TabIndex = 0
        Me._Label1_14.Text = "Identificación:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkmaternidad)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.cboAporteCesantias)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.cboAportePension)
        Me.GroupBox3.Controls.Add(Me._lblTitulo_8)
        Me.GroupBox3.Controls.Add(Me.cboAporteSalud)
        Me.GroupBox3.Controls.Add(Me.txtDiasTrabajados)
        Me.GroupBox3.Controls.Add(Me.txtCodigo)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.btnSeleccionarPersonal)
        Me.GroupBox3.Controls.Add(Me.txtIdentificacion)
        Me.GroupBox3.Controls.Add(Me.txtValorMaximoDescuento)
        Me.GroupBox3.Controls.Add(Me.txtNombre)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me._Label1_14)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txtValorSalario)
        Me.GroupBox3.Controls.Add(Me.txtValorHoraSalario)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 40)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(484, 228)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Personal de nómina"
        '
        'chkmaternidad
        '
        Me.chkmaternidad.AutoSize = True
        Me.chkmaternidad.Location = New System.Drawing.Point(358, 107)
        Me.chkmaternidad.Name = "chkmaternidad"
        Me.chkmaternidad.Size = New System.Drawing.Size(122, 17)
        Me.chkmaternidad.TabIndex = 21
        Me.chkmaternidad.Text = "Licencia Maternidad"
        Me.chkmaternidad.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(4, 200)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(90, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "Fondo cesantías:"
        '
        'cboAporteCesantias
        '
        Me.cboAporteCesantias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAporteCesantias.FormattingEnabled = True
        Me.cboAporteCesantias.Location = New System.Drawing.Point(104, 196)
        Me.cboAporteCesantias.Name = "cboAporteCesantias"
        Me.cboAporteCesantias.Size = New System.Drawing.Size(372, 21)
        Me.cboAporteCesantias.SyS.AllowNullValue = False
        Me.cboAporteCesantias.SyS.AutoTab = True
        Me.cboAporteCesantias.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboAporteCesantias.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboAporteCesantias.TabIndex = 20
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(4, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(90, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Aporte a pensión:"
        '
        'cboAportePension
        '
        Me.cboAportePension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAportePension.FormattingEnabled = True
        Me.cboAportePension.Location = New System.Drawing.Point(104, 164)
        Me.cboAportePension.Name = "cboAportePension"
        Me.cboAportePension.Size = New System.Drawing.Size(372, 21)
        Me.cboAportePension.SyS.AllowNullValue = False
        Me.cboAportePension.SyS.AutoTab = True
        Me.cboAportePension.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboAportePension.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboAportePension.TabIndex = 18
        '
        '_lblTitulo_8
        '
        Me._lblTitulo_8.AutoSize = True
        Me._lblTitulo_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblTitulo_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulo_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTitulo_8.Location = New System.Drawing.Point(4, 136)
        Me._lblTitulo_8.Name = "_lblTitulo_8"
        Me._lblTitulo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTitulo_8.Size = New System.Drawing.Size(78, 13)
        Me._lblTitulo_8.TabIndex = 15
        Me._lblTitulo_8.Text = "Aporte a salud:"
        '
        'cboAporteSalud
        '
        Me.cboAporteSalud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAporteSalud.FormattingEnabled = True
        Me.cboAporteSalud.Location = New System.Drawing.Point(104, 132)
        Me.cboAporteSalud.Name = "cboAporteSalud"
        Me.cboAporteSalud.Size = New System.Drawing.Size(372, 21)
        Me.cboAporteSalud.SyS.AllowNullValue = False
        Me.cboAporteSalud.SyS.AutoTab = True
        Me.cboAporteSalud.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboAporteSalud.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboAporteSalud.TabIndex = 16
        '
        'txtDiasTrabajados
        '
        Me.txtDiasTrabajados.Location = New System.Drawing.Point(309, 105)
        Me.txtDiasTrabajados.MaxLength = 20
        Me.txtDiasTrabajados.Name = "txtDiasTrabajados"
        Me.txtDiasTrabajados.Size = New System.Drawing.Size(44, 20)
        Me.txtDiasTrabajados.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDiasTrabajados.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDiasTrabajados.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.StringType
        Me.txtDiasTrabajados.SyS.FormatText = Nothing
        Me.txtDiasTrabajados.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtDiasTrabajados.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtDiasTrabajados.SyS.NullValue = "0"
        Me.txtDiasTrabajados.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtDiasTrabajados.TabIndex = 14
        Me.txtDiasTrabajados.Text = "0"
        Me.txtDiasTrabajados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(348, 20)
        Me.txtCodigo.MaxLength = 5
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(128, 20)
        Me.txtCodigo.SyS.AllowNullValue = True
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0
        Me.txtCodigo.SyS.MinValue = 0
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigo.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(220, 107)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(85, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Días trabajados:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(280, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Código:"
        '
        'btnSeleccionarPersonal
        '
        Me.btnSeleccionarPersonal.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarPersonal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarPersonal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarPersonal.Location = New System.Drawing.Point(244, 20)
        Me.btnSeleccionarPersonal.Name = "btnSeleccionarPersonal"
        Me.btnSeleccionarPersonal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarPersonal.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarPersonal.TabIndex = 2
        Me.btnSeleccionarPersonal.Text = "..."
        Me.btnSeleccionarPersonal.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtCodigoBanconiif)
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.txtCuentaBanconiif)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txtCodigoBanco)
        Me.GroupBox4.Controls.Add(Me.btnSeleccionarCodigoBanco)
        Me.GroupBox4.Controls.Add(Me.txtCuentaBanco)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 508)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(484, 76)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cuenta contable banco pago"
        '
        'txtCodigoBanconiif
        '
        Me.txtCodigoBanconiif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoBanconiif.Location = New System.Drawing.Point(104, 48)
        Me.txtCodigoBanconiif.MaxLength = 30
        Me.txtCodigoBanconiif.Name = "txtCodigoBanconiif"
        Me.txtCodigoBanconiif.Size = New System.Drawing.Size(111, 20)
        Me.txtCodigoBanconiif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoBanconiif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoBanconiif.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Currency
        Me.txtCodigoBanconiif.SyS.FormatText = Nothing
        Me.txtCodigoBanconiif.SyS.MaxValue = System.Double.MaxValue
        Me.txtCodigoBanconiif.SyS.MinValue = System.Double.MinValue
        Me.txtCodigoBanconiif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigoBanconiif.TabIndex = 5
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Location = New System.Drawing.Point(221, 48)
        Me.Button3.Name = "Button3"
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button3.Size = New System.Drawing.Size(29, 22)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = False
        '
        'txtCuentaBanconiif
        '
        Me.txtCuentaBanconiif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaBanconiif.Enabled = False
        Me.txtCuentaBanconiif.Location = New System.Drawing.Point(256, 49)
        Me.txtCuentaBanconiif.Name = "txtCuentaBanconiif"
        Me.txtCuentaBanconiif.Size = New System.Drawing.Size(220, 20)
        Me.txtCuentaBanconiif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaBanconiif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaBanconiif.SyS.FormatText = Nothing
        Me.txtCuentaBanconiif.SyS.MaxValue = 0
        Me.txtCuentaBanconiif.SyS.MinValue = 0
        Me.txtCuentaBanconiif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCuentaBanconiif.TabIndex = 7
        Me.txtCuentaBanconiif.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(79, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Código cuenta:"
        '
        'txtCodigoBanco
        '
        Me.txtCodigoBanco.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoBanco.Location = New System.Drawing.Point(104, 20)
        Me.txtCodigoBanco.MaxLength = 30
        Me.txtCodigoBanco.Name = "txtCodigoBanco"
        Me.txtCodigoBanco.Size = New System.Drawing.Size(111, 20)
        Me.txtCodigoBanco.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoBanco.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoBanco.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Currency
        Me.txtCodigoBanco.SyS.FormatText = Nothing
        Me.txtCodigoBanco.SyS.MaxValue = System.Double.MaxValue
        Me.txtCodigoBanco.SyS.MinValue = System.Double.MinValue
        Me.txtCodigoBanco.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigoBanco.TabIndex = 1
        '
        'btnSeleccionarCodigoBanco
        '
        Me.btnSeleccionarCodigoBanco.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoBanco.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoBanco.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoBanco.Location = New System.Drawing.Point(221, 20)
        Me.btnSeleccionarCodigoBanco.Name = "btnSeleccionarCodigoBanco"
        Me.btnSeleccionarCodigoBanco.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoBanco.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCodigoBanco.TabIndex = 2
        Me.btnSeleccionarCodigoBanco.Text = "..."
        Me.btnSeleccionarCodigoBanco.UseVisualStyleBackColor = False
        '
        'txtCuentaBanco
        '
        Me.txtCuentaBanco.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaBanco.Enabled = False
        Me.txtCuentaBanco.Location = New System.Drawing.Point(256, 21)
        Me.txtCuentaBanco.Name = "txtCuentaBanco"
        Me.txtCuentaBanco.Size = New System.Drawing.Size(220, 20)
        Me.txtCuentaBanco.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaBanco.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaBanco.SyS.FormatText = Nothing
        Me.txtCuentaBanco.SyS.MaxValue = 0
        Me.txtCuentaBanco.SyS.MinValue = 0
        Me.txtCuentaBanco.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCuentaBanco.TabIndex = 4
        Me.txtCuentaBanco.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(5, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(102, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Codigo cuenta NIIF:"
        '
        'cboSeccion
        '
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(116, 8)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(380, 21)
        Me.cboSeccion.SyS.AllowNullValue = False
        Me.cboSeccion.SyS.AutoTab = True
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(10, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(88, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Sección Nómina:"
        '
        'frmSalarioTerceroRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(506, 628)
        Me.Controls.Add(Me.cboSeccion)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSalarioTerceroRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de salario"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtValorSalario As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtValorHoraSalario As SySObjects.SySTextBox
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
    Friend WithEvents txtValorMaximoDescuento As SySObjects.SySTextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Public WithEvents _Label1_14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents btnSeleccionarPersonal As System.Windows.Forms.Button
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoBanco As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoBanco As System.Windows.Forms.Button
    Friend WithEvents txtCuentaBanco As SySObjects.SySTextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDiasTrabajados As SySObjects.SySTextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents _lblTitulo_8 As System.Windows.Forms.Label
    Friend WithEvents cboAporteSalud As SySObjects.SySComboBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboAportePension As SySObjects.SySComboBox
    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboAporteCesantias As SySObjects.SySComboBox
    Friend WithEvents chkmaternidad As System.Windows.Forms.CheckBox
    Friend WithEvents txtCodigoCreditoCausacionniif As SySObjects.SySTextBox
    Public WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtCuentaCreditoCausacionniif As SySObjects.SySTextBox
    Friend WithEvents txtCodigoDebitoCausacionniif As SySObjects.SySTextBox
    Public WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtCuentaDebitoCausacionniif As SySObjects.SySTextBox
    Friend WithEvents txtCodigoBanconiif As SySObjects.SySTextBox
    Public WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtCuentaBanconiif As SySObjects.SySTextBox
End Class
