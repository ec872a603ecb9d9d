<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNovedadprimasRegistro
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
        Me.cboBonificacion = New SySObjects.SySComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSalario = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPorcentajeBonficacion = New SySObjects.SySTextBox()
        Me.lblPorcentajeValor = New System.Windows.Forms.Label()
        Me.txtTotalPorcentajeBonificacion = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtValorBonificacion = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtValorHora = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotalValorBonificacion = New SySObjects.SySTextBox()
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
        Me.txtCantidad = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(236, 276)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 28
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(133, 276)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 27
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cboBonificacion
        '
        Me.cboBonificacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBonificacion.FormattingEnabled = True
        Me.cboBonificacion.Location = New System.Drawing.Point(100, 156)
        Me.cboBonificacion.Name = "cboBonificacion"
        Me.cboBonificacion.Size = New System.Drawing.Size(348, 21)
        Me.cboBonificacion.SyS.AllowNullValue = False
        Me.cboBonificacion.SyS.AutoTab = True
        Me.cboBonificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboBonificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboBonificacion.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 161)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Prima:"
        '
        'txtSalario
        '
        Me.txtSalario.BackColor = System.Drawing.SystemColors.Control
        Me.txtSalario.Enabled = False
        Me.txtSalario.Location = New System.Drawing.Point(100, 128)
        Me.txtSalario.MaxLength = 20
        Me.txtSalario.Name = "txtSalario"
        Me.txtSalario.Size = New System.Drawing.Size(132, 20)
        Me.txtSalario.SyS.AllowNullValue = True
        Me.txtSalario.SyS.AutoTab = False
        Me.txtSalario.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSalario.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSalario.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.double
        Me.txtSalario.SyS.FormatText = Nothing
        Me.txtSalario.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtSalario.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtSalario.SyS.NullValue = "0"
        Me.txtSalario.SyS.Trim = SySObjects.SySTextBox.TrimChars.both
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
        'txtPorcentajeBonficacion
        '
        Me.txtPorcentajeBonficacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtPorcentajeBonficacion.Enabled = False
        Me.txtPorcentajeBonficacion.Location = New System.Drawing.Point(100, 188)
        Me.txtPorcentajeBonficacion.MaxLength = 20
        Me.txtPorcentajeBonficacion.Name = "txtPorcentajeBonficacion"
        Me.txtPorcentajeBonficacion.Size = New System.Drawing.Size(132, 20)
        Me.txtPorcentajeBonficacion.SyS.AllowNullValue = True
        Me.txtPorcentajeBonficacion.SyS.AutoTab = False
        Me.txtPorcentajeBonficacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPorcentajeBonficacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPorcentajeBonficacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.double
        Me.txtPorcentajeBonficacion.SyS.FormatText = Nothing
        Me.txtPorcentajeBonficacion.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtPorcentajeBonficacion.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtPorcentajeBonficacion.SyS.NullValue = "0"
        Me.txtPorcentajeBonficacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.both
        Me.txtPorcentajeBonficacion.TabIndex = 18
        Me.txtPorcentajeBonficacion.Text = "0"
        Me.txtPorcentajeBonficacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'txtTotalPorcentajeBonificacion
        '
        Me.txtTotalPorcentajeBonificacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPorcentajeBonificacion.Enabled = False
        Me.txtTotalPorcentajeBonificacion.Location = New System.Drawing.Point(100, 244)
        Me.txtTotalPorcentajeBonificacion.MaxLength = 20
        Me.txtTotalPorcentajeBonificacion.Name = "txtTotalPorcentajeBonificacion"
        Me.txtTotalPorcentajeBonificacion.Size = New System.Drawing.Size(132, 20)
        Me.txtTotalPorcentajeBonificacion.SyS.AllowNullValue = True
        Me.txtTotalPorcentajeBonificacion.SyS.AutoTab = False
        Me.txtTotalPorcentajeBonificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTotalPorcentajeBonificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTotalPorcentajeBonificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.double
        Me.txtTotalPorcentajeBonificacion.SyS.FormatText = Nothing
        Me.txtTotalPorcentajeBonificacion.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalPorcentajeBonificacion.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalPorcentajeBonificacion.SyS.NullValue = "0"
        Me.txtTotalPorcentajeBonificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.both
        Me.txtTotalPorcentajeBonificacion.TabIndex = 24
        Me.txtTotalPorcentajeBonificacion.Text = "0"
        Me.txtTotalPorcentajeBonificacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 249)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Total porcentaje:"
        '
        'txtValorBonificacion
        '
        Me.txtValorBonificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtValorBonificacion.Location = New System.Drawing.Point(320, 188)
        Me.txtValorBonificacion.MaxLength = 20
        Me.txtValorBonificacion.Name = "txtValorBonificacion"
        Me.txtValorBonificacion.Size = New System.Drawing.Size(128, 20)
        Me.txtValorBonificacion.SyS.AllowNullValue = True
        Me.txtValorBonificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorBonificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorBonificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.double
        Me.txtValorBonificacion.SyS.FormatText = Nothing
        Me.txtValorBonificacion.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorBonificacion.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorBonificacion.SyS.NullValue = "0"
        Me.txtValorBonificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.both
        Me.txtValorBonificacion.TabIndex = 20
        Me.txtValorBonificacion.Text = "0"
        Me.txtValorBonificacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.txtValorHora.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorHora.Enabled = False
        Me.txtValorHora.Location = New System.Drawing.Point(320, 128)
        Me.txtValorHora.MaxLength = 20
        Me.txtValorHora.Name = "txtValorHora"
        Me.txtValorHora.Size = New System.Drawing.Size(128, 20)
        Me.txtValorHora.SyS.AllowNullValue = True
        Me.txtValorHora.SyS.AutoTab = False
        Me.txtValorHora.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorHora.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorHora.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.double
        Me.txtValorHora.SyS.FormatText = Nothing
        Me.txtValorHora.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorHora.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorHora.SyS.NullValue = "0"
        Me.txtValorHora.SyS.Trim = SySObjects.SySTextBox.TrimChars.both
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
        Me.Label3.Location = New System.Drawing.Point(241, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Valor hora:"
        '
        'txtTotalValorBonificacion
        '
        Me.txtTotalValorBonificacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalValorBonificacion.Enabled = False
        Me.txtTotalValorBonificacion.Location = New System.Drawing.Point(320, 244)
        Me.txtTotalValorBonificacion.MaxLength = 20
        Me.txtTotalValorBonificacion.Name = "txtTotalValorBonificacion"
        Me.txtTotalValorBonificacion.Size = New System.Drawing.Size(128, 20)
        Me.txtTotalValorBonificacion.SyS.AllowNullValue = True
        Me.txtTotalValorBonificacion.SyS.AutoTab = False
        Me.txtTotalValorBonificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTotalValorBonificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTotalValorBonificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.double
        Me.txtTotalValorBonificacion.SyS.FormatText = "N2"
        Me.txtTotalValorBonificacion.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTotalValorBonificacion.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTotalValorBonificacion.SyS.NullValue = "0"
        Me.txtTotalValorBonificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.both
        Me.txtTotalValorBonificacion.TabIndex = 26
        Me.txtTotalValorBonificacion.Text = "0"
        Me.txtTotalValorBonificacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(241, 249)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 25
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
        Me.txtCodigo.Location = New System.Drawing.Point(320, 72)
        Me.txtCodigo.MaxLength = 5
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(128, 20)
        Me.txtCodigo.SyS.AllowNullValue = True
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0.0R
        Me.txtCodigo.SyS.MinValue = 0.0R
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.both
        Me.txtCodigo.TabIndex = 8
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
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.Location = New System.Drawing.Point(100, 72)
        Me.txtIdentificacion.MaxLength = 20
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(132, 20)
        Me.txtIdentificacion.SyS.AllowNullValue = True
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0.0R
        Me.txtIdentificacion.SyS.MinValue = 0.0R
        Me.txtIdentificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.both
        Me.txtIdentificacion.TabIndex = 5
        '
        'txtPersonal
        '
        Me.txtPersonal.BackColor = System.Drawing.SystemColors.Control
        Me.txtPersonal.Enabled = False
        Me.txtPersonal.Location = New System.Drawing.Point(100, 100)
        Me.txtPersonal.MaxLength = 0
        Me.txtPersonal.Name = "txtPersonal"
        Me.txtPersonal.Size = New System.Drawing.Size(348, 20)
        Me.txtPersonal.SyS.AllowNullValue = True
        Me.txtPersonal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPersonal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPersonal.SyS.FormatText = Nothing
        Me.txtPersonal.SyS.MaxValue = 0.0R
        Me.txtPersonal.SyS.MinValue = 0.0R
        Me.txtPersonal.SyS.Trim = SySObjects.SySTextBox.TrimChars.both
        Me.txtPersonal.TabIndex = 10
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
        'txtCantidad
        '
        Me.txtCantidad.BackColor = System.Drawing.SystemColors.Window
        Me.txtCantidad.Location = New System.Drawing.Point(100, 216)
        Me.txtCantidad.MaxLength = 20
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(132, 20)
        Me.txtCantidad.SyS.AllowNullValue = True
        Me.txtCantidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCantidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCantidad.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.[integer]
        Me.txtCantidad.SyS.FormatText = Nothing
        Me.txtCantidad.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCantidad.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCantidad.SyS.NullValue = "1"
        Me.txtCantidad.SyS.Trim = SySObjects.SySTextBox.TrimChars.both
        Me.txtCantidad.TabIndex = 22
        Me.txtCantidad.Text = "1"
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 220)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Cantidad:"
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
        Me.txtPeriodo.SyS.Trim = SySObjects.SySTextBox.TrimChars.both
        Me.txtPeriodo.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Periodo pago:"
        '
        'frmNovedadprimasRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(458, 320)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtCantidad)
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
        Me.Controls.Add(Me.txtTotalValorBonificacion)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtValorHora)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtValorBonificacion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTotalPorcentajeBonificacion)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPorcentajeBonficacion)
        Me.Controls.Add(Me.lblPorcentajeValor)
        Me.Controls.Add(Me.txtSalario)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboBonificacion)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNovedadprimasRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro novedad prima de servicios"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents cboBonificacion As SySObjects.SySComboBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSalario As SySObjects.SySTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentajeBonficacion As SySObjects.SySTextBox
    Public WithEvents lblPorcentajeValor As System.Windows.Forms.Label
    Friend WithEvents txtTotalPorcentajeBonificacion As SySObjects.SySTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtValorBonificacion As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtValorHora As SySObjects.SySTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotalValorBonificacion As SySObjects.SySTextBox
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
    Friend WithEvents txtCantidad As SySObjects.SySTextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As SySObjects.SySTextBox
    Public WithEvents Label9 As System.Windows.Forms.Label

End Class
