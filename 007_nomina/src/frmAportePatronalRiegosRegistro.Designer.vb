<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAportePatronalRiegosRegistro
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.txtValorAporte = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPorcentajeAporte = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSeleccionarCodigoPresupuesto = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._lblTitulo_3 = New System.Windows.Forms.Label()
        Me.txtCuentaPresupuesto = New SySObjects.SySTextBox()
        Me.txtCodigoPresupuesto = New SySObjects.SySTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me._lblTitulo_8 = New System.Windows.Forms.Label()
        Me.cboDepende = New SySObjects.SySComboBox()
        Me.cboEntidad = New SySObjects.SySComboBox()
        Me.cboSeccion = New SySObjects.SySComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoCreditoCausacionniif = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoCreditoniif = New System.Windows.Forms.Button()
        Me.txtCuentaCreditoCausacionniif = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCodigoDebitoCausacionniif = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoDebitoniif = New System.Windows.Forms.Button()
        Me.txtCuentaDebitoCausacionniif = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCodigoCreditoCausacion = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoCredito = New System.Windows.Forms.Button()
        Me.txtCuentaCreditoCausacion = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodigoDebitoCausacion = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoDebito = New System.Windows.Forms.Button()
        Me.txtCuentaDebitoCausacion = New SySObjects.SySTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoBancoPagoniif = New SySObjects.SySTextBox()
        Me.btnSeleccionarCuentaniif = New System.Windows.Forms.Button()
        Me.txtCuentaBancoPagoniif = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCodigoBancoPago = New SySObjects.SySTextBox()
        Me.btnSeleccionarCuenta = New System.Windows.Forms.Button()
        Me.txtCuentaBancoPago = New SySObjects.SySTextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(260, 460)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 11
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(157, 460)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 10
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(8, 40)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(82, 13)
        Me._Label1_1.TabIndex = 2
        Me._Label1_1.Text = "Entidad riesgos:"
        '
        'txtValorAporte
        '
        Me.txtValorAporte.Location = New System.Drawing.Point(96, 52)
        Me.txtValorAporte.MaxLength = 20
        Me.txtValorAporte.Name = "txtValorAporte"
        Me.txtValorAporte.Size = New System.Drawing.Size(136, 20)
        Me.txtValorAporte.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorAporte.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorAporte.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.INTEGERNUMBER
        Me.txtValorAporte.SyS.FormatText = Nothing
        Me.txtValorAporte.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorAporte.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorAporte.SyS.NullValue = "0"
        Me.txtValorAporte.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtValorAporte.TabIndex = 3
        Me.txtValorAporte.Text = "0"
        Me.txtValorAporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Valor aporte:"
        '
        'txtPorcentajeAporte
        '
        Me.txtPorcentajeAporte.Location = New System.Drawing.Point(340, 52)
        Me.txtPorcentajeAporte.MaxLength = 20
        Me.txtPorcentajeAporte.Name = "txtPorcentajeAporte"
        Me.txtPorcentajeAporte.Size = New System.Drawing.Size(136, 20)
        Me.txtPorcentajeAporte.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPorcentajeAporte.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPorcentajeAporte.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NUMBER
        Me.txtPorcentajeAporte.SyS.FormatText = Nothing
        Me.txtPorcentajeAporte.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtPorcentajeAporte.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtPorcentajeAporte.SyS.NullValue = "0"
        Me.txtPorcentajeAporte.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtPorcentajeAporte.TabIndex = 5
        Me.txtPorcentajeAporte.Text = "0"
        Me.txtPorcentajeAporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Porcentaje aporte:"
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
        Me.txtCuentaPresupuesto.Location = New System.Drawing.Point(96, 48)
        Me.txtCuentaPresupuesto.Name = "txtCuentaPresupuesto"
        Me.txtCuentaPresupuesto.Size = New System.Drawing.Size(380, 20)
        Me.txtCuentaPresupuesto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaPresupuesto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaPresupuesto.SyS.FormatText = Nothing
        Me.txtCuentaPresupuesto.SyS.MaxValue = 0.0R
        Me.txtCuentaPresupuesto.SyS.MinValue = 0.0R
        Me.txtCuentaPresupuesto.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCuentaPresupuesto.TabIndex = 4
        Me.txtCuentaPresupuesto.TabStop = False
        '
        'txtCodigoPresupuesto
        '
        Me.txtCodigoPresupuesto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoPresupuesto.Location = New System.Drawing.Point(96, 20)
        Me.txtCodigoPresupuesto.MaxLength = 30
        Me.txtCodigoPresupuesto.Name = "txtCodigoPresupuesto"
        Me.txtCodigoPresupuesto.Size = New System.Drawing.Size(136, 20)
        Me.txtCodigoPresupuesto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoPresupuesto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoPresupuesto.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NUMBER
        Me.txtCodigoPresupuesto.SyS.FormatText = Nothing
        Me.txtCodigoPresupuesto.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoPresupuesto.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoPresupuesto.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCodigoPresupuesto.TabIndex = 1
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
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cuenta presupuestal"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._lblTitulo_8)
        Me.GroupBox3.Controls.Add(Me.txtPorcentajeAporte)
        Me.GroupBox3.Controls.Add(Me.cboDepende)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtValorAporte)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(484, 80)
        Me.GroupBox3.TabIndex = 6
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
        Me.cboDepende.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepende.FormattingEnabled = True
        Me.cboDepende.Location = New System.Drawing.Point(96, 20)
        Me.cboDepende.Name = "cboDepende"
        Me.cboDepende.Size = New System.Drawing.Size(380, 21)
        Me.cboDepende.SyS.AllowNullValue = False
        Me.cboDepende.SyS.AutoTab = True
        Me.cboDepende.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDepende.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDepende.TabIndex = 1
        '
        'cboEntidad
        '
        Me.cboEntidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEntidad.FormattingEnabled = True
        Me.cboEntidad.Location = New System.Drawing.Point(108, 36)
        Me.cboEntidad.Name = "cboEntidad"
        Me.cboEntidad.Size = New System.Drawing.Size(388, 21)
        Me.cboEntidad.SyS.AllowNullValue = False
        Me.cboEntidad.SyS.AutoTab = True
        Me.cboEntidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboEntidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboEntidad.TabIndex = 3
        '
        'cboSeccion
        '
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(108, 8)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(388, 21)
        Me.cboSeccion.SyS.AllowNullValue = False
        Me.cboSeccion.SyS.AutoTab = True
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Sección Nómina:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtCodigoCreditoCausacionniif)
        Me.GroupBox2.Controls.Add(Me.btnSeleccionarCodigoCreditoniif)
        Me.GroupBox2.Controls.Add(Me.txtCuentaCreditoCausacionniif)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtCodigoDebitoCausacionniif)
        Me.GroupBox2.Controls.Add(Me.btnSeleccionarCodigoDebitoniif)
        Me.GroupBox2.Controls.Add(Me.txtCuentaDebitoCausacionniif)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtCodigoCreditoCausacion)
        Me.GroupBox2.Controls.Add(Me.btnSeleccionarCodigoCredito)
        Me.GroupBox2.Controls.Add(Me.txtCuentaCreditoCausacion)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtCodigoDebitoCausacion)
        Me.GroupBox2.Controls.Add(Me.btnSeleccionarCodigoDebito)
        Me.GroupBox2.Controls.Add(Me.txtCuentaDebitoCausacion)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 234)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(484, 132)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cuenta contable causación"
        '
        'txtCodigoCreditoCausacionniif
        '
        Me.txtCodigoCreditoCausacionniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoCreditoCausacionniif.Location = New System.Drawing.Point(100, 104)
        Me.txtCodigoCreditoCausacionniif.MaxLength = 16
        Me.txtCodigoCreditoCausacionniif.Name = "txtCodigoCreditoCausacionniif"
        Me.txtCodigoCreditoCausacionniif.Size = New System.Drawing.Size(107, 20)
        Me.txtCodigoCreditoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCreditoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCreditoCausacionniif.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NUMBER
        Me.txtCodigoCreditoCausacionniif.SyS.FormatText = Nothing
        Me.txtCodigoCreditoCausacionniif.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacionniif.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacionniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCodigoCreditoCausacionniif.TabIndex = 24
        '
        'btnSeleccionarCodigoCreditoniif
        '
        Me.btnSeleccionarCodigoCreditoniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoCreditoniif.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoCreditoniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoCreditoniif.Location = New System.Drawing.Point(214, 103)
        Me.btnSeleccionarCodigoCreditoniif.Name = "btnSeleccionarCodigoCreditoniif"
        Me.btnSeleccionarCodigoCreditoniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoCreditoniif.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCodigoCreditoniif.TabIndex = 25
        Me.btnSeleccionarCodigoCreditoniif.Text = "..."
        Me.btnSeleccionarCodigoCreditoniif.UseVisualStyleBackColor = False
        '
        'txtCuentaCreditoCausacionniif
        '
        Me.txtCuentaCreditoCausacionniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaCreditoCausacionniif.Enabled = False
        Me.txtCuentaCreditoCausacionniif.Location = New System.Drawing.Point(251, 102)
        Me.txtCuentaCreditoCausacionniif.Name = "txtCuentaCreditoCausacionniif"
        Me.txtCuentaCreditoCausacionniif.Size = New System.Drawing.Size(225, 20)
        Me.txtCuentaCreditoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaCreditoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaCreditoCausacionniif.SyS.FormatText = Nothing
        Me.txtCuentaCreditoCausacionniif.SyS.MaxValue = 0.0R
        Me.txtCuentaCreditoCausacionniif.SyS.MinValue = 0.0R
        Me.txtCuentaCreditoCausacionniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCuentaCreditoCausacionniif.TabIndex = 26
        Me.txtCuentaCreditoCausacionniif.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 109)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(101, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Código crédito NIIF:"
        '
        'txtCodigoDebitoCausacionniif
        '
        Me.txtCodigoDebitoCausacionniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoDebitoCausacionniif.Location = New System.Drawing.Point(100, 48)
        Me.txtCodigoDebitoCausacionniif.MaxLength = 16
        Me.txtCodigoDebitoCausacionniif.Name = "txtCodigoDebitoCausacionniif"
        Me.txtCodigoDebitoCausacionniif.Size = New System.Drawing.Size(108, 20)
        Me.txtCodigoDebitoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebitoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebitoCausacionniif.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NUMBER
        Me.txtCodigoDebitoCausacionniif.SyS.FormatText = Nothing
        Me.txtCodigoDebitoCausacionniif.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacionniif.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacionniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCodigoDebitoCausacionniif.TabIndex = 20
        '
        'btnSeleccionarCodigoDebitoniif
        '
        Me.btnSeleccionarCodigoDebitoniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoDebitoniif.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoDebitoniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoDebitoniif.Location = New System.Drawing.Point(214, 47)
        Me.btnSeleccionarCodigoDebitoniif.Name = "btnSeleccionarCodigoDebitoniif"
        Me.btnSeleccionarCodigoDebitoniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoDebitoniif.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCodigoDebitoniif.TabIndex = 21
        Me.btnSeleccionarCodigoDebitoniif.Text = "..."
        Me.btnSeleccionarCodigoDebitoniif.UseVisualStyleBackColor = False
        '
        'txtCuentaDebitoCausacionniif
        '
        Me.txtCuentaDebitoCausacionniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaDebitoCausacionniif.Enabled = False
        Me.txtCuentaDebitoCausacionniif.Location = New System.Drawing.Point(251, 48)
        Me.txtCuentaDebitoCausacionniif.Name = "txtCuentaDebitoCausacionniif"
        Me.txtCuentaDebitoCausacionniif.Size = New System.Drawing.Size(225, 20)
        Me.txtCuentaDebitoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaDebitoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaDebitoCausacionniif.SyS.FormatText = Nothing
        Me.txtCuentaDebitoCausacionniif.SyS.MaxValue = 0.0R
        Me.txtCuentaDebitoCausacionniif.SyS.MinValue = 0.0R
        Me.txtCuentaDebitoCausacionniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCuentaDebitoCausacionniif.TabIndex = 22
        Me.txtCuentaDebitoCausacionniif.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(5, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Código débito NIIF:"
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
        Me.txtCodigoCreditoCausacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoCreditoCausacion.Location = New System.Drawing.Point(101, 76)
        Me.txtCodigoCreditoCausacion.MaxLength = 16
        Me.txtCodigoCreditoCausacion.Name = "txtCodigoCreditoCausacion"
        Me.txtCodigoCreditoCausacion.Size = New System.Drawing.Size(107, 20)
        Me.txtCodigoCreditoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCreditoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCreditoCausacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NUMBER
        Me.txtCodigoCreditoCausacion.SyS.FormatText = Nothing
        Me.txtCodigoCreditoCausacion.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacion.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCodigoCreditoCausacion.TabIndex = 6
        '
        'btnSeleccionarCodigoCredito
        '
        Me.btnSeleccionarCodigoCredito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoCredito.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoCredito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoCredito.Location = New System.Drawing.Point(214, 76)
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
        Me.txtCuentaCreditoCausacion.Location = New System.Drawing.Point(251, 80)
        Me.txtCuentaCreditoCausacion.Name = "txtCuentaCreditoCausacion"
        Me.txtCuentaCreditoCausacion.Size = New System.Drawing.Size(225, 20)
        Me.txtCuentaCreditoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaCreditoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaCreditoCausacion.SyS.FormatText = Nothing
        Me.txtCuentaCreditoCausacion.SyS.MaxValue = 0.0R
        Me.txtCuentaCreditoCausacion.SyS.MinValue = 0.0R
        Me.txtCuentaCreditoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCuentaCreditoCausacion.TabIndex = 9
        Me.txtCuentaCreditoCausacion.TabStop = False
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
        Me.txtCodigoDebitoCausacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoDebitoCausacion.Location = New System.Drawing.Point(101, 20)
        Me.txtCodigoDebitoCausacion.MaxLength = 16
        Me.txtCodigoDebitoCausacion.Name = "txtCodigoDebitoCausacion"
        Me.txtCodigoDebitoCausacion.Size = New System.Drawing.Size(107, 20)
        Me.txtCodigoDebitoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebitoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebitoCausacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NUMBER
        Me.txtCodigoDebitoCausacion.SyS.FormatText = Nothing
        Me.txtCodigoDebitoCausacion.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacion.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCodigoDebitoCausacion.TabIndex = 1
        '
        'btnSeleccionarCodigoDebito
        '
        Me.btnSeleccionarCodigoDebito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoDebito.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoDebito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoDebito.Location = New System.Drawing.Point(214, 20)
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
        Me.txtCuentaDebitoCausacion.Location = New System.Drawing.Point(251, 21)
        Me.txtCuentaDebitoCausacion.Name = "txtCuentaDebitoCausacion"
        Me.txtCuentaDebitoCausacion.Size = New System.Drawing.Size(225, 20)
        Me.txtCuentaDebitoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaDebitoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaDebitoCausacion.SyS.FormatText = Nothing
        Me.txtCuentaDebitoCausacion.SyS.MaxValue = 0.0R
        Me.txtCuentaDebitoCausacion.SyS.MinValue = 0.0R
        Me.txtCuentaDebitoCausacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCuentaDebitoCausacion.TabIndex = 4
        Me.txtCuentaDebitoCausacion.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtCodigoBancoPagoniif)
        Me.GroupBox4.Controls.Add(Me.btnSeleccionarCuentaniif)
        Me.GroupBox4.Controls.Add(Me.txtCuentaBancoPagoniif)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtCodigoBancoPago)
        Me.GroupBox4.Controls.Add(Me.btnSeleccionarCuenta)
        Me.GroupBox4.Controls.Add(Me.txtCuentaBancoPago)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 379)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(484, 75)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cuenta contable banco pago"
        '
        'txtCodigoBancoPagoniif
        '
        Me.txtCodigoBancoPagoniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoBancoPagoniif.Location = New System.Drawing.Point(101, 44)
        Me.txtCodigoBancoPagoniif.MaxLength = 16
        Me.txtCodigoBancoPagoniif.Name = "txtCodigoBancoPagoniif"
        Me.txtCodigoBancoPagoniif.Size = New System.Drawing.Size(106, 20)
        Me.txtCodigoBancoPagoniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoBancoPagoniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoBancoPagoniif.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NUMBER
        Me.txtCodigoBancoPagoniif.SyS.FormatText = Nothing
        Me.txtCodigoBancoPagoniif.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoBancoPagoniif.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoBancoPagoniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCodigoBancoPagoniif.TabIndex = 21
        '
        'btnSeleccionarCuentaniif
        '
        Me.btnSeleccionarCuentaniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCuentaniif.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCuentaniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCuentaniif.Location = New System.Drawing.Point(214, 45)
        Me.btnSeleccionarCuentaniif.Name = "btnSeleccionarCuentaniif"
        Me.btnSeleccionarCuentaniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCuentaniif.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCuentaniif.TabIndex = 22
        Me.btnSeleccionarCuentaniif.Text = "..."
        Me.btnSeleccionarCuentaniif.UseVisualStyleBackColor = False
        '
        'txtCuentaBancoPagoniif
        '
        Me.txtCuentaBancoPagoniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaBancoPagoniif.Enabled = False
        Me.txtCuentaBancoPagoniif.Location = New System.Drawing.Point(251, 45)
        Me.txtCuentaBancoPagoniif.Name = "txtCuentaBancoPagoniif"
        Me.txtCuentaBancoPagoniif.Size = New System.Drawing.Size(225, 20)
        Me.txtCuentaBancoPagoniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaBancoPagoniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaBancoPagoniif.SyS.FormatText = Nothing
        Me.txtCuentaBancoPagoniif.SyS.MaxValue = 0.0R
        Me.txtCuentaBancoPagoniif.SyS.MinValue = 0.0R
        Me.txtCuentaBancoPagoniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCuentaBancoPagoniif.TabIndex = 23
        Me.txtCuentaBancoPagoniif.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(4, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(102, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Código cuenta NIIF:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Código cuenta:"
        '
        'txtCodigoBancoPago
        '
        Me.txtCodigoBancoPago.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoBancoPago.Location = New System.Drawing.Point(101, 20)
        Me.txtCodigoBancoPago.MaxLength = 16
        Me.txtCodigoBancoPago.Name = "txtCodigoBancoPago"
        Me.txtCodigoBancoPago.Size = New System.Drawing.Size(106, 20)
        Me.txtCodigoBancoPago.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoBancoPago.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoBancoPago.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NUMBER
        Me.txtCodigoBancoPago.SyS.FormatText = Nothing
        Me.txtCodigoBancoPago.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoBancoPago.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoBancoPago.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCodigoBancoPago.TabIndex = 1
        '
        'btnSeleccionarCuenta
        '
        Me.btnSeleccionarCuenta.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCuenta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCuenta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCuenta.Location = New System.Drawing.Point(214, 20)
        Me.btnSeleccionarCuenta.Name = "btnSeleccionarCuenta"
        Me.btnSeleccionarCuenta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCuenta.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCuenta.TabIndex = 2
        Me.btnSeleccionarCuenta.Text = "..."
        Me.btnSeleccionarCuenta.UseVisualStyleBackColor = False
        '
        'txtCuentaBancoPago
        '
        Me.txtCuentaBancoPago.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaBancoPago.Enabled = False
        Me.txtCuentaBancoPago.Location = New System.Drawing.Point(251, 24)
        Me.txtCuentaBancoPago.Name = "txtCuentaBancoPago"
        Me.txtCuentaBancoPago.Size = New System.Drawing.Size(225, 20)
        Me.txtCuentaBancoPago.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaBancoPago.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaBancoPago.SyS.FormatText = Nothing
        Me.txtCuentaBancoPago.SyS.MaxValue = 0.0R
        Me.txtCuentaBancoPago.SyS.MinValue = 0.0R
        Me.txtCuentaBancoPago.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        Me.txtCuentaBancoPago.TabIndex = 4
        Me.txtCuentaBancoPago.TabStop = False
        '
        'frmAportePatronalRiegosRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(506, 496)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cboSeccion)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboEntidad)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAportePatronalRiegosRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de aporte patronal riesgos profesionales"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAceptar As Button
    Public WithEvents _Label1_1 As Label
    Friend WithEvents txtValorAporte As SySObjects.SySTextBox
    Public WithEvents Label1 As Label
    Friend WithEvents txtPorcentajeAporte As SySObjects.SySTextBox
    Public WithEvents Label2 As Label
    Public WithEvents btnSeleccionarCodigoPresupuesto As Button
    Public WithEvents Label3 As Label
    Public WithEvents _lblTitulo_3 As Label
    Friend WithEvents txtCuentaPresupuesto As SySObjects.SySTextBox
    Friend WithEvents txtCodigoPresupuesto As SySObjects.SySTextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Public WithEvents _lblTitulo_8 As Label
    Friend WithEvents cboDepende As SySObjects.SySComboBox
    Friend WithEvents cboEntidad As SySObjects.SySComboBox
    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Public WithEvents Label8 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txtCodigoCreditoCausacionniif As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoCreditoniif As Button
    Friend WithEvents txtCuentaCreditoCausacionniif As SySObjects.SySTextBox
    Public WithEvents Label7 As Label
    Friend WithEvents txtCodigoDebitoCausacionniif As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoDebitoniif As Button
    Friend WithEvents txtCuentaDebitoCausacionniif As SySObjects.SySTextBox
    Public WithEvents Label5 As Label
    Public WithEvents Label6 As Label
    Friend WithEvents txtCodigoCreditoCausacion As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoCredito As Button
    Friend WithEvents txtCuentaCreditoCausacion As SySObjects.SySTextBox
    Public WithEvents Label4 As Label
    Friend WithEvents txtCodigoDebitoCausacion As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoDebito As Button
    Friend WithEvents txtCuentaDebitoCausacion As SySObjects.SySTextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents txtCodigoBancoPagoniif As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCuentaniif As Button
    Friend WithEvents txtCuentaBancoPagoniif As SySObjects.SySTextBox
    Public WithEvents Label11 As Label
    Public WithEvents Label10 As Label
    Friend WithEvents txtCodigoBancoPago As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCuenta As Button
    Friend WithEvents txtCuentaBancoPago As SySObjects.SySTextBox
End Class
