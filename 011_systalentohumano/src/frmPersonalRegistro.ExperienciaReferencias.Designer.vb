Partial Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

    <DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersonalRegistro))
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnInsertaHttp.UseVisualStyleBackColor = True
        Me.btnAsignarFilaExperiencia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAsignarFilaExperiencia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAsignarFilaExperiencia.Location = New System.Drawing.Point(293, 440)
        Me.btnAsignarFilaExperiencia.Name = "btnAsignarFilaExperiencia"
        Me.btnAsignarFilaExperiencia.Size = New System.Drawing.Size(90, 28)
        Me.btnAsignarFilaExperiencia.TabIndex = 43
        Me.btnAsignarFilaExperiencia.Text = "Asigna&r"
        Me.ToolTip1.SetToolTip(Me.btnAsignarFilaExperiencia, "Asignar a la grilla de datos")
        Me.btnAsignarFilaExperiencia.UseVisualStyleBackColor = True
        '
        'dgvExperienciaLaboral
        '
        Me.dgvExperienciaLaboral.AllowUserToAddRows = False
        Me.dgvExperienciaLaboral.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        Me.dgvExperienciaLaboral.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvExperienciaLaboral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvExperienciaLaboral.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nom_empresa, Me.tipo_empresa, Me.horario, Me.causa_retiro, Me.fec_ingreso, Me.fec_retiro, Me.esactual, Me.años, Me.meses, Me.ide_pais, Me.nom_pais, Me.cod_dep, Me.nom_dep, Me.ide_mun, Me.nom_mun, Me.email_empresa, Me.pag_web, Me.tel_empresa, Me.dir_empresa, Me.cod_cargo, Me.nom_cargo, Me.tipo_contrato, Me.modalidad_contrato, Me.cod_centro_costo, Me.nom_centro_costo, Me.descripcion_labor})
        Me.dgvExperienciaLaboral.Location = New System.Drawing.Point(8, 36)
        Me.dgvExperienciaLaboral.Name = "dgvExperienciaLaboral"
        Me.dgvExperienciaLaboral.ReadOnly = True
        Me.dgvExperienciaLaboral.RowHeadersWidth = 24
        Me.dgvExperienciaLaboral.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvExperienciaLaboral.RowTemplate.Height = 18
        Me.dgvExperienciaLaboral.Size = New System.Drawing.Size(760, 140)
        Me.dgvExperienciaLaboral.TabIndex = 1
        Me.dgvExperienciaLaboral.TabStop = False
        '
        'nom_empresa
        '
        Me.nom_empresa.HeaderText = "Nombre empresa"
        Me.nom_empresa.Name = "nom_empresa"
        Me.nom_empresa.ReadOnly = True
        Me.nom_empresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tipo_empresa
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.tipo_empresa.DefaultCellStyle = DataGridViewCellStyle13
        Me.tipo_empresa.HeaderText = "Tipo"
        Me.tipo_empresa.Name = "tipo_empresa"
        Me.tipo_empresa.ReadOnly = True
        Me.tipo_empresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tipo_empresa.Width = 40
        '
        'horario
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.horario.DefaultCellStyle = DataGridViewCellStyle14
        Me.horario.HeaderText = "Horario"
        Me.horario.Name = "horario"
        Me.horario.ReadOnly = True
        Me.horario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.horario.Width = 65
        '
        'causa_retiro
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.causa_retiro.DefaultCellStyle = DataGridViewCellStyle15
        Me.causa_retiro.HeaderText = "Causa Retiro"
        Me.causa_retiro.Name = "causa_retiro"
        Me.causa_retiro.ReadOnly = True
        Me.causa_retiro.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.causa_retiro.Width = 75
        '
        'fec_ingreso
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Format = "d"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.fec_ingreso.DefaultCellStyle = DataGridViewCellStyle16
        Me.fec_ingreso.HeaderText = "Ingreso"
        Me.fec_ingreso.Name = "fec_ingreso"
        Me.fec_ingreso.ReadOnly = True
        Me.fec_ingreso.Width = 70
        '
        'fec_retiro
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Format = "d"
        Me.fec_retiro.DefaultCellStyle = DataGridViewCellStyle17
        Me.fec_retiro.HeaderText = "Retiro"
        Me.fec_retiro.Name = "fec_retiro"
        Me.fec_retiro.ReadOnly = True
        Me.fec_retiro.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.fec_retiro.Width = 70
        '
        'esactual
        '
        Me.esactual.HeaderText = "Vigente"
        Me.esactual.Name = "esactual"
        Me.esactual.ReadOnly = True
        Me.esactual.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.esactual.Width = 50
        '
        'años
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle18.Format = "N0"
        DataGridViewCellStyle18.NullValue = "0"
        Me.años.DefaultCellStyle = DataGridViewCellStyle18
        Me.años.HeaderText = "Exp. años"
        Me.años.Name = "años"
        Me.años.ReadOnly = True
        Me.años.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.años.Width = 70
        '
        'meses
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle19.Format = "N0"
        DataGridViewCellStyle19.NullValue = "0"
        Me.meses.DefaultCellStyle = DataGridViewCellStyle19
        Me.meses.HeaderText = "Exp. meses"
        Me.meses.Name = "meses"
        Me.meses.ReadOnly = True
        Me.meses.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.meses.Width = 70
        '
        'ide_pais
        '
        Me.ide_pais.HeaderText = "IDE Pais"
        Me.ide_pais.Name = "ide_pais"
        Me.ide_pais.ReadOnly = True
        Me.ide_pais.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_pais.Visible = False
        '
        'nom_pais
        '
        Me.nom_pais.HeaderText = "País"
        Me.nom_pais.Name = "nom_pais"
        Me.nom_pais.ReadOnly = True
        Me.nom_pais.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cod_dep
        '
        Me.cod_dep.HeaderText = "Codigo Departamento"
        Me.cod_dep.Name = "cod_dep"
        Me.cod_dep.ReadOnly = True
        Me.cod_dep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_dep.Visible = False
        '
        'nom_dep
        '
        Me.nom_dep.HeaderText = "Departamento"
        Me.nom_dep.Name = "nom_dep"
        Me.nom_dep.ReadOnly = True
        Me.nom_dep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ide_mun
        '
        Me.ide_mun.HeaderText = "IDE Municipio"
        Me.ide_mun.Name = "ide_mun"
        Me.ide_mun.ReadOnly = True
        Me.ide_mun.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_mun.Visible = False
        '
        'nom_mun
        '
        Me.nom_mun.HeaderText = "Municipio"
        Me.nom_mun.Name = "nom_mun"
        Me.nom_mun.ReadOnly = True
        Me.nom_mun.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'email_empresa
        '
        Me.email_empresa.HeaderText = "E-Mail"
        Me.email_empresa.Name = "email_empresa"
        Me.email_empresa.ReadOnly = True
        Me.email_empresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'pag_web
        '
        Me.pag_web.HeaderText = "Pág. Web"
        Me.pag_web.Name = "pag_web"
        Me.pag_web.ReadOnly = True
        Me.pag_web.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pag_web.Width = 120
        '
        'tel_empresa
        '
        Me.tel_empresa.HeaderText = "Teléfono"
        Me.tel_empresa.Name = "tel_empresa"
        Me.tel_empresa.ReadOnly = True
        Me.tel_empresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dir_empresa
        '
        Me.dir_empresa.HeaderText = "Dirección"
        Me.dir_empresa.Name = "dir_empresa"
        Me.dir_empresa.ReadOnly = True
        Me.dir_empresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cod_cargo
        '
        Me.cod_cargo.HeaderText = "Cod cargo"
        Me.cod_cargo.Name = "cod_cargo"
        Me.cod_cargo.ReadOnly = True
        Me.cod_cargo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_cargo.Visible = False
        '
        'nom_cargo
        '
        Me.nom_cargo.HeaderText = "Cargo"
        Me.nom_cargo.Name = "nom_cargo"
        Me.nom_cargo.ReadOnly = True
        Me.nom_cargo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tipo_contrato
        '
        Me.tipo_contrato.HeaderText = "Tipo Contrato"
        Me.tipo_contrato.Name = "tipo_contrato"
        Me.tipo_contrato.ReadOnly = True
        Me.tipo_contrato.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tipo_contrato.Width = 120
        '
        'modalidad_contrato
        '
        Me.modalidad_contrato.HeaderText = "Modalidad Contrato"
        Me.modalidad_contrato.Name = "modalidad_contrato"
        Me.modalidad_contrato.ReadOnly = True
        Me.modalidad_contrato.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.modalidad_contrato.Width = 120
        '
        'cod_centro_costo
        '
        Me.cod_centro_costo.HeaderText = "Cod dependencia"
        Me.cod_centro_costo.Name = "cod_centro_costo"
        Me.cod_centro_costo.ReadOnly = True
        Me.cod_centro_costo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_centro_costo.Visible = False
        '
        'nom_centro_costo
        '
        Me.nom_centro_costo.HeaderText = "Centro Costo"
        Me.nom_centro_costo.Name = "nom_centro_costo"
        Me.nom_centro_costo.ReadOnly = True
        Me.nom_centro_costo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'descripcion_labor
        '
        Me.descripcion_labor.HeaderText = "Descripción labores desempeñada"
        Me.descripcion_labor.Name = "descripcion_labor"
        Me.descripcion_labor.ReadOnly = True
        Me.descripcion_labor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descripcion_labor.Width = 300
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(544, 360)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(169, 13)
        Me.Label64.TabIndex = 41
        Me.Label64.Text = "Breve Descripción de las Labores:"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(404, 320)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(113, 13)
        Me.Label63.TabIndex = 29
        Me.Label63.Text = "Página Web Empresa:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(8, 320)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(55, 13)
        Me.Label41.TabIndex = 27
        Me.Label41.Text = "Dirección:"
        '
        'txtDescripcionLaboresDesempeñadas
        '
        Me.txtDescripcionLaboresDesempeñadas.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescripcionLaboresDesempeñadas.Location = New System.Drawing.Point(544, 376)
        Me.txtDescripcionLaboresDesempeñadas.MaxLength = 500
        Me.txtDescripcionLaboresDesempeñadas.Multiline = True
        Me.txtDescripcionLaboresDesempeñadas.Name = "txtDescripcionLaboresDesempeñadas"
        Me.txtDescripcionLaboresDesempeñadas.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescripcionLaboresDesempeñadas.Size = New System.Drawing.Size(224, 60)
        Me.txtDescripcionLaboresDesempeñadas.SyS.AllowNullValue = True
        Me.txtDescripcionLaboresDesempeñadas.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDescripcionLaboresDesempeñadas.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDescripcionLaboresDesempeñadas.SyS.FormatText = Nothing
        Me.txtDescripcionLaboresDesempeñadas.SyS.MaxValue = 0.0R
        Me.txtDescripcionLaboresDesempeñadas.SyS.MinValue = 0.0R
        Me.txtDescripcionLaboresDesempeñadas.TabIndex = 42
        '
        'txtDireccionEmpresa
        '
        Me.txtDireccionEmpresa.BackColor = System.Drawing.SystemColors.Window
        Me.txtDireccionEmpresa.Location = New System.Drawing.Point(8, 336)
        Me.txtDireccionEmpresa.MaxLength = 100
        Me.txtDireccionEmpresa.Name = "txtDireccionEmpresa"
        Me.txtDireccionEmpresa.Size = New System.Drawing.Size(392, 20)
        Me.txtDireccionEmpresa.SyS.AllowNullValue = True
        Me.txtDireccionEmpresa.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDireccionEmpresa.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDireccionEmpresa.SyS.FormatText = Nothing
        Me.txtDireccionEmpresa.SyS.MaxValue = 0.0R
        Me.txtDireccionEmpresa.SyS.MinValue = 0.0R
        Me.txtDireccionEmpresa.TabIndex = 28
        '
        'lblContratoActual
        '
        Me.lblContratoActual.AutoSize = True
        Me.lblContratoActual.BackColor = System.Drawing.Color.Transparent
        Me.lblContratoActual.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContratoActual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContratoActual.Location = New System.Drawing.Point(8, 400)
        Me.lblContratoActual.Name = "lblContratoActual"
        Me.lblContratoActual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContratoActual.Size = New System.Drawing.Size(89, 13)
        Me.lblContratoActual.TabIndex = 34
        Me.lblContratoActual.Text = "Cargo o contrato:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(496, 280)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(66, 13)
        Me.Label40.TabIndex = 23
        Me.Label40.Text = "Fecha retiro:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(8, 280)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(52, 13)
        Me.Label39.TabIndex = 17
        Me.Label39.Text = "Teléfono:"
        '
        'txtTelefonoEmpresa
        '
        Me.txtTelefonoEmpresa.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelefonoEmpresa.Location = New System.Drawing.Point(8, 296)
        Me.txtTelefonoEmpresa.MaxLength = 23
        Me.txtTelefonoEmpresa.Name = "txtTelefonoEmpresa"
        Me.txtTelefonoEmpresa.Size = New System.Drawing.Size(192, 20)
        Me.txtTelefonoEmpresa.SyS.AdditionalChar = "-"
        Me.txtTelefonoEmpresa.SyS.AllowNullValue = True
        Me.txtTelefonoEmpresa.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTelefonoEmpresa.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTelefonoEmpresa.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Telefono
        Me.txtTelefonoEmpresa.SyS.FormatText = Nothing
        Me.txtTelefonoEmpresa.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTelefonoEmpresa.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTelefonoEmpresa.TabIndex = 18
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(204, 280)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(39, 13)
        Me.Label38.TabIndex = 19
        Me.Label38.Text = "E-Mail:"
        '
        'txtCorreoElectronicoEmpresa
        '
        Me.txtCorreoElectronicoEmpresa.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorreoElectronicoEmpresa.Location = New System.Drawing.Point(204, 296)
        Me.txtCorreoElectronicoEmpresa.MaxLength = 100
        Me.txtCorreoElectronicoEmpresa.Name = "txtCorreoElectronicoEmpresa"
        Me.txtCorreoElectronicoEmpresa.Size = New System.Drawing.Size(196, 20)
        Me.txtCorreoElectronicoEmpresa.SyS.AdditionalChar = "._-@ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtCorreoElectronicoEmpresa.SyS.AllowNullValue = True
        Me.txtCorreoElectronicoEmpresa.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCorreoElectronicoEmpresa.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCorreoElectronicoEmpresa.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Telefono
        Me.txtCorreoElectronicoEmpresa.SyS.FormatText = Nothing
        Me.txtCorreoElectronicoEmpresa.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCorreoElectronicoEmpresa.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCorreoElectronicoEmpresa.TabIndex = 20
        '
        'cboCiudadExperienciaLaboral
        '
        Me.cboCiudadExperienciaLaboral.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCiudadExperienciaLaboral.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCiudadExperienciaLaboral.DropDownWidth = 230
        Me.cboCiudadExperienciaLaboral.FormattingEnabled = True
        Me.cboCiudadExperienciaLaboral.Location = New System.Drawing.Point(404, 253)
        Me.cboCiudadExperienciaLaboral.Name = "cboCiudadExperienciaLaboral"
        Me.cboCiudadExperienciaLaboral.Size = New System.Drawing.Size(196, 21)
        Me.cboCiudadExperienciaLaboral.SyS.AllowNullValue = False
        Me.cboCiudadExperienciaLaboral.SyS.AutoTab = True
        Me.cboCiudadExperienciaLaboral.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboCiudadExperienciaLaboral.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboCiudadExperienciaLaboral.TabIndex = 15
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(404, 237)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(93, 13)
        Me.Label36.TabIndex = 14
        Me.Label36.Text = "Ciudad/Municipio:"
        '
        'cboDepartamentoExperienciaLaboral
        '
        Me.cboDepartamentoExperienciaLaboral.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDepartamentoExperienciaLaboral.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDepartamentoExperienciaLaboral.DropDownWidth = 230
        Me.cboDepartamentoExperienciaLaboral.FormattingEnabled = True
        Me.cboDepartamentoExperienciaLaboral.Location = New System.Drawing.Point(204, 253)
        Me.cboDepartamentoExperienciaLaboral.Name = "cboDepartamentoExperienciaLaboral"
        Me.cboDepartamentoExperienciaLaboral.Size = New System.Drawing.Size(196, 21)
        Me.cboDepartamentoExperienciaLaboral.SyS.AllowNullValue = False
        Me.cboDepartamentoExperienciaLaboral.SyS.AutoTab = True
        Me.cboDepartamentoExperienciaLaboral.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDepartamentoExperienciaLaboral.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDepartamentoExperienciaLaboral.TabIndex = 13
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(204, 237)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(77, 13)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "Departamento:"
        '
        'chkEmpleoActual
        '
        Me.chkEmpleoActual.AutoSize = True
        Me.chkEmpleoActual.Location = New System.Drawing.Point(628, 255)
        Me.chkEmpleoActual.Name = "chkEmpleoActual"
        Me.chkEmpleoActual.Size = New System.Drawing.Size(140, 17)
        Me.chkEmpleoActual.TabIndex = 16
        Me.chkEmpleoActual.Text = "Empleo actual o vigente"
        Me.chkEmpleoActual.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(404, 400)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label74.Size = New System.Drawing.Size(101, 13)
        Me.Label74.TabIndex = 39
        Me.Label74.Text = "Modalidad contrato:"
        '
        'lblFechaMostrar
        '
        Me.lblFechaMostrar.AutoSize = True
        Me.lblFechaMostrar.BackColor = System.Drawing.Color.Transparent
        Me.lblFechaMostrar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFechaMostrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFechaMostrar.Location = New System.Drawing.Point(404, 280)
        Me.lblFechaMostrar.Name = "lblFechaMostrar"
        Me.lblFechaMostrar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFechaMostrar.Size = New System.Drawing.Size(77, 13)
        Me.lblFechaMostrar.TabIndex = 21
        Me.lblFechaMostrar.Text = "Fecha ingreso:"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(404, 360)
        Me.Label73.Name = "Label73"
        Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label73.Size = New System.Drawing.Size(73, 13)
        Me.Label73.TabIndex = 37
        Me.Label73.Text = "Tipo contrato:"
        '
        'mskFechaRetiroEntidad
        '
        Me.mskFechaRetiroEntidad.Location = New System.Drawing.Point(496, 296)
        Me.mskFechaRetiroEntidad.Mask = "##/##/####"
        Me.mskFechaRetiroEntidad.Name = "mskFechaRetiroEntidad"
        Me.mskFechaRetiroEntidad.Size = New System.Drawing.Size(76, 20)
        Me.mskFechaRetiroEntidad.SyS.AllowNullValue = False
        Me.mskFechaRetiroEntidad.SyS.AutoSelect = True
        Me.mskFechaRetiroEntidad.SyS.AutoTab = True
        Me.mskFechaRetiroEntidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaRetiroEntidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaRetiroEntidad.SyS.MaxValue = ""
        Me.mskFechaRetiroEntidad.SyS.MinValue = ""
        Me.mskFechaRetiroEntidad.SyS.NullValue = ""
        Me.mskFechaRetiroEntidad.TabIndex = 24
        Me.mskFechaRetiroEntidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaRetiroEntidad.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(525, 196)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(71, 13)
        Me.Label45.TabIndex = 8
        Me.Label45.Text = "Causa Retiro:"
        '
        'mskFechaIngresoEntidad
        '
        Me.mskFechaIngresoEntidad.Location = New System.Drawing.Point(404, 296)
        Me.mskFechaIngresoEntidad.Mask = "##/##/####"
        Me.mskFechaIngresoEntidad.Name = "mskFechaIngresoEntidad"
        Me.mskFechaIngresoEntidad.Size = New System.Drawing.Size(76, 20)
        Me.mskFechaIngresoEntidad.SyS.AllowNullValue = False
        Me.mskFechaIngresoEntidad.SyS.AutoSelect = True
        Me.mskFechaIngresoEntidad.SyS.AutoTab = True
        Me.mskFechaIngresoEntidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaIngresoEntidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaIngresoEntidad.SyS.MaxValue = ""
        Me.mskFechaIngresoEntidad.SyS.MinValue = ""
        Me.mskFechaIngresoEntidad.SyS.NullValue = ""
        Me.mskFechaIngresoEntidad.TabIndex = 22
        Me.mskFechaIngresoEntidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaIngresoEntidad.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(404, 196)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(44, 13)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "Horario:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(104, 196)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(98, 13)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "Empresa o entidad:"
        '
        'txtEmpresaEntidad
        '
        Me.txtEmpresaEntidad.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmpresaEntidad.Location = New System.Drawing.Point(104, 212)
        Me.txtEmpresaEntidad.MaxLength = 100
        Me.txtEmpresaEntidad.Name = "txtEmpresaEntidad"
        Me.txtEmpresaEntidad.Size = New System.Drawing.Size(296, 20)
        Me.txtEmpresaEntidad.SyS.AllowNullValue = True
        Me.txtEmpresaEntidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtEmpresaEntidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtEmpresaEntidad.SyS.FormatText = Nothing
        Me.txtEmpresaEntidad.SyS.MaxValue = 0.0R
        Me.txtEmpresaEntidad.SyS.MinValue = 0.0R
        Me.txtEmpresaEntidad.TabIndex = 5
        '
        'cboPaisExperienciaLaboral
        '
        Me.cboPaisExperienciaLaboral.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPaisExperienciaLaboral.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPaisExperienciaLaboral.DropDownWidth = 230
        Me.cboPaisExperienciaLaboral.FormattingEnabled = True
        Me.cboPaisExperienciaLaboral.Location = New System.Drawing.Point(8, 253)
        Me.cboPaisExperienciaLaboral.Name = "cboPaisExperienciaLaboral"
        Me.cboPaisExperienciaLaboral.Size = New System.Drawing.Size(192, 21)
        Me.cboPaisExperienciaLaboral.SyS.AllowNullValue = False
        Me.cboPaisExperienciaLaboral.SyS.AutoTab = True
        Me.cboPaisExperienciaLaboral.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPaisExperienciaLaboral.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPaisExperienciaLaboral.TabIndex = 11
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(8, 237)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(32, 13)
        Me.Label33.TabIndex = 10
        Me.Label33.Text = "País:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(8, 360)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(139, 13)
        Me.Label34.TabIndex = 31
        Me.Label34.Text = "Dependencia/Centro costo:"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(8, 12)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(760, 18)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "LA  EXPERIENCIA LABORAL O PRESTACIÓN DE SERVICIOS VA EN ESTRICTO ORDEN CRONOLÓGICO" &
    " COMENZANDO POR EL ACTUAL"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbpReferenciasPersonalFamiliar
        '
        Me.tbpReferenciasPersonalFamiliar.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.lblReferenciaAsignadas)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.btnModificarFilaReferencia)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.Label69)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.cboTipoReferencia)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.btnAsignarFilaReferencia)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.dgvReferencias)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.Label71)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.txtCargoReferencia)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.Label75)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.txtTelefonoReferencia)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.Label76)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.txtCorreoElectronicoReferencia)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.cboCiudadReferencia)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.Label77)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.cboDepartamentoReferencia)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.Label78)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.Label82)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.txtNombresApellidosReferencia)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.cboPaisReferencia)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.Label83)
        Me.tbpReferenciasPersonalFamiliar.Controls.Add(Me.Label85)
        Me.tbpReferenciasPersonalFamiliar.Location = New System.Drawing.Point(4, 40)
        Me.tbpReferenciasPersonalFamiliar.Name = "tbpReferenciasPersonalFamiliar"
        Me.tbpReferenciasPersonalFamiliar.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpReferenciasPersonalFamiliar.Size = New System.Drawing.Size(775, 552)
        Me.tbpReferenciasPersonalFamiliar.TabIndex = 3
        Me.tbpReferenciasPersonalFamiliar.Text = "Referencias Laborales, Personales/Familiares y Comerciales"
        '
        'lblReferenciaAsignadas
        '
        Me.lblReferenciaAsignadas.AutoSize = True
        Me.lblReferenciaAsignadas.BackColor = System.Drawing.Color.Transparent
        Me.lblReferenciaAsignadas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReferenciaAsignadas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReferenciaAsignadas.Location = New System.Drawing.Point(8, 268)
        Me.lblReferenciaAsignadas.Name = "lblReferenciaAsignadas"
        Me.lblReferenciaAsignadas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReferenciaAsignadas.Size = New System.Drawing.Size(90, 13)
        Me.lblReferenciaAsignadas.TabIndex = 47
        Me.lblReferenciaAsignadas.Text = "Total asisgnadas:"
        '
        'btnModificarFilaReferencia
        '
        Me.btnModificarFilaReferencia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnModificarFilaReferencia.Enabled = False
        Me.btnModificarFilaReferencia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModificarFilaReferencia.Location = New System.Drawing.Point(391, 432)
        Me.btnModificarFilaReferencia.Name = "btnModificarFilaReferencia"
        Me.btnModificarFilaReferencia.Size = New System.Drawing.Size(90, 28)
        Me.btnModificarFilaReferencia.TabIndex = 19
        Me.btnModificarFilaReferencia.Text = "&Modificar"
        Me.ToolTip1.SetToolTip(Me.btnModificarFilaReferencia, "Modifica de la grilla el datos seleccionado")
        Me.btnModificarFilaReferencia.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(8, 292)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label69.Size = New System.Drawing.Size(81, 13)
        Me.Label69.TabIndex = 2
        Me.Label69.Text = "Tipo referencia:"
        '
        'cboTipoReferencia
        '
        Me.cboTipoReferencia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoReferencia.FormattingEnabled = True
        Me.cboTipoReferencia.Items.AddRange(New Object() {"Laboral", "Personal/Familiar", "Comercial"})
        Me.cboTipoReferencia.Location = New System.Drawing.Point(8, 308)
        Me.cboTipoReferencia.Name = "cboTipoReferencia"
        Me.cboTipoReferencia.Size = New System.Drawing.Size(92, 21)
        Me.cboTipoReferencia.SyS.AllowNullValue = False
        Me.cboTipoReferencia.SyS.AutoTab = True
        Me.cboTipoReferencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoReferencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoReferencia.TabIndex = 3
        '
        'btnAsignarFilaReferencia
        '
        Me.btnAsignarFilaReferencia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAsignarFilaReferencia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAsignarFilaReferencia.Location = New System.Drawing.Point(293, 432)
        Me.btnAsignarFilaReferencia.Name = "btnAsignarFilaReferencia"
        Me.btnAsignarFilaReferencia.Size = New System.Drawing.Size(90, 28)
        Me.btnAsignarFilaReferencia.TabIndex = 18
        Me.btnAsignarFilaReferencia.Text = "Asigna&r"
        Me.ToolTip1.SetToolTip(Me.btnAsignarFilaReferencia, "Asignar a la grilla de datos")
        Me.btnAsignarFilaReferencia.UseVisualStyleBackColor = True
        '
        'dgvReferencias
        '
        Me.dgvReferencias.AllowUserToAddRows = False
        Me.dgvReferencias.AllowUserToResizeRows = False
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        Me.dgvReferencias.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvReferencias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvReferencias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nombre_referencia, Me.tipo_referencia, Me.ide_pais_referencia, Me.nom_pais_referencia, Me.cod_dep_referencia, Me.nom_dep_referencia, Me.ide_mun_referencia, Me.nom_mun_referencia, Me.email_referencia, Me.tel_referencia, Me.car_referencia})
        Me.dgvReferencias.Location = New System.Drawing.Point(8, 36)
        Me.dgvReferencias.Name = "dgvReferencias"
        Me.dgvReferencias.ReadOnly = True
        Me.dgvReferencias.RowHeadersWidth = 24
        Me.dgvReferencias.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvReferencias.RowTemplate.Height = 18
        Me.dgvReferencias.Size = New System.Drawing.Size(760, 228)
        Me.dgvReferencias.TabIndex = 1
        Me.dgvReferencias.TabStop = False
        '
        'nombre_referencia
        '
        Me.nombre_referencia.HeaderText = "Nombres referencia"
        Me.nombre_referencia.Name = "nombre_referencia"
        Me.nombre_referencia.ReadOnly = True
        Me.nombre_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tipo_referencia
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.tipo_referencia.DefaultCellStyle = DataGridViewCellStyle21
        Me.tipo_referencia.HeaderText = "Tipo"
        Me.tipo_referencia.Name = "tipo_referencia"
        Me.tipo_referencia.ReadOnly = True
        Me.tipo_referencia.Width = 40
        '
        'ide_pais_referencia
        '
        Me.ide_pais_referencia.HeaderText = "IDE Pais"
        Me.ide_pais_referencia.Name = "ide_pais_referencia"
        Me.ide_pais_referencia.ReadOnly = True
        Me.ide_pais_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_pais_referencia.Visible = False
        '
        'nom_pais_referencia
        '
        Me.nom_pais_referencia.HeaderText = "País"
        Me.nom_pais_referencia.Name = "nom_pais_referencia"
        Me.nom_pais_referencia.ReadOnly = True
        Me.nom_pais_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cod_dep_referencia
        '
        Me.cod_dep_referencia.HeaderText = "Codigo Departamento"
        Me.cod_dep_referencia.Name = "cod_dep_referencia"
        Me.cod_dep_referencia.ReadOnly = True
        Me.cod_dep_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_dep_referencia.Visible = False
        '
        'nom_dep_referencia
        '
        Me.nom_dep_referencia.HeaderText = "Departamento"
        Me.nom_dep_referencia.Name = "nom_dep_referencia"
        Me.nom_dep_referencia.ReadOnly = True
        Me.nom_dep_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ide_mun_referencia
        '
        Me.ide_mun_referencia.HeaderText = "IDE Municipio"
        Me.ide_mun_referencia.Name = "ide_mun_referencia"
        Me.ide_mun_referencia.ReadOnly = True
        Me.ide_mun_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_mun_referencia.Visible = False
        '
        'nom_mun_referencia
        '
        Me.nom_mun_referencia.HeaderText = "Municipio"
        Me.nom_mun_referencia.Name = "nom_mun_referencia"
        Me.nom_mun_referencia.ReadOnly = True
        Me.nom_mun_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'email_referencia
        '
        Me.email_referencia.HeaderText = "E-Mail"
        Me.email_referencia.Name = "email_referencia"
        Me.email_referencia.ReadOnly = True
        Me.email_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tel_referencia
        '
        Me.tel_referencia.HeaderText = "Teléfono"
        Me.tel_referencia.Name = "tel_referencia"
        Me.tel_referencia.ReadOnly = True
        Me.tel_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'car_referencia
        '
        Me.car_referencia.HeaderText = "Cargo"
        Me.car_referencia.Name = "car_referencia"
        Me.car_referencia.ReadOnly = True
        Me.car_referencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(428, 388)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label71.Size = New System.Drawing.Size(38, 13)
        Me.Label71.TabIndex = 16
        Me.Label71.Text = "Cargo:"
        '
        'txtCargoReferencia
        '
        Me.txtCargoReferencia.AutoCompleteCustomSource.AddRange(New String() {"Administrador", "Ama de Casa", "Gerente", "Ingeniero", "Servicios Varios", "Supervisor"})
        Me.txtCargoReferencia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtCargoReferencia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtCargoReferencia.BackColor = System.Drawing.SystemColors.Window
        Me.txtCargoReferencia.Location = New System.Drawing.Point(428, 404)
        Me.txtCargoReferencia.MaxLength = 100
        Me.txtCargoReferencia.Name = "txtCargoReferencia"
        Me.txtCargoReferencia.Size = New System.Drawing.Size(340, 20)
        Me.txtCargoReferencia.SyS.AllowNullValue = True
        Me.txtCargoReferencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCargoReferencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCargoReferencia.SyS.FormatText = Nothing
        Me.txtCargoReferencia.SyS.MaxValue = 0.0R
        Me.txtCargoReferencia.SyS.MinValue = 0.0R
        Me.txtCargoReferencia.TabIndex = 17
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(8, 388)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(52, 13)
        Me.Label75.TabIndex = 12
        Me.Label75.Text = "Teléfono:"
        '
        'txtTelefonoReferencia
        '
        Me.txtTelefonoReferencia.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelefonoReferencia.Location = New System.Drawing.Point(8, 404)
        Me.txtTelefonoReferencia.MaxLength = 23
        Me.txtTelefonoReferencia.Name = "txtTelefonoReferencia"
        Me.txtTelefonoReferencia.Size = New System.Drawing.Size(192, 20)
        Me.txtTelefonoReferencia.SyS.AdditionalChar = "-"
        Me.txtTelefonoReferencia.SyS.AllowNullValue = True
        Me.txtTelefonoReferencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTelefonoReferencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTelefonoReferencia.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Telefono
        Me.txtTelefonoReferencia.SyS.FormatText = Nothing
        Me.txtTelefonoReferencia.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTelefonoReferencia.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTelefonoReferencia.TabIndex = 13
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(207, 388)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label76.Size = New System.Drawing.Size(39, 13)
        Me.Label76.TabIndex = 14
        Me.Label76.Text = "E-Mail:"
        '
        'txtCorreoElectronicoReferencia
        '
        Me.txtCorreoElectronicoReferencia.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorreoElectronicoReferencia.Location = New System.Drawing.Point(207, 404)
        Me.txtCorreoElectronicoReferencia.MaxLength = 100
        Me.txtCorreoElectronicoReferencia.Name = "txtCorreoElectronicoReferencia"
        Me.txtCorreoElectronicoReferencia.Size = New System.Drawing.Size(213, 20)
        Me.txtCorreoElectronicoReferencia.SyS.AdditionalChar = "._-@ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtCorreoElectronicoReferencia.SyS.AllowNullValue = True
        Me.txtCorreoElectronicoReferencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCorreoElectronicoReferencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCorreoElectronicoReferencia.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Telefono
        Me.txtCorreoElectronicoReferencia.SyS.FormatText = Nothing
        Me.txtCorreoElectronicoReferencia.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCorreoElectronicoReferencia.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCorreoElectronicoReferencia.TabIndex = 15
        '
        'cboCiudadReferencia
        '
        Me.cboCiudadReferencia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCiudadReferencia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCiudadReferencia.DropDownWidth = 230
        Me.cboCiudadReferencia.FormattingEnabled = True
        Me.cboCiudadReferencia.Location = New System.Drawing.Point(428, 356)
        Me.cboCiudadReferencia.Name = "cboCiudadReferencia"
        Me.cboCiudadReferencia.Size = New System.Drawing.Size(340, 21)
        Me.cboCiudadReferencia.SyS.AllowNullValue = False
        Me.cboCiudadReferencia.SyS.AutoTab = True
        Me.cboCiudadReferencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboCiudadReferencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboCiudadReferencia.TabIndex = 11
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(428, 340)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(93, 13)
        Me.Label77.TabIndex = 10
        Me.Label77.Text = "Ciudad/Municipio:"
        '
        'cboDepartamentoReferencia
        '
        Me.cboDepartamentoReferencia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDepartamentoReferencia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDepartamentoReferencia.DropDownWidth = 230
        Me.cboDepartamentoReferencia.FormattingEnabled = True
        Me.cboDepartamentoReferencia.Location = New System.Drawing.Point(207, 356)
        Me.cboDepartamentoReferencia.Name = "cboDepartamentoReferencia"
        Me.cboDepartamentoReferencia.Size = New System.Drawing.Size(213, 21)
        Me.cboDepartamentoReferencia.SyS.AllowNullValue = False
        Me.cboDepartamentoReferencia.SyS.AutoTab = True
        Me.cboDepartamentoReferencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDepartamentoReferencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDepartamentoReferencia.TabIndex = 9
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(207, 340)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(77, 13)
        Me.Label78.TabIndex = 8
        Me.Label78.Text = "Departamento:"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Location = New System.Drawing.Point(107, 292)
        Me.Label82.Name = "Label82"
        Me.Label82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label82.Size = New System.Drawing.Size(105, 13)
        Me.Label82.TabIndex = 4
        Me.Label82.Text = "Nombres y Apellidos:"
        '
        'txtNombresApellidosReferencia
        '
        Me.txtNombresApellidosReferencia.BackColor = System.Drawing.SystemColors.Window
        Me.txtNombresApellidosReferencia.Location = New System.Drawing.Point(107, 308)
        Me.txtNombresApellidosReferencia.MaxLength = 120
        Me.txtNombresApellidosReferencia.Name = "txtNombresApellidosReferencia"
        Me.txtNombresApellidosReferencia.Size = New System.Drawing.Size(661, 20)
        Me.txtNombresApellidosReferencia.SyS.AllowNullValue = True
        Me.txtNombresApellidosReferencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombresApellidosReferencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombresApellidosReferencia.SyS.FormatText = Nothing
        Me.txtNombresApellidosReferencia.SyS.MaxValue = 0.0R
        Me.txtNombresApellidosReferencia.SyS.MinValue = 0.0R
        Me.txtNombresApellidosReferencia.TabIndex = 5
        '
        'cboPaisReferencia
        '
        Me.cboPaisReferencia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPaisReferencia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPaisReferencia.DropDownWidth = 230
        Me.cboPaisReferencia.FormattingEnabled = True
        Me.cboPaisReferencia.Location = New System.Drawing.Point(8, 356)
        Me.cboPaisReferencia.Name = "cboPaisReferencia"
        Me.cboPaisReferencia.Size = New System.Drawing.Size(192, 21)
        Me.cboPaisReferencia.SyS.AllowNullValue = False
        Me.cboPaisReferencia.SyS.AutoTab = True
        Me.cboPaisReferencia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPaisReferencia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPaisReferencia.TabIndex = 7
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label83.Location = New System.Drawing.Point(8, 340)
        Me.Label83.Name = "Label83"
        Me.Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label83.Size = New System.Drawing.Size(32, 13)
        Me.Label83.TabIndex = 6
        Me.Label83.Text = "País:"
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label85.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label85.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label85.Location = New System.Drawing.Point(8, 12)
        Me.Label85.Name = "Label85"
        Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label85.Size = New System.Drawing.Size(760, 18)
        Me.Label85.TabIndex = 0
        Me.Label85.Text = "REFERENCIAS LABORALES, PERSONALES/FAMILIARES Y COMERCIALES"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Información"
        '
        'btnCrearCargos
        '
        Me.btnCrearCargos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCrearCargos.Location = New System.Drawing.Point(707, 486)
        Me.btnCrearCargos.Name = "btnCrearCargos"
        Me.btnCrearCargos.Size = New System.Drawing.Size(28, 22)
        Me.btnCrearCargos.TabIndex = 18
        Me.btnCrearCargos.TabStop = False
        Me.btnCrearCargos.Text = "..."
        Me.btnCrearCargos.UseVisualStyleBackColor = True
        '
        'frmPersonalRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(789, 637)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPersonalRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de personal/Hoja de Vida"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbc.ResumeLayout(False)
        Me.tbpDatosPersonales.ResumeLayout(False)
        Me.tbpDatosPersonales.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.picPersona, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpLibretaMilitar.ResumeLayout(False)
        Me.grpLibretaMilitar.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tbpProfesionEspecializada.ResumeLayout(False)
        Me.tbpProfesionEspecializada.PerformLayout()
        CType(Me.dgvEspecialidad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProfesion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpInformacionAcademica.ResumeLayout(False)
        Me.tbpInformacionAcademica.PerformLayout()
        CType(Me.dgvEducacionSuperior, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.dgvIdioma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpConocimientosAdicionales.ResumeLayout(False)
        Me.tbpConocimientosAdicionales.PerformLayout()
        CType(Me.dgvConocimientosAdicionales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpExperienciaLaboral.ResumeLayout(False)
        Me.tbpExperienciaLaboral.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvExperienciaLaboral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpReferenciasPersonalFamiliar.ResumeLayout(False)
        Me.tbpReferenciasPersonalFamiliar.PerformLayout()
        CType(Me.dgvReferencias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
