<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIncentivoRegistro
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
        Me.txtNombreIncentivo = New SySObjects.SySTextBox()
        Me.txtValorIncentivo = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPorcentajeIncentivo = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSeleccionarCodigoPresupuesto = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._lblTitulo_3 = New System.Windows.Forms.Label()
        Me.txtCuentaPresupuesto = New SySObjects.SySTextBox()
        Me.txtCodigoPresupuesto = New SySObjects.SySTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoCreditoCausacionniif = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoCreditoniif = New System.Windows.Forms.Button()
        Me.txtCuentaCreditoCausacionniif = New SySObjects.SySTextBox()
        Me.txtCodigoDebitoCausacionniif = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoDebitoniif = New System.Windows.Forms.Button()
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
        Me.btnAceptar.Location = New System.Drawing.Point(157, 380)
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
        Me._Label1_1.Size = New System.Drawing.Size(93, 13)
        Me._Label1_1.TabIndex = 0
        Me._Label1_1.Text = "Nombre incentivo:"
        '
        'txtNombreIncentivo
        '
        Me.txtNombreIncentivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreIncentivo.Location = New System.Drawing.Point(116, 8)
        Me.txtNombreIncentivo.MaxLength = 255
        Me.txtNombreIncentivo.Name = "txtNombreIncentivo"
        Me.txtNombreIncentivo.Size = New System.Drawing.Size(372, 20)
        Me.txtNombreIncentivo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreIncentivo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreIncentivo.SyS.FormatText = Nothing
        Me.txtNombreIncentivo.SyS.MaxValue = 0R
        Me.txtNombreIncentivo.SyS.MinValue = 0R
        Me.txtNombreIncentivo.SyS.Trim = CType(1, Short)
        Me.txtNombreIncentivo.TabIndex = 1
        '
        'txtValorIncentivo
        '
        Me.txtValorIncentivo.Location = New System.Drawing.Point(104, 52)
        Me.txtValorIncentivo.MaxLength = 20
        Me.txtValorIncentivo.Name = "txtValorIncentivo"
        Me.txtValorIncentivo.Size = New System.Drawing.Size(128, 20)
        Me.txtValorIncentivo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorIncentivo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorIncentivo.SyS.DataType = CType(1, Short)
        Me.txtValorIncentivo.SyS.FormatText = Nothing
        Me.txtValorIncentivo.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorIncentivo.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorIncentivo.SyS.NullValue = "0"
        Me.txtValorIncentivo.SyS.Trim = CType(1, Short)
        Me.txtValorIncentivo.TabIndex = 3
        Me.txtValorIncentivo.Text = "0"
        Me.txtValorIncentivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Valor incentivo:"
        '
        'txtPorcentajeIncentivo
        '
        Me.txtPorcentajeIncentivo.Location = New System.Drawing.Point(360, 52)
        Me.txtPorcentajeIncentivo.MaxLength = 20
        Me.txtPorcentajeIncentivo.Name = "txtPorcentajeIncentivo"
        Me.txtPorcentajeIncentivo.Size = New System.Drawing.Size(116, 20)
        Me.txtPorcentajeIncentivo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPorcentajeIncentivo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPorcentajeIncentivo.SyS.DataType = CType(1, Short)
        Me.txtPorcentajeIncentivo.SyS.FormatText = Nothing
        Me.txtPorcentajeIncentivo.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtPorcentajeIncentivo.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtPorcentajeIncentivo.SyS.NullValue = "0"
        Me.txtPorcentajeIncentivo.SyS.Trim = CType(1, Short)
        Me.txtPorcentajeIncentivo.TabIndex = 5
        Me.txtPorcentajeIncentivo.Text = "0"
        Me.txtPorcentajeIncentivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Porcentaje incentivo:"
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
        Me.txtCuentaPresupuesto.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaPresupuesto.Enabled = False
        Me.txtCuentaPresupuesto.Location = New System.Drawing.Point(104, 48)
        Me.txtCuentaPresupuesto.Name = "txtCuentaPresupuesto"
        Me.txtCuentaPresupuesto.Size = New System.Drawing.Size(371, 20)
        Me.txtCuentaPresupuesto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaPresupuesto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaPresupuesto.SyS.FormatText = Nothing
        Me.txtCuentaPresupuesto.SyS.MaxValue = 0R
        Me.txtCuentaPresupuesto.SyS.MinValue = 0R
        Me.txtCuentaPresupuesto.SyS.Trim = CType(1, Short)
        Me.txtCuentaPresupuesto.TabIndex = 4
        Me.txtCuentaPresupuesto.TabStop = False
        '
        'txtCodigoPresupuesto
        '
        Me.txtCodigoPresupuesto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoPresupuesto.Location = New System.Drawing.Point(104, 20)
        Me.txtCodigoPresupuesto.MaxLength = 30
        Me.txtCodigoPresupuesto.Name = "txtCodigoPresupuesto"
        Me.txtCodigoPresupuesto.Size = New System.Drawing.Size(128, 20)
        Me.txtCodigoPresupuesto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoPresupuesto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoPresupuesto.SyS.DataType = CType(2, Short)
        Me.txtCodigoPresupuesto.SyS.FormatText = Nothing
        Me.txtCodigoPresupuesto.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoPresupuesto.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoPresupuesto.SyS.Trim = CType(1, Short)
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
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cuenta Presupuestal"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtCodigoCreditoCausacionniif)
        Me.GroupBox2.Controls.Add(Me.btnSeleccionarCodigoCreditoniif)
        Me.GroupBox2.Controls.Add(Me.txtCuentaCreditoCausacionniif)
        Me.GroupBox2.Controls.Add(Me.txtCodigoDebitoCausacionniif)
        Me.GroupBox2.Controls.Add(Me.btnSeleccionarCodigoDebitoniif)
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
        Me.GroupBox2.Location = New System.Drawing.Point(12, 236)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(484, 132)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cuenta Contable Causación"
        '
        'txtCodigoCreditoCausacionniif
        '
        Me.txtCodigoCreditoCausacionniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoCreditoCausacionniif.Location = New System.Drawing.Point(104, 102)
        Me.txtCodigoCreditoCausacionniif.MaxLength = 16
        Me.txtCodigoCreditoCausacionniif.Name = "txtCodigoCreditoCausacionniif"
        Me.txtCodigoCreditoCausacionniif.Size = New System.Drawing.Size(112, 20)
        Me.txtCodigoCreditoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCreditoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCreditoCausacionniif.SyS.DataType = CType(2, Short)
        Me.txtCodigoCreditoCausacionniif.SyS.FormatText = Nothing
        Me.txtCodigoCreditoCausacionniif.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacionniif.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacionniif.SyS.Trim = CType(1, Short)
        Me.txtCodigoCreditoCausacionniif.TabIndex = 13
        '
        'btnSeleccionarCodigoCreditoniif
        '
        Me.btnSeleccionarCodigoCreditoniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoCreditoniif.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoCreditoniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoCreditoniif.Location = New System.Drawing.Point(222, 102)
        Me.btnSeleccionarCodigoCreditoniif.Name = "btnSeleccionarCodigoCreditoniif"
        Me.btnSeleccionarCodigoCreditoniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoCreditoniif.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCodigoCreditoniif.TabIndex = 14
        Me.btnSeleccionarCodigoCreditoniif.Text = "..."
        Me.btnSeleccionarCodigoCreditoniif.UseVisualStyleBackColor = False
        '
        'txtCuentaCreditoCausacionniif
        '
        Me.txtCuentaCreditoCausacionniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaCreditoCausacionniif.Enabled = False
        Me.txtCuentaCreditoCausacionniif.Location = New System.Drawing.Point(257, 103)
        Me.txtCuentaCreditoCausacionniif.Name = "txtCuentaCreditoCausacionniif"
        Me.txtCuentaCreditoCausacionniif.Size = New System.Drawing.Size(218, 20)
        Me.txtCuentaCreditoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaCreditoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaCreditoCausacionniif.SyS.FormatText = Nothing
        Me.txtCuentaCreditoCausacionniif.SyS.MaxValue = 0R
        Me.txtCuentaCreditoCausacionniif.SyS.MinValue = 0R
        Me.txtCuentaCreditoCausacionniif.SyS.Trim = CType(1, Short)
        Me.txtCuentaCreditoCausacionniif.TabIndex = 15
        Me.txtCuentaCreditoCausacionniif.TabStop = False
        '
        'txtCodigoDebitoCausacionniif
        '
        Me.txtCodigoDebitoCausacionniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoDebitoCausacionniif.Location = New System.Drawing.Point(104, 47)
        Me.txtCodigoDebitoCausacionniif.MaxLength = 16
        Me.txtCodigoDebitoCausacionniif.Name = "txtCodigoDebitoCausacionniif"
        Me.txtCodigoDebitoCausacionniif.Size = New System.Drawing.Size(112, 20)
        Me.txtCodigoDebitoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebitoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebitoCausacionniif.SyS.DataType = CType(2, Short)
        Me.txtCodigoDebitoCausacionniif.SyS.FormatText = Nothing
        Me.txtCodigoDebitoCausacionniif.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacionniif.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacionniif.SyS.Trim = CType(1, Short)
        Me.txtCodigoDebitoCausacionniif.TabIndex = 10
        '
        'btnSeleccionarCodigoDebitoniif
        '
        Me.btnSeleccionarCodigoDebitoniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoDebitoniif.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoDebitoniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoDebitoniif.Location = New System.Drawing.Point(222, 47)
        Me.btnSeleccionarCodigoDebitoniif.Name = "btnSeleccionarCodigoDebitoniif"
        Me.btnSeleccionarCodigoDebitoniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoDebitoniif.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCodigoDebitoniif.TabIndex = 11
        Me.btnSeleccionarCodigoDebitoniif.Text = "..."
        Me.btnSeleccionarCodigoDebitoniif.UseVisualStyleBackColor = False
        '
        'txtCuentaDebitoCausacionniif
        '
        Me.txtCuentaDebitoCausacionniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaDebitoCausacionniif.Enabled = False
        Me.txtCuentaDebitoCausacionniif.Location = New System.Drawing.Point(257, 48)
        Me.txtCuentaDebitoCausacionniif.Name = "txtCuentaDebitoCausacionniif"
        Me.txtCuentaDebitoCausacionniif.Size = New System.Drawing.Size(218, 20)
        Me.txtCuentaDebitoCausacionniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaDebitoCausacionniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaDebitoCausacionniif.SyS.FormatText = Nothing
        Me.txtCuentaDebitoCausacionniif.SyS.MaxValue = 0R
        Me.txtCuentaDebitoCausacionniif.SyS.MinValue = 0R
        Me.txtCuentaDebitoCausacionniif.SyS.Trim = CType(1, Short)
        Me.txtCuentaDebitoCausacionniif.TabIndex = 12
        Me.txtCuentaDebitoCausacionniif.TabStop = False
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
        Me.txtCodigoCreditoCausacion.Location = New System.Drawing.Point(104, 76)
        Me.txtCodigoCreditoCausacion.MaxLength = 16
        Me.txtCodigoCreditoCausacion.Name = "txtCodigoCreditoCausacion"
        Me.txtCodigoCreditoCausacion.Size = New System.Drawing.Size(112, 20)
        Me.txtCodigoCreditoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoCreditoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoCreditoCausacion.SyS.DataType = CType(2, Short)
        Me.txtCodigoCreditoCausacion.SyS.FormatText = Nothing
        Me.txtCodigoCreditoCausacion.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacion.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoCreditoCausacion.SyS.Trim = CType(1, Short)
        Me.txtCodigoCreditoCausacion.TabIndex = 6
        '
        'btnSeleccionarCodigoCredito
        '
        Me.btnSeleccionarCodigoCredito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoCredito.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoCredito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoCredito.Location = New System.Drawing.Point(222, 76)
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
        Me.txtCuentaCreditoCausacion.Location = New System.Drawing.Point(257, 77)
        Me.txtCuentaCreditoCausacion.Name = "txtCuentaCreditoCausacion"
        Me.txtCuentaCreditoCausacion.Size = New System.Drawing.Size(218, 20)
        Me.txtCuentaCreditoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaCreditoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaCreditoCausacion.SyS.FormatText = Nothing
        Me.txtCuentaCreditoCausacion.SyS.MaxValue = 0R
        Me.txtCuentaCreditoCausacion.SyS.MinValue = 0R
        Me.txtCuentaCreditoCausacion.SyS.Trim = CType(1, Short)
        Me.txtCuentaCreditoCausacion.TabIndex = 9
        Me.txtCuentaCreditoCausacion.TabStop = False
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
        Me.txtCodigoDebitoCausacion.Location = New System.Drawing.Point(104, 20)
        Me.txtCodigoDebitoCausacion.MaxLength = 16
        Me.txtCodigoDebitoCausacion.Name = "txtCodigoDebitoCausacion"
        Me.txtCodigoDebitoCausacion.Size = New System.Drawing.Size(112, 20)
        Me.txtCodigoDebitoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDebitoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDebitoCausacion.SyS.DataType = CType(2, Short)
        Me.txtCodigoDebitoCausacion.SyS.FormatText = Nothing
        Me.txtCodigoDebitoCausacion.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacion.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoDebitoCausacion.SyS.Trim = CType(1, Short)
        Me.txtCodigoDebitoCausacion.TabIndex = 1
        '
        'btnSeleccionarCodigoDebito
        '
        Me.btnSeleccionarCodigoDebito.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoDebito.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCodigoDebito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoDebito.Location = New System.Drawing.Point(222, 20)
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
        Me.txtCuentaDebitoCausacion.Location = New System.Drawing.Point(257, 21)
        Me.txtCuentaDebitoCausacion.Name = "txtCuentaDebitoCausacion"
        Me.txtCuentaDebitoCausacion.Size = New System.Drawing.Size(218, 20)
        Me.txtCuentaDebitoCausacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaDebitoCausacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaDebitoCausacion.SyS.FormatText = Nothing
        Me.txtCuentaDebitoCausacion.SyS.MaxValue = 0R
        Me.txtCuentaDebitoCausacion.SyS.MinValue = 0R
        Me.txtCuentaDebitoCausacion.SyS.Trim = CType(1, Short)
        Me.txtCuentaDebitoCausacion.TabIndex = 4
        Me.txtCuentaDebitoCausacion.TabStop = False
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
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Codigo débito NIIF:"
        '
        'txtSalarioHasta
        '
        Me.txtSalarioHasta.Location = New System.Drawing.Point(360, 80)
        Me.txtSalarioHasta.MaxLength = 20
        Me.txtSalarioHasta.Name = "txtSalarioHasta"
        Me.txtSalarioHasta.Size = New System.Drawing.Size(116, 20)
        Me.txtSalarioHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSalarioHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSalarioHasta.SyS.DataType = CType(1, Short)
        Me.txtSalarioHasta.SyS.FormatText = Nothing
        Me.txtSalarioHasta.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtSalarioHasta.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtSalarioHasta.SyS.NullValue = "0"
        Me.txtSalarioHasta.SyS.Trim = CType(1, Short)
        Me.txtSalarioHasta.TabIndex = 9
        Me.txtSalarioHasta.Text = "0"
        Me.txtSalarioHasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.txtSalarioDesde.Location = New System.Drawing.Point(104, 80)
        Me.txtSalarioDesde.MaxLength = 20
        Me.txtSalarioDesde.Name = "txtSalarioDesde"
        Me.txtSalarioDesde.Size = New System.Drawing.Size(128, 20)
        Me.txtSalarioDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSalarioDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSalarioDesde.SyS.DataType = CType(1, Short)
        Me.txtSalarioDesde.SyS.FormatText = Nothing
        Me.txtSalarioDesde.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtSalarioDesde.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtSalarioDesde.SyS.NullValue = "0"
        Me.txtSalarioDesde.SyS.Trim = CType(1, Short)
        Me.txtSalarioDesde.TabIndex = 7
        Me.txtSalarioDesde.Text = "0"
        Me.txtSalarioDesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.GroupBox3.Controls.Add(Me.txtPorcentajeIncentivo)
        Me.GroupBox3.Controls.Add(Me.txtSalarioHasta)
        Me.GroupBox3.Controls.Add(Me.cboDepende)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtValorIncentivo)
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
        Me.cboDepende.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepende.FormattingEnabled = True
        Me.cboDepende.Location = New System.Drawing.Point(104, 20)
        Me.cboDepende.Name = "cboDepende"
        Me.cboDepende.Size = New System.Drawing.Size(372, 21)
        Me.cboDepende.SyS.AllowNullValue = False
        Me.cboDepende.SyS.AutoTab = True
        Me.cboDepende.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDepende.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDepende.TabIndex = 1
        '
        'frmIncentivoRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(506, 418)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtNombreIncentivo)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIncentivoRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de incentivo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAceptar As Button
    Public WithEvents _Label1_1 As Label
    Friend WithEvents txtNombreIncentivo As SySObjects.SySTextBox
    Friend WithEvents txtValorIncentivo As SySObjects.SySTextBox
    Public WithEvents Label1 As Label
    Friend WithEvents txtPorcentajeIncentivo As SySObjects.SySTextBox
    Public WithEvents Label2 As Label
    Public WithEvents btnSeleccionarCodigoPresupuesto As Button
    Public WithEvents Label3 As Label
    Public WithEvents _lblTitulo_3 As Label
    Friend WithEvents txtCuentaPresupuesto As SySObjects.SySTextBox
    Friend WithEvents txtCodigoPresupuesto As SySObjects.SySTextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Public WithEvents Label4 As Label
    Friend WithEvents txtCodigoDebitoCausacion As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoDebito As Button
    Friend WithEvents txtCuentaDebitoCausacion As SySObjects.SySTextBox
    Public WithEvents Label5 As Label
    Public WithEvents Label6 As Label
    Friend WithEvents txtCodigoCreditoCausacion As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoCredito As Button
    Friend WithEvents txtCuentaCreditoCausacion As SySObjects.SySTextBox
    Public WithEvents Label7 As Label
    Friend WithEvents txtSalarioHasta As SySObjects.SySTextBox
    Public WithEvents Label8 As Label
    Friend WithEvents txtSalarioDesde As SySObjects.SySTextBox
    Public WithEvents Label9 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Public WithEvents _lblTitulo_8 As Label
    Friend WithEvents cboDepende As SySObjects.SySComboBox
    Friend WithEvents txtCodigoCreditoCausacionniif As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoCreditoniif As Button
    Friend WithEvents txtCuentaCreditoCausacionniif As SySObjects.SySTextBox
    Friend WithEvents txtCodigoDebitoCausacionniif As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoDebitoniif As Button
    Friend WithEvents txtCuentaDebitoCausacionniif As SySObjects.SySTextBox
End Class
