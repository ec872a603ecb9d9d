<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAsignacionLaboralRegistro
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
        Dim Propiedades3 As SySObjects.SySTextBox.Propiedades = New SySObjects.SySTextBox.Propiedades()
        Dim Propiedades4 As SySObjects.SySTextBox.Propiedades = New SySObjects.SySTextBox.Propiedades()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.txtValorSalario = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtValorHoraSalario = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNombreTercero = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._Label1_14 = New System.Windows.Forms.Label()
        Me.txtCodigoTercero = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.mskFechaEgreso = New SySObjects.SySMaskedTextBox()
        Me.mskFechaIngreso = New SySObjects.SySMaskedTextBox()
        Me.cboJefeActual = New SySObjects.SySComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblFechaIngreso = New System.Windows.Forms.Label()
        Me.lblFechaEgreso = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboSeccion = New SySObjects.SySComboBox()
        Me.txtNombreCargo = New SySObjects.SySTextBox()
        Me.lblTiempo = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.rbtCargoActualNo = New SySObjects.SySRadioButton()
        Me.rbtCargoActualSi = New SySObjects.SySRadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboCentroCosto = New SySObjects.SySComboBox()
        Me.txtCodigoCargo = New SySObjects.SySTextBoxButton()
        Me.txtNITTercero = New SySObjects.SySTextBoxButton()
        Me.grpCargoActual = New System.Windows.Forms.GroupBox()
        Me.btnCrearCargos = New System.Windows.Forms.Button()
        Me.grpCargoActual.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(241, 292)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 28
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(137, 292)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 27
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtValorSalario
        '
        Me.txtValorSalario.Location = New System.Drawing.Point(88, 64)
        Me.txtValorSalario.MaxLength = 20
        Me.txtValorSalario.Name = "txtValorSalario"
        Me.txtValorSalario.Size = New System.Drawing.Size(132, 20)
        Me.txtValorSalario.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorSalario.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorSalario.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numerico
        Me.txtValorSalario.SyS.FormatText = Nothing
        Me.txtValorSalario.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorSalario.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorSalario.SyS.NullValue = "0"
        Me.txtValorSalario.TabIndex = 7
        Me.txtValorSalario.Text = "0"
        Me.txtValorSalario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Valor salario:"
        '
        'txtValorHoraSalario
        '
        Me.txtValorHoraSalario.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorHoraSalario.Enabled = False
        Me.txtValorHoraSalario.Location = New System.Drawing.Point(332, 64)
        Me.txtValorHoraSalario.MaxLength = 20
        Me.txtValorHoraSalario.Name = "txtValorHoraSalario"
        Me.txtValorHoraSalario.Size = New System.Drawing.Size(128, 20)
        Me.txtValorHoraSalario.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorHoraSalario.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorHoraSalario.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numerico
        Me.txtValorHoraSalario.SyS.FormatText = Nothing
        Me.txtValorHoraSalario.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtValorHoraSalario.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtValorHoraSalario.SyS.NullValue = "0"
        Me.txtValorHoraSalario.TabIndex = 9
        Me.txtValorHoraSalario.Text = "0"
        Me.txtValorHoraSalario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(232, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Valor hora salario:"
        '
        'txtNombreTercero
        '
        Me.txtNombreTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreTercero.Enabled = False
        Me.txtNombreTercero.Location = New System.Drawing.Point(88, 36)
        Me.txtNombreTercero.MaxLength = 0
        Me.txtNombreTercero.Name = "txtNombreTercero"
        Me.txtNombreTercero.Size = New System.Drawing.Size(372, 20)
        Me.txtNombreTercero.SyS.AllowNullValue = True
        Me.txtNombreTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreTercero.SyS.FormatText = Nothing
        Me.txtNombreTercero.SyS.MaxValue = 0R
        Me.txtNombreTercero.SyS.MinValue = 0R
        Me.txtNombreTercero.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Nombre:"
        '
        '_Label1_14
        '
        Me._Label1_14.AutoSize = True
        Me._Label1_14.BackColor = System.Drawing.Color.Transparent
        Me._Label1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_14.Location = New System.Drawing.Point(8, 12)
        Me._Label1_14.Name = "_Label1_14"
        Me._Label1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_14.Size = New System.Drawing.Size(73, 13)
        Me._Label1_14.TabIndex = 0
        Me._Label1_14.Text = "Identificación:"
        '
        'txtCodigoTercero
        '
        Me.txtCodigoTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoTercero.Enabled = False
        Me.txtCodigoTercero.Location = New System.Drawing.Point(332, 8)
        Me.txtCodigoTercero.MaxLength = 5
        Me.txtCodigoTercero.Name = "txtCodigoTercero"
        Me.txtCodigoTercero.Size = New System.Drawing.Size(128, 20)
        Me.txtCodigoTercero.SyS.AllowNullValue = True
        Me.txtCodigoTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoTercero.SyS.FormatText = Nothing
        Me.txtCodigoTercero.SyS.MaxValue = 0R
        Me.txtCodigoTercero.SyS.MinValue = 0R
        Me.txtCodigoTercero.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(276, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Código:"
        '
        'mskFechaEgreso
        '
        Me.mskFechaEgreso.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechaEgreso.Enabled = False
        Me.mskFechaEgreso.Location = New System.Drawing.Point(220, 240)
        Me.mskFechaEgreso.Mask = "##/##/####"
        Me.mskFechaEgreso.Name = "mskFechaEgreso"
        Me.mskFechaEgreso.Size = New System.Drawing.Size(66, 20)
        Me.mskFechaEgreso.SyS.AllowNullValue = False
        Me.mskFechaEgreso.SyS.AutoSelect = True
        Me.mskFechaEgreso.SyS.AutoTab = True
        Me.mskFechaEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaEgreso.SyS.MaxValue = Nothing
        Me.mskFechaEgreso.SyS.MinValue = Nothing
        Me.mskFechaEgreso.SyS.NullValue = ""
        Me.mskFechaEgreso.TabIndex = 23
        Me.mskFechaEgreso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaEgreso.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskFechaIngreso
        '
        Me.mskFechaIngreso.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechaIngreso.Location = New System.Drawing.Point(220, 214)
        Me.mskFechaIngreso.Mask = "##/##/####"
        Me.mskFechaIngreso.Name = "mskFechaIngreso"
        Me.mskFechaIngreso.Size = New System.Drawing.Size(66, 20)
        Me.mskFechaIngreso.SyS.AllowNullValue = False
        Me.mskFechaIngreso.SyS.AutoSelect = True
        Me.mskFechaIngreso.SyS.AutoTab = True
        Me.mskFechaIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaIngreso.SyS.MaxValue = Nothing
        Me.mskFechaIngreso.SyS.MinValue = Nothing
        Me.mskFechaIngreso.SyS.NullValue = ""
        Me.mskFechaIngreso.TabIndex = 21
        Me.mskFechaIngreso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaIngreso.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'cboJefeActual
        '
        Me.cboJefeActual.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboJefeActual.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboJefeActual.FormattingEnabled = True
        Me.cboJefeActual.Location = New System.Drawing.Point(88, 183)
        Me.cboJefeActual.Name = "cboJefeActual"
        Me.cboJefeActual.Size = New System.Drawing.Size(372, 21)
        Me.cboJefeActual.SyS.AllowNullValue = False
        Me.cboJefeActual.SyS.AutoTab = True
        Me.cboJefeActual.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboJefeActual.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboJefeActual.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Cargo:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 186)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Jefe Actual:"
        '
        'lblFechaIngreso
        '
        Me.lblFechaIngreso.AutoSize = True
        Me.lblFechaIngreso.BackColor = System.Drawing.SystemColors.Control
        Me.lblFechaIngreso.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFechaIngreso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFechaIngreso.Location = New System.Drawing.Point(8, 216)
        Me.lblFechaIngreso.Name = "lblFechaIngreso"
        Me.lblFechaIngreso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFechaIngreso.Size = New System.Drawing.Size(198, 13)
        Me.lblFechaIngreso.TabIndex = 20
        Me.lblFechaIngreso.Text = "Fecha ingreso asignación laboral nueva:"
        '
        'lblFechaEgreso
        '
        Me.lblFechaEgreso.AutoSize = True
        Me.lblFechaEgreso.BackColor = System.Drawing.SystemColors.Control
        Me.lblFechaEgreso.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFechaEgreso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFechaEgreso.Location = New System.Drawing.Point(8, 242)
        Me.lblFechaEgreso.Name = "lblFechaEgreso"
        Me.lblFechaEgreso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFechaEgreso.Size = New System.Drawing.Size(201, 13)
        Me.lblFechaEgreso.TabIndex = 22
        Me.lblFechaEgreso.Text = "Fecha egreso asignación laboral anterior:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Sección:"
        '
        'cboSeccion
        '
        Me.cboSeccion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSeccion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(88, 124)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(372, 21)
        Me.cboSeccion.SyS.AllowNullValue = False
        Me.cboSeccion.SyS.AutoTab = True
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.TabIndex = 13
        '
        'txtNombreCargo
        '
        Me.txtNombreCargo.AcceptsReturn = True
        Me.txtNombreCargo.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreCargo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombreCargo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNombreCargo.Location = New System.Drawing.Point(178, 154)
        Me.txtNombreCargo.Name = "txtNombreCargo"
        Me.txtNombreCargo.ReadOnly = True
        Me.txtNombreCargo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombreCargo.Size = New System.Drawing.Size(250, 20)
        Me.txtNombreCargo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtNombreCargo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtNombreCargo.SyS.FormatText = Nothing
        Me.txtNombreCargo.SyS.MaxValue = 0R
        Me.txtNombreCargo.SyS.MinValue = 0R
        Me.txtNombreCargo.TabIndex = 16
        Me.txtNombreCargo.TabStop = False
        '
        'lblTiempo
        '
        Me.lblTiempo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTiempo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTiempo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTiempo.Location = New System.Drawing.Point(88, 268)
        Me.lblTiempo.Name = "lblTiempo"
        Me.lblTiempo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTiempo.Size = New System.Drawing.Size(372, 13)
        Me.lblTiempo.TabIndex = 26
        Me.lblTiempo.Text = "."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(9, 268)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Tiempo:"
        '
        'rbtCargoActualNo
        '
        Me.rbtCargoActualNo.AutoSize = True
        Me.rbtCargoActualNo.Enabled = False
        Me.rbtCargoActualNo.Location = New System.Drawing.Point(48, 20)
        Me.rbtCargoActualNo.Name = "rbtCargoActualNo"
        Me.rbtCargoActualNo.Size = New System.Drawing.Size(39, 17)
        Me.rbtCargoActualNo.SyS.AutoTab = True
        Me.rbtCargoActualNo.TabIndex = 1
        Me.rbtCargoActualNo.Text = "No"
        Me.rbtCargoActualNo.UseVisualStyleBackColor = True
        '
        'rbtCargoActualSi
        '
        Me.rbtCargoActualSi.AutoSize = True
        Me.rbtCargoActualSi.Checked = True
        Me.rbtCargoActualSi.Location = New System.Drawing.Point(8, 20)
        Me.rbtCargoActualSi.Name = "rbtCargoActualSi"
        Me.rbtCargoActualSi.Size = New System.Drawing.Size(36, 17)
        Me.rbtCargoActualSi.SyS.AutoTab = True
        Me.rbtCargoActualSi.TabIndex = 0
        Me.rbtCargoActualSi.TabStop = True
        Me.rbtCargoActualSi.Text = "Sí"
        Me.rbtCargoActualSi.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Centro costo:"
        '
        'cboCentroCosto
        '
        Me.cboCentroCosto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCentroCosto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCentroCosto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCentroCosto.FormattingEnabled = True
        Me.cboCentroCosto.Location = New System.Drawing.Point(88, 94)
        Me.cboCentroCosto.Name = "cboCentroCosto"
        Me.cboCentroCosto.Size = New System.Drawing.Size(372, 21)
        Me.cboCentroCosto.SyS.AllowNullValue = False
        Me.cboCentroCosto.SyS.AutoTab = True
        Me.cboCentroCosto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboCentroCosto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboCentroCosto.TabIndex = 11
        '
        'txtCodigoCargo
        '
        Me.txtCodigoCargo.BackColor = System.Drawing.Color.Transparent
        Me.txtCodigoCargo.Lines = New String(-1) {}
        Me.txtCodigoCargo.Location = New System.Drawing.Point(88, 156)
        Me.txtCodigoCargo.Name = "txtCodigoCargo"
        Me.txtCodigoCargo.SelectedText = ""
        Me.txtCodigoCargo.SelectionLength = 0
        Me.txtCodigoCargo.SelectionStart = 0
        Me.txtCodigoCargo.Size = New System.Drawing.Size(88, 20)
        Propiedades3.BackColorGotFocus = System.Drawing.SystemColors.Info
        Propiedades3.BackColorLostFocus = System.Drawing.SystemColors.Window
        Propiedades3.FormatText = Nothing
        Propiedades3.MaxValue = 0R
        Propiedades3.MinValue = 0R
        Me.txtCodigoCargo.SyS = Propiedades3
        Me.txtCodigoCargo.TabIndex = 15
        '
        'txtNITTercero
        '
        Me.txtNITTercero.BackColor = System.Drawing.Color.Transparent
        Me.txtNITTercero.Lines = New String(-1) {}
        Me.txtNITTercero.Location = New System.Drawing.Point(88, 8)
        Me.txtNITTercero.Name = "txtNITTercero"
        Me.txtNITTercero.SelectedText = ""
        Me.txtNITTercero.SelectionLength = 0
        Me.txtNITTercero.SelectionStart = 0
        Me.txtNITTercero.Size = New System.Drawing.Size(132, 20)
        Propiedades4.BackColorGotFocus = System.Drawing.SystemColors.Info
        Propiedades4.BackColorLostFocus = System.Drawing.SystemColors.Window
        Propiedades4.FormatText = Nothing
        Propiedades4.MaxValue = 0R
        Propiedades4.MinValue = 0R
        Me.txtNITTercero.SyS = Propiedades4
        Me.txtNITTercero.TabIndex = 1
        '
        'grpCargoActual
        '
        Me.grpCargoActual.Controls.Add(Me.rbtCargoActualSi)
        Me.grpCargoActual.Controls.Add(Me.rbtCargoActualNo)
        Me.grpCargoActual.Location = New System.Drawing.Point(332, 216)
        Me.grpCargoActual.Name = "grpCargoActual"
        Me.grpCargoActual.Size = New System.Drawing.Size(92, 44)
        Me.grpCargoActual.TabIndex = 24
        Me.grpCargoActual.TabStop = False
        Me.grpCargoActual.Text = "Cargo actual"
        '
        'btnCrearCargos
        '
        Me.btnCrearCargos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCrearCargos.Location = New System.Drawing.Point(432, 153)
        Me.btnCrearCargos.Name = "btnCrearCargos"
        Me.btnCrearCargos.Size = New System.Drawing.Size(28, 22)
        Me.btnCrearCargos.TabIndex = 17
        Me.btnCrearCargos.TabStop = False
        Me.btnCrearCargos.Text = "..."
        Me.btnCrearCargos.UseVisualStyleBackColor = True
        '
        'frmAsignacionLaboralRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(469, 329)
        Me.Controls.Add(Me.btnCrearCargos)
        Me.Controls.Add(Me.grpCargoActual)
        Me.Controls.Add(Me.txtCodigoCargo)
        Me.Controls.Add(Me.txtNITTercero)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cboCentroCosto)
        Me.Controls.Add(Me.lblTiempo)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtNombreCargo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboSeccion)
        Me.Controls.Add(Me.lblFechaEgreso)
        Me.Controls.Add(Me.lblFechaIngreso)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.mskFechaEgreso)
        Me.Controls.Add(Me.mskFechaIngreso)
        Me.Controls.Add(Me.cboJefeActual)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodigoTercero)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtValorHoraSalario)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtValorSalario)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me._Label1_14)
        Me.Controls.Add(Me.txtNombreTercero)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAsignacionLaboralRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asignación Laboral"
        Me.grpCargoActual.ResumeLayout(False)
        Me.grpCargoActual.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtValorSalario As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtValorHoraSalario As SySObjects.SySTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombreTercero As SySObjects.SySTextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents _Label1_14 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoTercero As SySObjects.SySTextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents mskFechaEgreso As SySObjects.SySMaskedTextBox
    Friend WithEvents mskFechaIngreso As SySObjects.SySMaskedTextBox
    Friend WithEvents cboJefeActual As SySObjects.SySComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblFechaIngreso As System.Windows.Forms.Label
    Public WithEvents lblFechaEgreso As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Public WithEvents txtNombreCargo As SySObjects.SySTextBox
    Public WithEvents lblTiempo As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents rbtCargoActualNo As SySObjects.SySRadioButton
    Friend WithEvents rbtCargoActualSi As SySObjects.SySRadioButton
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboCentroCosto As SySObjects.SySComboBox
    Friend WithEvents txtCodigoCargo As SySObjects.SySTextBoxButton
    Friend WithEvents txtNITTercero As SySObjects.SySTextBoxButton
    Friend WithEvents grpCargoActual As System.Windows.Forms.GroupBox
    Friend WithEvents btnCrearCargos As System.Windows.Forms.Button
End Class
