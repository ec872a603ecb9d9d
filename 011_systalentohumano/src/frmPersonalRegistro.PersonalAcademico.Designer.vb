Partial Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim Propiedades1 As SySObjects.SySTextBox.Propiedades = New SySObjects.SySTextBox.Propiedades()
        Dim Propiedades2 As SySObjects.SySTextBox.Propiedades = New SySObjects.SySTextBox.Propiedades()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersonalRegistro))
        Me.chkLibretaMilitar.Location = New System.Drawing.Point(204, 208)
        Me.chkLibretaMilitar.Name = "chkLibretaMilitar"
        Me.chkLibretaMilitar.Size = New System.Drawing.Size(87, 17)
        Me.chkLibretaMilitar.TabIndex = 22
        Me.chkLibretaMilitar.Text = "Libreta militar"
        Me.chkLibretaMilitar.UseVisualStyleBackColor = False
        '
        'btnLimparImagen
        '
        Me.btnLimparImagen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLimparImagen.Location = New System.Drawing.Point(35, 288)
        Me.btnLimparImagen.Name = "btnLimparImagen"
        Me.btnLimparImagen.Size = New System.Drawing.Size(24, 25)
        Me.btnLimparImagen.TabIndex = 32
        Me.btnLimparImagen.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnLimparImagen, "Eliminar Imagen de la Base de Datos")
        Me.btnLimparImagen.UseVisualStyleBackColor = True
        '
        'btnBuscarImagen
        '
        Me.btnBuscarImagen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscarImagen.Location = New System.Drawing.Point(8, 288)
        Me.btnBuscarImagen.Name = "btnBuscarImagen"
        Me.btnBuscarImagen.Size = New System.Drawing.Size(24, 25)
        Me.btnBuscarImagen.TabIndex = 31
        Me.btnBuscarImagen.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnBuscarImagen, "Buscar Imagen...")
        Me.btnBuscarImagen.UseVisualStyleBackColor = True
        '
        'picPersona
        '
        Me.picPersona.BackColor = System.Drawing.Color.Transparent
        Me.picPersona.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPersona.Location = New System.Drawing.Point(8, 8)
        Me.picPersona.Name = "picPersona"
        Me.picPersona.Size = New System.Drawing.Size(184, 272)
        Me.picPersona.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPersona.TabIndex = 38
        Me.picPersona.TabStop = False
        '
        'txtRutaImagen
        '
        Me.txtRutaImagen.BackColor = System.Drawing.SystemColors.Control
        Me.txtRutaImagen.Location = New System.Drawing.Point(63, 290)
        Me.txtRutaImagen.MaxLength = 0
        Me.txtRutaImagen.Multiline = True
        Me.txtRutaImagen.Name = "txtRutaImagen"
        Me.txtRutaImagen.ReadOnly = True
        Me.txtRutaImagen.Size = New System.Drawing.Size(705, 22)
        Me.txtRutaImagen.SyS.AllowNullValue = True
        Me.txtRutaImagen.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtRutaImagen.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtRutaImagen.SyS.FormatText = Nothing
        Me.txtRutaImagen.SyS.MaxValue = 0R
        Me.txtRutaImagen.SyS.MinValue = 0R
        Me.txtRutaImagen.TabIndex = 33
        Me.txtRutaImagen.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.cboCiudadCorrespondenciaResidencia)
        Me.GroupBox5.Controls.Add(Me.cboPaisCorrespondenciaResidencia)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.cboDepartamentoCorrespondenciaResidencia)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.txtDireccionCorrespondecia)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.txtTelefonoPersona)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.txtCorreoElectronicoPersona)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 412)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(608, 128)
        Me.GroupBox5.TabIndex = 35
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Dirección de correspondencia/Residencia"
        '
        'cboCiudadCorrespondenciaResidencia
        '
        Me.cboCiudadCorrespondenciaResidencia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCiudadCorrespondenciaResidencia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCiudadCorrespondenciaResidencia.DropDownWidth = 230
        Me.cboCiudadCorrespondenciaResidencia.FormattingEnabled = True
        Me.cboCiudadCorrespondenciaResidencia.Location = New System.Drawing.Point(105, 74)
        Me.cboCiudadCorrespondenciaResidencia.Name = "cboCiudadCorrespondenciaResidencia"
        Me.cboCiudadCorrespondenciaResidencia.Size = New System.Drawing.Size(203, 21)
        Me.cboCiudadCorrespondenciaResidencia.SyS.AllowNullValue = False
        Me.cboCiudadCorrespondenciaResidencia.SyS.AutoTab = True
        Me.cboCiudadCorrespondenciaResidencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboCiudadCorrespondenciaResidencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboCiudadCorrespondenciaResidencia.TabIndex = 5
        '
        'cboPaisCorrespondenciaResidencia
        '
        Me.cboPaisCorrespondenciaResidencia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPaisCorrespondenciaResidencia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPaisCorrespondenciaResidencia.DropDownWidth = 230
        Me.cboPaisCorrespondenciaResidencia.FormattingEnabled = True
        Me.cboPaisCorrespondenciaResidencia.Location = New System.Drawing.Point(105, 20)
        Me.cboPaisCorrespondenciaResidencia.Name = "cboPaisCorrespondenciaResidencia"
        Me.cboPaisCorrespondenciaResidencia.Size = New System.Drawing.Size(203, 21)
        Me.cboPaisCorrespondenciaResidencia.SyS.AllowNullValue = False
        Me.cboPaisCorrespondenciaResidencia.SyS.AutoTab = True
        Me.cboPaisCorrespondenciaResidencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPaisCorrespondenciaResidencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPaisCorrespondenciaResidencia.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 79)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(93, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Ciudad/Municipio:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(32, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "País:"
        '
        'cboDepartamentoCorrespondenciaResidencia
        '
        Me.cboDepartamentoCorrespondenciaResidencia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDepartamentoCorrespondenciaResidencia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDepartamentoCorrespondenciaResidencia.DropDownWidth = 230
        Me.cboDepartamentoCorrespondenciaResidencia.FormattingEnabled = True
        Me.cboDepartamentoCorrespondenciaResidencia.Location = New System.Drawing.Point(105, 47)
        Me.cboDepartamentoCorrespondenciaResidencia.Name = "cboDepartamentoCorrespondenciaResidencia"
        Me.cboDepartamentoCorrespondenciaResidencia.Size = New System.Drawing.Size(203, 21)
        Me.cboDepartamentoCorrespondenciaResidencia.SyS.AllowNullValue = False
        Me.cboDepartamentoCorrespondenciaResidencia.SyS.AutoTab = True
        Me.cboDepartamentoCorrespondenciaResidencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDepartamentoCorrespondenciaResidencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDepartamentoCorrespondenciaResidencia.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Departamento:"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.lblEdad)
        Me.GroupBox4.Controls.Add(Me.cboCiudadNacimiento)
        Me.GroupBox4.Controls.Add(Me.cboPaisNacimiento)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.cboDepartamentoNacimiento)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.mskFechaNacimiento)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 324)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(760, 77)
        Me.GroupBox4.TabIndex = 34
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Lugar y fecha de nacimiento"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(573, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Edad:"
        '
        'lblEdad
        '
        Me.lblEdad.BackColor = System.Drawing.SystemColors.Control
        Me.lblEdad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEdad.Location = New System.Drawing.Point(573, 41)
        Me.lblEdad.Name = "lblEdad"
        Me.lblEdad.Size = New System.Drawing.Size(180, 20)
        Me.lblEdad.TabIndex = 9
        Me.lblEdad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboCiudadNacimiento
        '
        Me.cboCiudadNacimiento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCiudadNacimiento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCiudadNacimiento.DropDownWidth = 230
        Me.cboCiudadNacimiento.FormattingEnabled = True
        Me.cboCiudadNacimiento.Location = New System.Drawing.Point(392, 41)
        Me.cboCiudadNacimiento.Name = "cboCiudadNacimiento"
        Me.cboCiudadNacimiento.Size = New System.Drawing.Size(176, 21)
        Me.cboCiudadNacimiento.SyS.AllowNullValue = False
        Me.cboCiudadNacimiento.SyS.AutoTab = True
        Me.cboCiudadNacimiento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboCiudadNacimiento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboCiudadNacimiento.TabIndex = 7
        '
        'cboPaisNacimiento
        '
        Me.cboPaisNacimiento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPaisNacimiento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPaisNacimiento.DropDownWidth = 230
        Me.cboPaisNacimiento.FormattingEnabled = True
        Me.cboPaisNacimiento.Location = New System.Drawing.Point(86, 41)
        Me.cboPaisNacimiento.Name = "cboPaisNacimiento"
        Me.cboPaisNacimiento.Size = New System.Drawing.Size(138, 21)
        Me.cboPaisNacimiento.SyS.AllowNullValue = False
        Me.cboPaisNacimiento.SyS.AutoTab = True
        Me.cboPaisNacimiento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPaisNacimiento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPaisNacimiento.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(392, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Ciudad/Municipio:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(86, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(32, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "País:"
        '
        'cboDepartamentoNacimiento
        '
        Me.cboDepartamentoNacimiento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDepartamentoNacimiento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDepartamentoNacimiento.DropDownWidth = 230
        Me.cboDepartamentoNacimiento.FormattingEnabled = True
        Me.cboDepartamentoNacimiento.Location = New System.Drawing.Point(228, 41)
        Me.cboDepartamentoNacimiento.Name = "cboDepartamentoNacimiento"
        Me.cboDepartamentoNacimiento.Size = New System.Drawing.Size(160, 21)
        Me.cboDepartamentoNacimiento.SyS.AllowNullValue = False
        Me.cboDepartamentoNacimiento.SyS.AutoTab = True
        Me.cboDepartamentoNacimiento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDepartamentoNacimiento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDepartamentoNacimiento.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(228, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Departamento:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(404, 156)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(92, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Segundo apellido:"
        '
        'txtSegundoApellido
        '
        Me.txtSegundoApellido.BackColor = System.Drawing.SystemColors.Window
        Me.txtSegundoApellido.Location = New System.Drawing.Point(404, 172)
        Me.txtSegundoApellido.MaxLength = 14
        Me.txtSegundoApellido.Name = "txtSegundoApellido"
        Me.txtSegundoApellido.Size = New System.Drawing.Size(196, 20)
        Me.txtSegundoApellido.SyS.AllowNullValue = True
        Me.txtSegundoApellido.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSegundoApellido.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSegundoApellido.SyS.FormatText = Nothing
        Me.txtSegundoApellido.SyS.MaxValue = 0R
        Me.txtSegundoApellido.SyS.MinValue = 0R
        Me.txtSegundoApellido.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(196, 156)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(78, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Primer apellido:"
        '
        'txtPrimerApellido
        '
        Me.txtPrimerApellido.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrimerApellido.Location = New System.Drawing.Point(196, 172)
        Me.txtPrimerApellido.MaxLength = 14
        Me.txtPrimerApellido.Name = "txtPrimerApellido"
        Me.txtPrimerApellido.Size = New System.Drawing.Size(200, 20)
        Me.txtPrimerApellido.SyS.AllowNullValue = True
        Me.txtPrimerApellido.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPrimerApellido.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPrimerApellido.SyS.FormatText = Nothing
        Me.txtPrimerApellido.SyS.MaxValue = 0R
        Me.txtPrimerApellido.SyS.MinValue = 0R
        Me.txtPrimerApellido.TabIndex = 15
        '
        'grpLibretaMilitar
        '
        Me.grpLibretaMilitar.BackColor = System.Drawing.Color.Transparent
        Me.grpLibretaMilitar.Controls.Add(Me.GroupBox3)
        Me.grpLibretaMilitar.Controls.Add(Me.txtDistritoLibretaMilitar)
        Me.grpLibretaMilitar.Controls.Add(Me.Label10)
        Me.grpLibretaMilitar.Controls.Add(Me.txtNumeroLibretaMilitar)
        Me.grpLibretaMilitar.Controls.Add(Me.Label7)
        Me.grpLibretaMilitar.Enabled = False
        Me.grpLibretaMilitar.Location = New System.Drawing.Point(196, 208)
        Me.grpLibretaMilitar.Name = "grpLibretaMilitar"
        Me.grpLibretaMilitar.Size = New System.Drawing.Size(260, 78)
        Me.grpLibretaMilitar.TabIndex = 23
        Me.grpLibretaMilitar.TabStop = False
        Me.grpLibretaMilitar.Text = "                             "
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbtClaseNinguna)
        Me.GroupBox3.Controls.Add(Me.rbtClasePrimera)
        Me.GroupBox3.Controls.Add(Me.rbtClaseSegunda)
        Me.GroupBox3.Location = New System.Drawing.Point(200, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(52, 57)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Clase"
        '
        'rbtClaseNinguna
        '
        Me.rbtClaseNinguna.AutoSize = True
        Me.rbtClaseNinguna.Checked = True
        Me.rbtClaseNinguna.Location = New System.Drawing.Point(28, 44)
        Me.rbtClaseNinguna.Name = "rbtClaseNinguna"
        Me.rbtClaseNinguna.Size = New System.Drawing.Size(33, 17)
        Me.rbtClaseNinguna.SyS.AutoTab = True
        Me.rbtClaseNinguna.TabIndex = 2
        Me.rbtClaseNinguna.TabStop = True
        Me.rbtClaseNinguna.Text = "N"
        Me.ToolTip1.SetToolTip(Me.rbtClaseNinguna, "Segunda Categoría")
        Me.rbtClaseNinguna.UseVisualStyleBackColor = True
        Me.rbtClaseNinguna.Visible = False
        '
        'rbtClasePrimera
        '
        Me.rbtClasePrimera.AutoSize = True
        Me.rbtClasePrimera.Location = New System.Drawing.Point(10, 13)
        Me.rbtClasePrimera.Name = "rbtClasePrimera"
        Me.rbtClasePrimera.Size = New System.Drawing.Size(32, 17)
        Me.rbtClasePrimera.SyS.AutoTab = True
        Me.rbtClasePrimera.TabIndex = 0
        Me.rbtClasePrimera.Text = "P"
        Me.ToolTip1.SetToolTip(Me.rbtClasePrimera, "Primera Categoría")
        Me.rbtClasePrimera.UseVisualStyleBackColor = True
        '
        'rbtClaseSegunda
        '
        Me.rbtClaseSegunda.AutoSize = True
        Me.rbtClaseSegunda.Location = New System.Drawing.Point(10, 33)
        Me.rbtClaseSegunda.Name = "rbtClaseSegunda"
        Me.rbtClaseSegunda.Size = New System.Drawing.Size(32, 17)
        Me.rbtClaseSegunda.SyS.AutoTab = True
        Me.rbtClaseSegunda.TabIndex = 1
        Me.rbtClaseSegunda.Text = "S"
        Me.ToolTip1.SetToolTip(Me.rbtClaseSegunda, "Segunda Categoría")
        Me.rbtClaseSegunda.UseVisualStyleBackColor = True
        '
        'txtDistritoLibretaMilitar
        '
        Me.txtDistritoLibretaMilitar.BackColor = System.Drawing.SystemColors.Window
        Me.txtDistritoLibretaMilitar.Location = New System.Drawing.Point(70, 48)
        Me.txtDistritoLibretaMilitar.MaxLength = 4
        Me.txtDistritoLibretaMilitar.Name = "txtDistritoLibretaMilitar"
        Me.txtDistritoLibretaMilitar.Size = New System.Drawing.Size(123, 20)
        Me.txtDistritoLibretaMilitar.SyS.AllowNullValue = True
        Me.txtDistritoLibretaMilitar.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDistritoLibretaMilitar.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDistritoLibretaMilitar.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Int64
        Me.txtDistritoLibretaMilitar.SyS.FormatText = Nothing
        Me.txtDistritoLibretaMilitar.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtDistritoLibretaMilitar.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtDistritoLibretaMilitar.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(9, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Dis. militar:"
        '
        'txtNumeroLibretaMilitar
        '
        Me.txtNumeroLibretaMilitar.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumeroLibretaMilitar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumeroLibretaMilitar.Location = New System.Drawing.Point(70, 22)
        Me.txtNumeroLibretaMilitar.MaxLength = 15
        Me.txtNumeroLibretaMilitar.Name = "txtNumeroLibretaMilitar"
        Me.txtNumeroLibretaMilitar.Size = New System.Drawing.Size(123, 20)
        Me.txtNumeroLibretaMilitar.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtNumeroLibretaMilitar.SyS.AllowNullValue = True
        Me.txtNumeroLibretaMilitar.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroLibretaMilitar.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroLibretaMilitar.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Int64
        Me.txtNumeroLibretaMilitar.SyS.FormatText = Nothing
        Me.txtNumeroLibretaMilitar.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtNumeroLibretaMilitar.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtNumeroLibretaMilitar.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Nº libreta:"
        '
        'cboPaisNacionalidad
        '
        Me.cboPaisNacionalidad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPaisNacionalidad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPaisNacionalidad.DropDownWidth = 230
        Me.cboPaisNacionalidad.FormattingEnabled = True
        Me.cboPaisNacionalidad.Location = New System.Drawing.Point(608, 172)
        Me.cboPaisNacionalidad.Name = "cboPaisNacionalidad"
        Me.cboPaisNacionalidad.Size = New System.Drawing.Size(160, 21)
        Me.cboPaisNacionalidad.SyS.AllowNullValue = False
        Me.cboPaisNacionalidad.SyS.AutoTab = True
        Me.cboPaisNacionalidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPaisNacionalidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPaisNacionalidad.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(608, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Nacionalidad:"
        '
        'tbpProfesionEspecializada
        '
        Me.tbpProfesionEspecializada.Controls.Add(Me.btnCrearCargos)
        Me.tbpProfesionEspecializada.Controls.Add(Me.lblEspecialidadAsignadas)
        Me.tbpProfesionEspecializada.Controls.Add(Me.btnAsignarEspecialidad)
        Me.tbpProfesionEspecializada.Controls.Add(Me.btnAsignarProfesion)
        Me.tbpProfesionEspecializada.Controls.Add(Me.txtCodigoEspecialidad)
        Me.tbpProfesionEspecializada.Controls.Add(Me.txtCodigoProfesion)
        Me.tbpProfesionEspecializada.Controls.Add(Me.Label80)
        Me.tbpProfesionEspecializada.Controls.Add(Me.txtNombreEspecialidad)
        Me.tbpProfesionEspecializada.Controls.Add(Me.txtNombreProfesion)
        Me.tbpProfesionEspecializada.Controls.Add(Me.Label66)
        Me.tbpProfesionEspecializada.Controls.Add(Me.lblProfesionAsignadas)
        Me.tbpProfesionEspecializada.Controls.Add(Me.Label65)
        Me.tbpProfesionEspecializada.Controls.Add(Me.dgvEspecialidad)
        Me.tbpProfesionEspecializada.Controls.Add(Me.dgvProfesion)
        Me.tbpProfesionEspecializada.Controls.Add(Me.Label79)
        Me.tbpProfesionEspecializada.Location = New System.Drawing.Point(4, 40)
        Me.tbpProfesionEspecializada.Name = "tbpProfesionEspecializada"
        Me.tbpProfesionEspecializada.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpProfesionEspecializada.Size = New System.Drawing.Size(775, 552)
        Me.tbpProfesionEspecializada.TabIndex = 5
        Me.tbpProfesionEspecializada.Text = "Profesión/Especialidad"
        Me.tbpProfesionEspecializada.UseVisualStyleBackColor = True
        '
        'lblEspecialidadAsignadas
        '
        Me.lblEspecialidadAsignadas.AutoSize = True
        Me.lblEspecialidadAsignadas.BackColor = System.Drawing.Color.Transparent
        Me.lblEspecialidadAsignadas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEspecialidadAsignadas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEspecialidadAsignadas.Location = New System.Drawing.Point(8, 468)
        Me.lblEspecialidadAsignadas.Name = "lblEspecialidadAsignadas"
        Me.lblEspecialidadAsignadas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEspecialidadAsignadas.Size = New System.Drawing.Size(90, 13)
        Me.lblEspecialidadAsignadas.TabIndex = 12
        Me.lblEspecialidadAsignadas.Text = "Total asisgnadas:"
        '
        'btnAsignarEspecialidad
        '
        Me.btnAsignarEspecialidad.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAsignarEspecialidad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAsignarEspecialidad.Location = New System.Drawing.Point(342, 512)
        Me.btnAsignarEspecialidad.Name = "btnAsignarEspecialidad"
        Me.btnAsignarEspecialidad.Size = New System.Drawing.Size(90, 28)
        Me.btnAsignarEspecialidad.TabIndex = 11
        Me.btnAsignarEspecialidad.Text = "Asigna&r"
        Me.btnAsignarEspecialidad.UseVisualStyleBackColor = True
        '
        'btnAsignarProfesion
        '
        Me.btnAsignarProfesion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAsignarProfesion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAsignarProfesion.Location = New System.Drawing.Point(342, 240)
        Me.btnAsignarProfesion.Name = "btnAsignarProfesion"
        Me.btnAsignarProfesion.Size = New System.Drawing.Size(90, 28)
        Me.btnAsignarProfesion.TabIndex = 5
        Me.btnAsignarProfesion.Text = "Asigna&r"
        Me.ToolTip1.SetToolTip(Me.btnAsignarProfesion, "Asignar a la grilla de datos")
        Me.btnAsignarProfesion.UseVisualStyleBackColor = True
        '
        'txtCodigoEspecialidad
        '
        Me.txtCodigoEspecialidad.BackColor = System.Drawing.Color.Transparent
        Me.txtCodigoEspecialidad.Lines = New String(-1) {}
        Me.txtCodigoEspecialidad.Location = New System.Drawing.Point(160, 488)
        Me.txtCodigoEspecialidad.Name = "txtCodigoEspecialidad"
        Me.txtCodigoEspecialidad.SelectedText = ""
        Me.txtCodigoEspecialidad.SelectionLength = 0
        Me.txtCodigoEspecialidad.SelectionStart = 0
        Me.txtCodigoEspecialidad.Size = New System.Drawing.Size(100, 20)
        Propiedades1.BackColorGotFocus = System.Drawing.SystemColors.Info
        Propiedades1.BackColorLostFocus = System.Drawing.SystemColors.Window
        Propiedades1.FormatText = Nothing
        Propiedades1.MaxValue = 0R
        Propiedades1.MinValue = 0R
        Me.txtCodigoEspecialidad.SyS = Propiedades1
        Me.txtCodigoEspecialidad.TabIndex = 9
        '
        'txtCodigoProfesion
        '
        Me.txtCodigoProfesion.BackColor = System.Drawing.Color.Transparent
        Me.txtCodigoProfesion.Lines = New String(-1) {}
        Me.txtCodigoProfesion.Location = New System.Drawing.Point(160, 216)
        Me.txtCodigoProfesion.Name = "txtCodigoProfesion"
        Me.txtCodigoProfesion.SelectedText = ""
        Me.txtCodigoProfesion.SelectionLength = 0
        Me.txtCodigoProfesion.SelectionStart = 0
        Me.txtCodigoProfesion.Size = New System.Drawing.Size(100, 20)
        Propiedades2.BackColorGotFocus = System.Drawing.SystemColors.Info
        Propiedades2.BackColorLostFocus = System.Drawing.SystemColors.Window
        Propiedades2.FormatText = Nothing
        Propiedades2.MaxValue = 0R
        Propiedades2.MinValue = 0R
        Me.txtCodigoProfesion.SyS = Propiedades2
        Me.txtCodigoProfesion.TabIndex = 3
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(8, 284)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(758, 17)
        Me.Label80.TabIndex = 6
        Me.Label80.Text = "ESPECIALIDAD"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNombreEspecialidad
        '
        Me.txtNombreEspecialidad.AcceptsReturn = True
        Me.txtNombreEspecialidad.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreEspecialidad.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombreEspecialidad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNombreEspecialidad.Location = New System.Drawing.Point(265, 488)
        Me.txtNombreEspecialidad.Name = "txtNombreEspecialidad"
        Me.txtNombreEspecialidad.ReadOnly = True
        Me.txtNombreEspecialidad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombreEspecialidad.Size = New System.Drawing.Size(436, 20)
        Me.txtNombreEspecialidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtNombreEspecialidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtNombreEspecialidad.SyS.FormatText = Nothing
        Me.txtNombreEspecialidad.SyS.MaxValue = 0R
        Me.txtNombreEspecialidad.SyS.MinValue = 0R
        Me.txtNombreEspecialidad.TabIndex = 10
        Me.txtNombreEspecialidad.TabStop = False
        '
        'txtNombreProfesion
        '
        Me.txtNombreProfesion.AcceptsReturn = True
        Me.txtNombreProfesion.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreProfesion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombreProfesion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNombreProfesion.Location = New System.Drawing.Point(265, 216)
        Me.txtNombreProfesion.Name = "txtNombreProfesion"
        Me.txtNombreProfesion.ReadOnly = True
        Me.txtNombreProfesion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombreProfesion.Size = New System.Drawing.Size(436, 20)
        Me.txtNombreProfesion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtNombreProfesion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtNombreProfesion.SyS.FormatText = Nothing
        Me.txtNombreProfesion.SyS.MaxValue = 0R
        Me.txtNombreProfesion.SyS.MinValue = 0R
        Me.txtNombreProfesion.TabIndex = 4
        Me.txtNombreProfesion.TabStop = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(160, 472)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label66.Size = New System.Drawing.Size(70, 13)
        Me.Label66.TabIndex = 8
        Me.Label66.Text = "Especialidad:"
        '
        'lblProfesionAsignadas
        '
        Me.lblProfesionAsignadas.AutoSize = True
        Me.lblProfesionAsignadas.BackColor = System.Drawing.Color.Transparent
        Me.lblProfesionAsignadas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfesionAsignadas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProfesionAsignadas.Location = New System.Drawing.Point(8, 196)
        Me.lblProfesionAsignadas.Name = "lblProfesionAsignadas"
        Me.lblProfesionAsignadas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfesionAsignadas.Size = New System.Drawing.Size(90, 13)
        Me.lblProfesionAsignadas.TabIndex = 2
        Me.lblProfesionAsignadas.Text = "Total asisgnadas:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(160, 200)
        Me.Label65.Name = "Label65"
        Me.Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label65.Size = New System.Drawing.Size(147, 13)
        Me.Label65.TabIndex = 2
        Me.Label65.Text = "Profesión, ocupación u oficio:"
        '
        'dgvEspecialidad
        '
        Me.dgvEspecialidad.AllowUserToAddRows = False
        Me.dgvEspecialidad.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvEspecialidad.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEspecialidad.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEspecialidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_especialidad, Me.cod_especialidad, Me.nom_especialidad})
        Me.dgvEspecialidad.Location = New System.Drawing.Point(8, 308)
        Me.dgvEspecialidad.Name = "dgvEspecialidad"
        Me.dgvEspecialidad.ReadOnly = True
        Me.dgvEspecialidad.RowHeadersWidth = 24
        Me.dgvEspecialidad.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvEspecialidad.RowTemplate.Height = 18
        Me.dgvEspecialidad.Size = New System.Drawing.Size(758, 156)
        Me.dgvEspecialidad.TabIndex = 7
        Me.dgvEspecialidad.TabStop = False
        '
        'ide_especialidad
        '
        Me.ide_especialidad.HeaderText = "Ide Especialidad"
        Me.ide_especialidad.Name = "ide_especialidad"
        Me.ide_especialidad.ReadOnly = True
        Me.ide_especialidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_especialidad.Visible = False
        '
        'cod_especialidad
        '
        Me.cod_especialidad.HeaderText = "Código"
        Me.cod_especialidad.Name = "cod_especialidad"
        Me.cod_especialidad.ReadOnly = True
        Me.cod_especialidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_especialidad.Width = 80
        '
        'nom_especialidad
        '
        Me.nom_especialidad.HeaderText = "Especialidad"
        Me.nom_especialidad.Name = "nom_especialidad"
        Me.nom_especialidad.ReadOnly = True
        Me.nom_especialidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_especialidad.Width = 635
        '
        'dgvProfesion
        '
        Me.dgvProfesion.AllowUserToAddRows = False
        Me.dgvProfesion.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvProfesion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvProfesion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvProfesion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_profesion, Me.cod_profesion, Me.nom_profesion})
        Me.dgvProfesion.Location = New System.Drawing.Point(8, 36)
        Me.dgvProfesion.Name = "dgvProfesion"
        Me.dgvProfesion.ReadOnly = True
        Me.dgvProfesion.RowHeadersWidth = 24
        Me.dgvProfesion.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvProfesion.RowTemplate.Height = 18
        Me.dgvProfesion.Size = New System.Drawing.Size(758, 156)
        Me.dgvProfesion.TabIndex = 1
        Me.dgvProfesion.TabStop = False
        '
        'ide_profesion
        '
        Me.ide_profesion.HeaderText = "Ide Profesión"
        Me.ide_profesion.Name = "ide_profesion"
        Me.ide_profesion.ReadOnly = True
        Me.ide_profesion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_profesion.Visible = False
        '
        'cod_profesion
        '
        Me.cod_profesion.HeaderText = "Código"
        Me.cod_profesion.Name = "cod_profesion"
        Me.cod_profesion.ReadOnly = True
        Me.cod_profesion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_profesion.Width = 80
        '
        'nom_profesion
        '
        Me.nom_profesion.HeaderText = "Profesión, ocupación u oficio"
        Me.nom_profesion.Name = "nom_profesion"
        Me.nom_profesion.ReadOnly = True
        Me.nom_profesion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_profesion.Width = 635
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(8, 12)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(758, 17)
        Me.Label79.TabIndex = 0
        Me.Label79.Text = "PROFESIÓN"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbpInformacionAcademica
        '
        Me.tbpInformacionAcademica.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.tbpInformacionAcademica.Controls.Add(Me.lblEducacionAsignadas)
        Me.tbpInformacionAcademica.Controls.Add(Me.lblIdiomaAsignadas)
        Me.tbpInformacionAcademica.Controls.Add(Me.Label31)
        Me.tbpInformacionAcademica.Controls.Add(Me.dgvEducacionSuperior)
        Me.tbpInformacionAcademica.Controls.Add(Me.Label19)
        Me.tbpInformacionAcademica.Controls.Add(Me.Label30)
        Me.tbpInformacionAcademica.Controls.Add(Me.Label29)
        Me.tbpInformacionAcademica.Controls.Add(Me.GroupBox6)
        Me.tbpInformacionAcademica.Controls.Add(Me.Label26)
        Me.tbpInformacionAcademica.Controls.Add(Me.dgvIdioma)
        Me.tbpInformacionAcademica.Controls.Add(Me.txtTituloEducacionBasica)
        Me.tbpInformacionAcademica.Controls.Add(Me.Label25)
        Me.tbpInformacionAcademica.Controls.Add(Me.cboNivelEducacionBasica)
        Me.tbpInformacionAcademica.Controls.Add(Me.Label24)
        Me.tbpInformacionAcademica.Location = New System.Drawing.Point(4, 40)
        Me.tbpInformacionAcademica.Name = "tbpInformacionAcademica"
        Me.tbpInformacionAcademica.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpInformacionAcademica.Size = New System.Drawing.Size(775, 552)
        Me.tbpInformacionAcademica.TabIndex = 1
        Me.tbpInformacionAcademica.Text = "Información académica"
        '
        'lblEducacionAsignadas
        '
        Me.lblEducacionAsignadas.AutoSize = True
        Me.lblEducacionAsignadas.BackColor = System.Drawing.Color.Transparent
        Me.lblEducacionAsignadas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEducacionAsignadas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEducacionAsignadas.Location = New System.Drawing.Point(8, 344)
        Me.lblEducacionAsignadas.Name = "lblEducacionAsignadas"
        Me.lblEducacionAsignadas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEducacionAsignadas.Size = New System.Drawing.Size(90, 13)
        Me.lblEducacionAsignadas.TabIndex = 13
        Me.lblEducacionAsignadas.Text = "Total asisgnados:"
        '
        'lblIdiomaAsignadas
        '
        Me.lblIdiomaAsignadas.AutoSize = True
        Me.lblIdiomaAsignadas.BackColor = System.Drawing.Color.Transparent
        Me.lblIdiomaAsignadas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIdiomaAsignadas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIdiomaAsignadas.Location = New System.Drawing.Point(8, 532)
        Me.lblIdiomaAsignadas.Name = "lblIdiomaAsignadas"
        Me.lblIdiomaAsignadas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIdiomaAsignadas.Size = New System.Drawing.Size(90, 13)
        Me.lblIdiomaAsignadas.TabIndex = 13
        Me.lblIdiomaAsignadas.Text = "Total asisgnados:"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(8, 33)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(712, 17)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Seleccione el último grado aprobado. Los grados 1° a 6° de bachillerato equivalen" &
    " a los grados 6° a 11 ° de educación básica secundaria y media."
        '
        'dgvEducacionSuperior
        '
        Me.dgvEducacionSuperior.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvEducacionSuperior.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvEducacionSuperior.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEducacionSuperior.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.modalidad_academica, Me.semestre_aprobo, Me.intensidad_horas, Me.graduado, Me.titulo_obtenido, Me.mes_termina, Me.anno_termina, Me.tarjeta_profesional, Me.instituto})
        Me.dgvEducacionSuperior.Location = New System.Drawing.Point(8, 181)
        Me.dgvEducacionSuperior.Name = "dgvEducacionSuperior"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEducacionSuperior.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvEducacionSuperior.RowHeadersWidth = 24
        Me.dgvEducacionSuperior.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvEducacionSuperior.RowTemplate.Height = 18
        Me.dgvEducacionSuperior.Size = New System.Drawing.Size(760, 159)
        Me.dgvEducacionSuperior.TabIndex = 9
        '
        'modalidad_academica
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.modalidad_academica.DefaultCellStyle = DataGridViewCellStyle5
        Me.modalidad_academica.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.modalidad_academica.HeaderText = "Modalidad"
        Me.modalidad_academica.Items.AddRange(New Object() {"TC", "TL", "TE", "UN", "ES", "MG", "DOC"})
        Me.modalidad_academica.Name = "modalidad_academica"
        Me.modalidad_academica.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.modalidad_academica.Width = 60
        '
        'semestre_aprobo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.semestre_aprobo.DefaultCellStyle = DataGridViewCellStyle6
        Me.semestre_aprobo.HeaderText = "Semestres aprobados"
        Me.semestre_aprobo.MaxInputLength = 2
        Me.semestre_aprobo.Name = "semestre_aprobo"
        Me.semestre_aprobo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.semestre_aprobo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.semestre_aprobo.Width = 62
        '
        'intensidad_horas
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.intensidad_horas.DefaultCellStyle = DataGridViewCellStyle7
        Me.intensidad_horas.HeaderText = "Horas"
        Me.intensidad_horas.MaxInputLength = 7
        Me.intensidad_horas.Name = "intensidad_horas"
        Me.intensidad_horas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.intensidad_horas.Width = 39
        '
        'graduado
        '
        Me.graduado.HeaderText = "Graduado"
        Me.graduado.Name = "graduado"
        Me.graduado.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.graduado.Width = 56
        '
        'titulo_obtenido
        '
        Me.titulo_obtenido.HeaderText = "Nombre de los estudios o título obtenido"
        Me.titulo_obtenido.MaxInputLength = 200
        Me.titulo_obtenido.Name = "titulo_obtenido"
        Me.titulo_obtenido.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.titulo_obtenido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.titulo_obtenido.Width = 175
        '
        'mes_termina
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.mes_termina.DefaultCellStyle = DataGridViewCellStyle8
        Me.mes_termina.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.mes_termina.HeaderText = "Mes termina"
        Me.mes_termina.MaxDropDownItems = 12
        Me.mes_termina.Name = "mes_termina"
        Me.mes_termina.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.mes_termina.Width = 60
        '
        'anno_termina
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.anno_termina.DefaultCellStyle = DataGridViewCellStyle9
        Me.anno_termina.HeaderText = "Año termina"
        Me.anno_termina.MaxInputLength = 4
        Me.anno_termina.Name = "anno_termina"
        Me.anno_termina.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.anno_termina.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.anno_termina.Width = 45
        '
        'tarjeta_profesional
        '
        Me.tarjeta_profesional.HeaderText = "Nº tarjeta profesional"
        Me.tarjeta_profesional.MaxInputLength = 20
        Me.tarjeta_profesional.Name = "tarjeta_profesional"
        Me.tarjeta_profesional.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tarjeta_profesional.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'instituto
        '
        Me.instituto.HeaderText = "Instituto"
        Me.instituto.MaxInputLength = 100
        Me.instituto.Name = "instituto"
        Me.instituto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.instituto.Width = 115
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 371)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(760, 18)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "ESPECIFIQUE LOS IDIOMAS DIFERENTES AL ESPAÑOL QUE: HABLA, LEE, ESCRIBE DE FORMA, R" &
    "EGULAR (R), BIEN (B) O MUY BIEN (MB)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(8, 124)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(760, 52)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = resources.GetString("Label30.Text")
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(8, 104)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(760, 18)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "EDUCACIÓN SUPERIOR (PREGRADO Y POSTGRADO)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.Label28)
        Me.GroupBox6.Controls.Add(Me.txtMesGradoEducacionBasica)
        Me.GroupBox6.Controls.Add(Me.txtAñoGradoEducacionBasica)
        Me.GroupBox6.Location = New System.Drawing.Point(600, 52)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(168, 47)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Fecha grado"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(13, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(30, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Mes:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(90, 22)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(29, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Año:"
        '
        'txtMesGradoEducacionBasica
        '
        Me.txtMesGradoEducacionBasica.BackColor = System.Drawing.SystemColors.Window
        Me.txtMesGradoEducacionBasica.Location = New System.Drawing.Point(48, 19)
        Me.txtMesGradoEducacionBasica.MaxLength = 2
        Me.txtMesGradoEducacionBasica.Name = "txtMesGradoEducacionBasica"
        Me.txtMesGradoEducacionBasica.Size = New System.Drawing.Size(30, 20)
        Me.txtMesGradoEducacionBasica.SyS.AllowNullValue = True
        Me.txtMesGradoEducacionBasica.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtMesGradoEducacionBasica.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtMesGradoEducacionBasica.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Int64
        Me.txtMesGradoEducacionBasica.SyS.FormatText = Nothing
        Me.txtMesGradoEducacionBasica.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtMesGradoEducacionBasica.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtMesGradoEducacionBasica.SyS.PadLeft = "0"
        Me.txtMesGradoEducacionBasica.SyS.TotalWidthLeft = 2
        Me.txtMesGradoEducacionBasica.TabIndex = 1
        Me.txtMesGradoEducacionBasica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAñoGradoEducacionBasica
        '
        Me.txtAñoGradoEducacionBasica.BackColor = System.Drawing.SystemColors.Window
        Me.txtAñoGradoEducacionBasica.Location = New System.Drawing.Point(122, 19)
        Me.txtAñoGradoEducacionBasica.MaxLength = 4
        Me.txtAñoGradoEducacionBasica.Name = "txtAñoGradoEducacionBasica"
        Me.txtAñoGradoEducacionBasica.Size = New System.Drawing.Size(30, 20)
        Me.txtAñoGradoEducacionBasica.SyS.AllowNullValue = True
        Me.txtAñoGradoEducacionBasica.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAñoGradoEducacionBasica.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAñoGradoEducacionBasica.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Int64
        Me.txtAñoGradoEducacionBasica.SyS.FormatText = Nothing
        Me.txtAñoGradoEducacionBasica.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtAñoGradoEducacionBasica.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtAñoGradoEducacionBasica.TabIndex = 3
        Me.txtAñoGradoEducacionBasica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(128, 56)
    End Sub

End Class
