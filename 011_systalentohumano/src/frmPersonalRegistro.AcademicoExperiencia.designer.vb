Partial Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(155, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Titulo obtenido edución básica:"
        '
        'dgvIdioma
        '
        Me.dgvIdioma.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvIdioma.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvIdioma.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvIdioma.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nom_idioma, Me.intensidad_horas_idioma, Me.graduado_idioma, Me.habla, Me.lee, Me.escribe, Me.instituto_idioma})
        Me.dgvIdioma.Location = New System.Drawing.Point(8, 394)
        Me.dgvIdioma.Name = "dgvIdioma"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdioma.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvIdioma.RowHeadersWidth = 24
        Me.dgvIdioma.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvIdioma.RowTemplate.Height = 18
        Me.dgvIdioma.Size = New System.Drawing.Size(760, 134)
        Me.dgvIdioma.TabIndex = 12
        '
        'nom_idioma
        '
        Me.nom_idioma.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.nom_idioma.HeaderText = "Idioma"
        Me.nom_idioma.Name = "nom_idioma"
        Me.nom_idioma.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.nom_idioma.Width = 125
        '
        'intensidad_horas_idioma
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.intensidad_horas_idioma.DefaultCellStyle = DataGridViewCellStyle3
        Me.intensidad_horas_idioma.HeaderText = "Horas"
        Me.intensidad_horas_idioma.Name = "intensidad_horas_idioma"
        Me.intensidad_horas_idioma.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.intensidad_horas_idioma.Width = 39
        '
        'graduado_idioma
        '
        Me.graduado_idioma.HeaderText = "Graduado"
        Me.graduado_idioma.Name = "graduado_idioma"
        Me.graduado_idioma.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.graduado_idioma.Width = 56
        '
        'habla
        '
        Me.habla.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.habla.HeaderText = "Lo habla"
        Me.habla.Items.AddRange(New Object() {"R", "B", "MB"})
        Me.habla.Name = "habla"
        Me.habla.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'lee
        '
        Me.lee.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lee.HeaderText = "Lo lee"
        Me.lee.Items.AddRange(New Object() {"R", "B", "MB"})
        Me.lee.Name = "lee"
        Me.lee.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'escribe
        '
        Me.escribe.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.escribe.HeaderText = "Lo escribe"
        Me.escribe.Items.AddRange(New Object() {"R", "B", "MB"})
        Me.escribe.Name = "escribe"
        Me.escribe.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'instituto_idioma
        '
        Me.instituto_idioma.HeaderText = "Instituto"
        Me.instituto_idioma.MaxInputLength = 100
        Me.instituto_idioma.Name = "instituto_idioma"
        Me.instituto_idioma.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.instituto_idioma.Width = 195
        '
        'txtTituloEducacionBasica
        '
        Me.txtTituloEducacionBasica.BackColor = System.Drawing.SystemColors.Window
        Me.txtTituloEducacionBasica.Location = New System.Drawing.Point(128, 72)
        Me.txtTituloEducacionBasica.MaxLength = 100
        Me.txtTituloEducacionBasica.Name = "txtTituloEducacionBasica"
        Me.txtTituloEducacionBasica.Size = New System.Drawing.Size(460, 20)
        Me.txtTituloEducacionBasica.SyS.AllowNullValue = True
        Me.txtTituloEducacionBasica.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTituloEducacionBasica.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTituloEducacionBasica.SyS.FormatText = Nothing
        Me.txtTituloEducacionBasica.SyS.MaxValue = 0R
        Me.txtTituloEducacionBasica.SyS.MinValue = 0R
        Me.txtTituloEducacionBasica.TabIndex = 5
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(8, 56)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(95, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Educación básica:"
        '
        'cboNivelEducacionBasica
        '
        Me.cboNivelEducacionBasica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNivelEducacionBasica.FormattingEnabled = True
        Me.cboNivelEducacionBasica.Items.AddRange(New Object() {"PRIMARIA", "1", "2", "3", "4", "5", "SECUNDARIA", "6", "7", "8", "9", "MEDIA", "10", "11"})
        Me.cboNivelEducacionBasica.Location = New System.Drawing.Point(8, 72)
        Me.cboNivelEducacionBasica.Name = "cboNivelEducacionBasica"
        Me.cboNivelEducacionBasica.Size = New System.Drawing.Size(106, 21)
        Me.cboNivelEducacionBasica.SyS.AllowNullValue = False
        Me.cboNivelEducacionBasica.SyS.AutoTab = True
        Me.cboNivelEducacionBasica.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboNivelEducacionBasica.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboNivelEducacionBasica.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(760, 18)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "EDUCACIÓN BÁSICA Y MEDIA"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbpConocimientosAdicionales
        '
        Me.tbpConocimientosAdicionales.Controls.Add(Me.lblConocimientoAsignadas)
        Me.tbpConocimientosAdicionales.Controls.Add(Me.Label72)
        Me.tbpConocimientosAdicionales.Controls.Add(Me.dgvConocimientosAdicionales)
        Me.tbpConocimientosAdicionales.Location = New System.Drawing.Point(4, 40)
        Me.tbpConocimientosAdicionales.Name = "tbpConocimientosAdicionales"
        Me.tbpConocimientosAdicionales.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpConocimientosAdicionales.Size = New System.Drawing.Size(775, 552)
        Me.tbpConocimientosAdicionales.TabIndex = 4
        Me.tbpConocimientosAdicionales.Text = "Conocimientos Adicionales"
        Me.tbpConocimientosAdicionales.UseVisualStyleBackColor = True
        '
        'lblConocimientoAsignadas
        '
        Me.lblConocimientoAsignadas.AutoSize = True
        Me.lblConocimientoAsignadas.BackColor = System.Drawing.Color.Transparent
        Me.lblConocimientoAsignadas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConocimientoAsignadas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConocimientoAsignadas.Location = New System.Drawing.Point(8, 528)
        Me.lblConocimientoAsignadas.Name = "lblConocimientoAsignadas"
        Me.lblConocimientoAsignadas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConocimientoAsignadas.Size = New System.Drawing.Size(90, 13)
        Me.lblConocimientoAsignadas.TabIndex = 15
        Me.lblConocimientoAsignadas.Text = "Total asisgnados:"
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label72.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(8, 12)
        Me.Label72.Name = "Label72"
        Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label72.Size = New System.Drawing.Size(760, 18)
        Me.Label72.TabIndex = 13
        Me.Label72.Text = "ESPECIFIQUE LOS CONOCIMIENTOS ADICIONALES: DEFINA EL NIVEL DE HABILIDAD REGULAR (" & _
    "R), BUENA (B) O MUY BUENA (MB)"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvConocimientosAdicionales
        '
        Me.dgvConocimientosAdicionales.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        Me.dgvConocimientosAdicionales.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvConocimientosAdicionales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvConocimientosAdicionales.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.conocimiento_adicional, Me.habilidad})
        Me.dgvConocimientosAdicionales.Location = New System.Drawing.Point(8, 35)
        Me.dgvConocimientosAdicionales.Name = "dgvConocimientosAdicionales"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConocimientosAdicionales.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvConocimientosAdicionales.RowHeadersWidth = 24
        Me.dgvConocimientosAdicionales.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvConocimientosAdicionales.RowTemplate.Height = 18
        Me.dgvConocimientosAdicionales.Size = New System.Drawing.Size(760, 489)
        Me.dgvConocimientosAdicionales.TabIndex = 14
        '
        'conocimiento_adicional
        '
        Me.conocimiento_adicional.HeaderText = "Conocimientos en"
        Me.conocimiento_adicional.MaxInputLength = 200
        Me.conocimiento_adicional.Name = "conocimiento_adicional"
        Me.conocimiento_adicional.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.conocimiento_adicional.Width = 600
        '
        'habilidad
        '
        Me.habilidad.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.habilidad.HeaderText = "Habilidad"
        Me.habilidad.Items.AddRange(New Object() {"R", "B", "MB"})
        Me.habilidad.Name = "habilidad"
        Me.habilidad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'tbpExperienciaLaboral
        '
        Me.tbpExperienciaLaboral.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.tbpExperienciaLaboral.Controls.Add(Me.lblExperienciaAsignadas)
        Me.tbpExperienciaLaboral.Controls.Add(Me.txtPaginaWebEmpresa)
        Me.tbpExperienciaLaboral.Controls.Add(Me.txtTiempoLaborando)
        Me.tbpExperienciaLaboral.Controls.Add(Me.lblTiempoLaborando)
        Me.tbpExperienciaLaboral.Controls.Add(Me.btnModificarFilaExperiencia)
        Me.tbpExperienciaLaboral.Controls.Add(Me.txtCodigoCargoContrato)
        Me.tbpExperienciaLaboral.Controls.Add(Me.txtCodigoCentroCostoExperienciaLaboral)
        Me.tbpExperienciaLaboral.Controls.Add(Me.cboModalidadContrato)
        Me.tbpExperienciaLaboral.Controls.Add(Me.cboTipoContrato)
        Me.tbpExperienciaLaboral.Controls.Add(Me.cboCausaRetiro)
        Me.tbpExperienciaLaboral.Controls.Add(Me.cbostrHorario)
        Me.tbpExperienciaLaboral.Controls.Add(Me.txtNombreCentroCostoExperienciaLaboral)
        Me.tbpExperienciaLaboral.Controls.Add(Me.txtNombreCargoContrato)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label61)
        Me.tbpExperienciaLaboral.Controls.Add(Me.cboTipoEmpresa)
        Me.tbpExperienciaLaboral.Controls.Add(Me.GroupBox2)
        Me.tbpExperienciaLaboral.Controls.Add(Me.btnInsertaHttp)
        Me.tbpExperienciaLaboral.Controls.Add(Me.btnAsignarFilaExperiencia)
        Me.tbpExperienciaLaboral.Controls.Add(Me.dgvExperienciaLaboral)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label64)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label63)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label41)
        Me.tbpExperienciaLaboral.Controls.Add(Me.txtDescripcionLaboresDesempeñadas)
        Me.tbpExperienciaLaboral.Controls.Add(Me.txtDireccionEmpresa)
        Me.tbpExperienciaLaboral.Controls.Add(Me.lblContratoActual)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label40)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label39)
        Me.tbpExperienciaLaboral.Controls.Add(Me.txtTelefonoEmpresa)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label38)
        Me.tbpExperienciaLaboral.Controls.Add(Me.txtCorreoElectronicoEmpresa)
        Me.tbpExperienciaLaboral.Controls.Add(Me.cboCiudadExperienciaLaboral)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label36)
        Me.tbpExperienciaLaboral.Controls.Add(Me.cboDepartamentoExperienciaLaboral)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label37)
        Me.tbpExperienciaLaboral.Controls.Add(Me.chkEmpleoActual)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label74)
        Me.tbpExperienciaLaboral.Controls.Add(Me.lblFechaMostrar)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label73)
        Me.tbpExperienciaLaboral.Controls.Add(Me.mskFechaRetiroEntidad)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label45)
        Me.tbpExperienciaLaboral.Controls.Add(Me.mskFechaIngresoEntidad)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label44)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label35)
        Me.tbpExperienciaLaboral.Controls.Add(Me.txtEmpresaEntidad)
        Me.tbpExperienciaLaboral.Controls.Add(Me.cboPaisExperienciaLaboral)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label33)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label34)
        Me.tbpExperienciaLaboral.Controls.Add(Me.Label32)
        Me.tbpExperienciaLaboral.Location = New System.Drawing.Point(4, 40)
        Me.tbpExperienciaLaboral.Name = "tbpExperienciaLaboral"
        Me.tbpExperienciaLaboral.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpExperienciaLaboral.Size = New System.Drawing.Size(775, 552)
        Me.tbpExperienciaLaboral.TabIndex = 2
        Me.tbpExperienciaLaboral.Text = "Experiencia laboral"
        '
        'lblExperienciaAsignadas
        '
        Me.lblExperienciaAsignadas.AutoSize = True
        Me.lblExperienciaAsignadas.BackColor = System.Drawing.Color.Transparent
        Me.lblExperienciaAsignadas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExperienciaAsignadas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExperienciaAsignadas.Location = New System.Drawing.Point(8, 180)
        Me.lblExperienciaAsignadas.Name = "lblExperienciaAsignadas"
        Me.lblExperienciaAsignadas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExperienciaAsignadas.Size = New System.Drawing.Size(90, 13)
        Me.lblExperienciaAsignadas.TabIndex = 46
        Me.lblExperienciaAsignadas.Text = "Total asisgnadas:"
        '
        'txtPaginaWebEmpresa
        '
        Me.txtPaginaWebEmpresa.BackColor = System.Drawing.SystemColors.Window
        Me.txtPaginaWebEmpresa.Location = New System.Drawing.Point(404, 336)
        Me.txtPaginaWebEmpresa.MaxLength = 100
        Me.txtPaginaWebEmpresa.Name = "txtPaginaWebEmpresa"
        Me.txtPaginaWebEmpresa.Size = New System.Drawing.Size(280, 20)
        Me.txtPaginaWebEmpresa.SyS.AllowNullValue = True
        Me.txtPaginaWebEmpresa.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPaginaWebEmpresa.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPaginaWebEmpresa.SyS.FormatText = Nothing
        Me.txtPaginaWebEmpresa.SyS.MaxValue = 0R
        Me.txtPaginaWebEmpresa.SyS.MinValue = 0R
        Me.txtPaginaWebEmpresa.TabIndex = 30
        '
        'txtTiempoLaborando
        '
        Me.txtTiempoLaborando.AcceptsReturn = True
        Me.txtTiempoLaborando.BackColor = System.Drawing.SystemColors.Control
        Me.txtTiempoLaborando.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTiempoLaborando.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTiempoLaborando.Location = New System.Drawing.Point(588, 296)
        Me.txtTiempoLaborando.Name = "txtTiempoLaborando"
        Me.txtTiempoLaborando.ReadOnly = True
        Me.txtTiempoLaborando.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTiempoLaborando.Size = New System.Drawing.Size(180, 20)
        Me.txtTiempoLaborando.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTiempoLaborando.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTiempoLaborando.SyS.FormatText = Nothing
        Me.txtTiempoLaborando.SyS.MaxValue = 0R
        Me.txtTiempoLaborando.SyS.MinValue = 0R
        Me.txtTiempoLaborando.TabIndex = 26
        Me.txtTiempoLaborando.TabStop = False
        '
        'lblTiempoLaborando
        '
        Me.lblTiempoLaborando.AutoSize = True
        Me.lblTiempoLaborando.BackColor = System.Drawing.Color.Transparent
        Me.lblTiempoLaborando.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTiempoLaborando.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTiempoLaborando.Location = New System.Drawing.Point(588, 280)
        Me.lblTiempoLaborando.Name = "lblTiempoLaborando"
        Me.lblTiempoLaborando.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTiempoLaborando.Size = New System.Drawing.Size(129, 13)
        Me.lblTiempoLaborando.TabIndex = 25
        Me.lblTiempoLaborando.Text = "Tiempo: hoy: 12/12/2000"
        '
        'btnModificarFilaExperiencia
        '
        Me.btnModificarFilaExperiencia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnModificarFilaExperiencia.Enabled = False
        Me.btnModificarFilaExperiencia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModificarFilaExperiencia.Location = New System.Drawing.Point(391, 440)
        Me.btnModificarFilaExperiencia.Name = "btnModificarFilaExperiencia"
        Me.btnModificarFilaExperiencia.Size = New System.Drawing.Size(90, 28)
        Me.btnModificarFilaExperiencia.TabIndex = 44
        Me.btnModificarFilaExperiencia.Text = "&Modificar"
        Me.ToolTip1.SetToolTip(Me.btnModificarFilaExperiencia, "Modifica de la grilla el datos seleccionado")
        Me.btnModificarFilaExperiencia.UseVisualStyleBackColor = True
        '
        'txtCodigoCargoContrato
        '
        Me.txtCodigoCargoContrato.BackColor = System.Drawing.Color.Transparent
        Me.txtCodigoCargoContrato.Lines = New String(-1) {}
        Me.txtCodigoCargoContrato.Location = New System.Drawing.Point(8, 416)
        Me.txtCodigoCargoContrato.Name = "txtCodigoCargoContrato"
        Me.txtCodigoCargoContrato.SelectedText = ""
        Me.txtCodigoCargoContrato.SelectionLength = 0
        Me.txtCodigoCargoContrato.SelectionStart = 0
        Me.txtCodigoCargoContrato.Size = New System.Drawing.Size(100, 20)
        Dim SySTextBoxPropertyMail25 As SySObjects.SySTextBox.Propiedades = New SySObjects.SySTextBox.Propiedades()
        SySTextBoxPropertyMail25.BackColorGotFocus = System.Drawing.SystemColors.Info
        SySTextBoxPropertyMail25.BackColorLostFocus = System.Drawing.SystemColors.Window
        SySTextBoxPropertyMail25.FormatText = Nothing
        SySTextBoxPropertyMail25.MaxValue = 0R
        SySTextBoxPropertyMail25.MinValue = 0R
        Me.txtCodigoCargoContrato.SyS = SySTextBoxPropertyMail25
        Me.txtCodigoCargoContrato.TabIndex = 35
        '
        'txtCodigoCentroCostoExperienciaLaboral
        '
        Me.txtCodigoCentroCostoExperienciaLaboral.BackColor = System.Drawing.Color.Transparent
        Me.txtCodigoCentroCostoExperienciaLaboral.Lines = New String(-1) {}
        Me.txtCodigoCentroCostoExperienciaLaboral.Location = New System.Drawing.Point(8, 376)
        Me.txtCodigoCentroCostoExperienciaLaboral.Name = "txtCodigoCentroCostoExperienciaLaboral"
        Me.txtCodigoCentroCostoExperienciaLaboral.SelectedText = ""
        Me.txtCodigoCentroCostoExperienciaLaboral.SelectionLength = 0
        Me.txtCodigoCentroCostoExperienciaLaboral.SelectionStart = 0
        Me.txtCodigoCentroCostoExperienciaLaboral.Size = New System.Drawing.Size(100, 20)
        Dim SySTextBoxPropertyMail35 As SySObjects.SySTextBox.Propiedades = New SySObjects.SySTextBox.Propiedades()
        SySTextBoxPropertyMail35.BackColorGotFocus = System.Drawing.SystemColors.Info
        SySTextBoxPropertyMail35.BackColorLostFocus = System.Drawing.SystemColors.Window
        SySTextBoxPropertyMail35.FormatText = Nothing
        SySTextBoxPropertyMail35.MaxValue = 0R
        SySTextBoxPropertyMail35.MinValue = 0R
        Me.txtCodigoCentroCostoExperienciaLaboral.SyS = SySTextBoxPropertyMail35
        Me.txtCodigoCentroCostoExperienciaLaboral.TabIndex = 32
        '
        'cboModalidadContrato
        '
        Me.cboModalidadContrato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModalidadContrato.FormattingEnabled = True
        Me.cboModalidadContrato.Items.AddRange(New Object() {"Contratación directa", "Contratación por agencia"})
        Me.cboModalidadContrato.Location = New System.Drawing.Point(404, 416)
        Me.cboModalidadContrato.Name = "cboModalidadContrato"
        Me.cboModalidadContrato.Size = New System.Drawing.Size(136, 21)
        Me.cboModalidadContrato.SyS.AllowNullValue = False
        Me.cboModalidadContrato.SyS.AutoTab = True
        Me.cboModalidadContrato.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboModalidadContrato.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboModalidadContrato.TabIndex = 40
        '
        'cboTipoContrato
        '
        Me.cboTipoContrato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoContrato.FormattingEnabled = True
        Me.cboTipoContrato.Items.AddRange(New Object() {"Término fijo", "Término indefinido", "Por obra o labor", "Ocasional o transitorio", "Por prestación de servicio"})
        Me.cboTipoContrato.Location = New System.Drawing.Point(404, 376)
        Me.cboTipoContrato.Name = "cboTipoContrato"
        Me.cboTipoContrato.Size = New System.Drawing.Size(136, 21)
        Me.cboTipoContrato.SyS.AllowNullValue = False
        Me.cboTipoContrato.SyS.AutoTab = True
        Me.cboTipoContrato.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoContrato.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoContrato.TabIndex = 38
        '
        'cboCausaRetiro
        '
        Me.cboCausaRetiro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCausaRetiro.FormattingEnabled = True
        Me.cboCausaRetiro.Items.AddRange(New Object() {"01: Terminación de la obra, del plazo o cumplimiento del contrato o vencimiento.", "02: Renuncia voluntaria."})
        Me.cboCausaRetiro.Location = New System.Drawing.Point(524, 212)
        Me.cboCausaRetiro.Name = "cboCausaRetiro"
        Me.cboCausaRetiro.Size = New System.Drawing.Size(244, 21)
        Me.cboCausaRetiro.SyS.AllowNullValue = False
        Me.cboCausaRetiro.SyS.AutoTab = True
        Me.cboCausaRetiro.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboCausaRetiro.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboCausaRetiro.TabIndex = 9
        '
        'cbostrHorario
        '
        Me.cbostrHorario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbostrHorario.FormattingEnabled = True
        Me.cbostrHorario.Items.AddRange(New Object() {"TC: Tiempo Completo", "MT: Medio Tiempo", "TP: Tiempo Parcial"})
        Me.cbostrHorario.Location = New System.Drawing.Point(404, 212)
        Me.cbostrHorario.Name = "cbostrHorario"
        Me.cbostrHorario.Size = New System.Drawing.Size(116, 21)
        Me.cbostrHorario.SyS.AllowNullValue = False
        Me.cbostrHorario.SyS.AutoTab = True
        Me.cbostrHorario.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cbostrHorario.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cbostrHorario.TabIndex = 7
        '
        'txtNombreCentroCostoExperienciaLaboral
        '
        Me.txtNombreCentroCostoExperienciaLaboral.AcceptsReturn = True
        Me.txtNombreCentroCostoExperienciaLaboral.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreCentroCostoExperienciaLaboral.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombreCentroCostoExperienciaLaboral.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNombreCentroCostoExperienciaLaboral.Location = New System.Drawing.Point(109, 376)
        Me.txtNombreCentroCostoExperienciaLaboral.Name = "txtNombreCentroCostoExperienciaLaboral"
        Me.txtNombreCentroCostoExperienciaLaboral.ReadOnly = True
        Me.txtNombreCentroCostoExperienciaLaboral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombreCentroCostoExperienciaLaboral.Size = New System.Drawing.Size(291, 20)
        Me.txtNombreCentroCostoExperienciaLaboral.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtNombreCentroCostoExperienciaLaboral.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtNombreCentroCostoExperienciaLaboral.SyS.FormatText = Nothing
        Me.txtNombreCentroCostoExperienciaLaboral.SyS.MaxValue = 0R
        Me.txtNombreCentroCostoExperienciaLaboral.SyS.MinValue = 0R
        Me.txtNombreCentroCostoExperienciaLaboral.TabIndex = 33
        Me.txtNombreCentroCostoExperienciaLaboral.TabStop = False
        '
        'txtNombreCargoContrato
        '
        Me.txtNombreCargoContrato.AcceptsReturn = True
        Me.txtNombreCargoContrato.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreCargoContrato.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombreCargoContrato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNombreCargoContrato.Location = New System.Drawing.Point(109, 416)
        Me.txtNombreCargoContrato.Name = "txtNombreCargoContrato"
        Me.txtNombreCargoContrato.ReadOnly = True
        Me.txtNombreCargoContrato.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombreCargoContrato.Size = New System.Drawing.Size(291, 20)
        Me.txtNombreCargoContrato.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtNombreCargoContrato.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtNombreCargoContrato.SyS.FormatText = Nothing
        Me.txtNombreCargoContrato.SyS.MaxValue = 0R
        Me.txtNombreCargoContrato.SyS.MinValue = 0R
        Me.txtNombreCargoContrato.TabIndex = 36
        Me.txtNombreCargoContrato.TabStop = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(8, 196)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(74, 13)
        Me.Label61.TabIndex = 2
        Me.Label61.Text = "Tipo empresa:"
        '
        'cboTipoEmpresa
        '
        Me.cboTipoEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoEmpresa.FormattingEnabled = True
        Me.cboTipoEmpresa.Items.AddRange(New Object() {"Privada", "Pública", "Independiente"})
        Me.cboTipoEmpresa.Location = New System.Drawing.Point(8, 212)
        Me.cboTipoEmpresa.Name = "cboTipoEmpresa"
        Me.cboTipoEmpresa.Size = New System.Drawing.Size(92, 21)
        Me.cboTipoEmpresa.SyS.AllowNullValue = False
        Me.cboTipoEmpresa.SyS.AutoTab = True
        Me.cboTipoEmpresa.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoEmpresa.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoEmpresa.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.Label52)
        Me.GroupBox2.Controls.Add(Me.Label62)
        Me.GroupBox2.Controls.Add(Me.Label49)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.txtTotalIndependiente)
        Me.GroupBox2.Controls.Add(Me.txtTotalPublicoPrivado)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.txtTotalPrivado)
        Me.GroupBox2.Controls.Add(Me.txtTotalPublico)
        Me.GroupBox2.Controls.Add(Me.txtTotalExperienciaMeses)
        Me.GroupBox2.Controls.Add(Me.txtTotalExperienciaAños)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label57)
        Me.GroupBox2.Controls.Add(Me.txtTotalIndependienteMeses)
        Me.GroupBox2.Controls.Add(Me.txtTotalPrivadoMeses)
        Me.GroupBox2.Controls.Add(Me.txtTotalPrivadoAños)
        Me.GroupBox2.Controls.Add(Me.txtTotalIndependienteAños)
        Me.GroupBox2.Controls.Add(Me.txtTotalPublicoMeses)
        Me.GroupBox2.Controls.Add(Me.txtTotalPublicoAños)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.Label48)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 468)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(740, 80)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Total Experiencia"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(10, 36)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(86, 13)
        Me.Label50.TabIndex = 2
        Me.Label50.Text = "Servidor público:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(10, 58)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(141, 13)
        Me.Label51.TabIndex = 5
        Me.Label51.Text = "Empleado del secto privado:"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(264, 58)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(109, 13)
        Me.Label53.TabIndex = 13
        Me.Label53.Text = "Total experiencia:"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(264, 36)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(131, 13)
        Me.Label52.TabIndex = 10
        Me.Label52.Text = "Trabajador independiente:"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(514, 67)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(78, 13)
        Me.Label62.TabIndex = 20
        Me.Label62.Text = "Independiente:"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(514, 37)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(76, 13)
        Me.Label49.TabIndex = 18
        Me.Label49.Text = "Secto privado:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(514, 13)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(86, 13)
        Me.Label46.TabIndex = 16
        Me.Label46.Text = "Servidor público:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTotalIndependiente
        '
        Me.txtTotalIndependiente.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalIndependiente.Location = New System.Drawing.Point(605, 58)
        Me.txtTotalIndependiente.MaxLength = 23
        Me.txtTotalIndependiente.Name = "txtTotalIndependiente"
        Me.txtTotalIndependiente.ReadOnly = True
        Me.txtTotalIndependiente.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalIndependiente.SyS.AllowNullValue = True
        Me.txtTotalIndependiente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIndependiente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIndependiente.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalIndependiente.SyS.FormatText = Nothing
        Me.txtTotalIndependiente.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalIndependiente.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalIndependiente.TabIndex = 21
        Me.txtTotalIndependiente.TabStop = False
        Me.txtTotalIndependiente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalPublicoPrivado
        '
        Me.txtTotalPublicoPrivado.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoPrivado.Location = New System.Drawing.Point(651, 43)
        Me.txtTotalPublicoPrivado.MaxLength = 23
        Me.txtTotalPublicoPrivado.Name = "txtTotalPublicoPrivado"
        Me.txtTotalPublicoPrivado.ReadOnly = True
        Me.txtTotalPublicoPrivado.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalPublicoPrivado.SyS.AllowNullValue = True
        Me.txtTotalPublicoPrivado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoPrivado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoPrivado.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalPublicoPrivado.SyS.FormatText = Nothing
        Me.txtTotalPublicoPrivado.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalPublicoPrivado.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalPublicoPrivado.TabIndex = 23
        Me.txtTotalPublicoPrivado.TabStop = False
        Me.txtTotalPublicoPrivado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(651, 26)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(79, 13)
        Me.Label55.TabIndex = 22
        Me.Label55.Text = "Total Cargos"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTotalPrivado
        '
        Me.txtTotalPrivado.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPrivado.Location = New System.Drawing.Point(605, 34)
        Me.txtTotalPrivado.MaxLength = 23
        Me.txtTotalPrivado.Name = "txtTotalPrivado"
        Me.txtTotalPrivado.ReadOnly = True
        Me.txtTotalPrivado.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalPrivado.SyS.AllowNullValue = True
        Me.txtTotalPrivado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPrivado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPrivado.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalPrivado.SyS.FormatText = Nothing
        Me.txtTotalPrivado.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalPrivado.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalPrivado.TabIndex = 19
        Me.txtTotalPrivado.TabStop = False
        Me.txtTotalPrivado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalPublico
        '
        Me.txtTotalPublico.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPublico.Location = New System.Drawing.Point(605, 10)
        Me.txtTotalPublico.MaxLength = 23
        Me.txtTotalPublico.Name = "txtTotalPublico"
        Me.txtTotalPublico.ReadOnly = True
        Me.txtTotalPublico.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalPublico.SyS.AllowNullValue = True
        Me.txtTotalPublico.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublico.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublico.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalPublico.SyS.FormatText = Nothing
        Me.txtTotalPublico.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalPublico.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalPublico.TabIndex = 17
        Me.txtTotalPublico.TabStop = False
        Me.txtTotalPublico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalExperienciaMeses
        '
        Me.txtTotalExperienciaMeses.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaMeses.Location = New System.Drawing.Point(442, 55)
        Me.txtTotalExperienciaMeses.MaxLength = 23
        Me.txtTotalExperienciaMeses.Name = "txtTotalExperienciaMeses"
        Me.txtTotalExperienciaMeses.ReadOnly = True
        Me.txtTotalExperienciaMeses.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalExperienciaMeses.SyS.AllowNullValue = True
        Me.txtTotalExperienciaMeses.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaMeses.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaMeses.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalExperienciaMeses.SyS.FormatText = Nothing
        Me.txtTotalExperienciaMeses.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalExperienciaMeses.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalExperienciaMeses.TabIndex = 15
        Me.txtTotalExperienciaMeses.TabStop = False
        Me.txtTotalExperienciaMeses.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalExperienciaAños
        '
        Me.txtTotalExperienciaAños.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaAños.Location = New System.Drawing.Point(400, 55)
        Me.txtTotalExperienciaAños.MaxLength = 23
        Me.txtTotalExperienciaAños.Name = "txtTotalExperienciaAños"
        Me.txtTotalExperienciaAños.ReadOnly = True
        Me.txtTotalExperienciaAños.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalExperienciaAños.SyS.AllowNullValue = True
        Me.txtTotalExperienciaAños.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaAños.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalExperienciaAños.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalExperienciaAños.SyS.FormatText = Nothing
        Me.txtTotalExperienciaAños.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalExperienciaAños.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalExperienciaAños.TabIndex = 14
        Me.txtTotalExperienciaAños.TabStop = False
        Me.txtTotalExperienciaAños.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(398, 15)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(38, 13)
        Me.Label56.TabIndex = 8
        Me.Label56.Text = "Años"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(440, 15)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(38, 13)
        Me.Label57.TabIndex = 9
        Me.Label57.Text = "Meses"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotalIndependienteMeses
        '
        Me.txtTotalIndependienteMeses.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalIndependienteMeses.Location = New System.Drawing.Point(442, 33)
        Me.txtTotalIndependienteMeses.MaxLength = 23
        Me.txtTotalIndependienteMeses.Name = "txtTotalIndependienteMeses"
        Me.txtTotalIndependienteMeses.ReadOnly = True
        Me.txtTotalIndependienteMeses.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalIndependienteMeses.SyS.AllowNullValue = True
        Me.txtTotalIndependienteMeses.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIndependienteMeses.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIndependienteMeses.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalIndependienteMeses.SyS.FormatText = Nothing
        Me.txtTotalIndependienteMeses.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalIndependienteMeses.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalIndependienteMeses.TabIndex = 12
        Me.txtTotalIndependienteMeses.TabStop = False
        Me.txtTotalIndependienteMeses.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalPrivadoMeses
        '
        Me.txtTotalPrivadoMeses.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPrivadoMeses.Location = New System.Drawing.Point(197, 55)
        Me.txtTotalPrivadoMeses.MaxLength = 23
        Me.txtTotalPrivadoMeses.Name = "txtTotalPrivadoMeses"
        Me.txtTotalPrivadoMeses.ReadOnly = True
        Me.txtTotalPrivadoMeses.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalPrivadoMeses.SyS.AllowNullValue = True
        Me.txtTotalPrivadoMeses.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPrivadoMeses.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPrivadoMeses.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalPrivadoMeses.SyS.FormatText = Nothing
        Me.txtTotalPrivadoMeses.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalPrivadoMeses.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalPrivadoMeses.TabIndex = 7
        Me.txtTotalPrivadoMeses.TabStop = False
        Me.txtTotalPrivadoMeses.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalPrivadoAños
        '
        Me.txtTotalPrivadoAños.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPrivadoAños.Location = New System.Drawing.Point(155, 55)
        Me.txtTotalPrivadoAños.MaxLength = 23
        Me.txtTotalPrivadoAños.Name = "txtTotalPrivadoAños"
        Me.txtTotalPrivadoAños.ReadOnly = True
        Me.txtTotalPrivadoAños.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalPrivadoAños.SyS.AllowNullValue = True
        Me.txtTotalPrivadoAños.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPrivadoAños.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPrivadoAños.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalPrivadoAños.SyS.FormatText = Nothing
        Me.txtTotalPrivadoAños.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalPrivadoAños.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalPrivadoAños.TabIndex = 6
        Me.txtTotalPrivadoAños.TabStop = False
        Me.txtTotalPrivadoAños.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalIndependienteAños
        '
        Me.txtTotalIndependienteAños.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalIndependienteAños.Location = New System.Drawing.Point(400, 33)
        Me.txtTotalIndependienteAños.MaxLength = 23
        Me.txtTotalIndependienteAños.Name = "txtTotalIndependienteAños"
        Me.txtTotalIndependienteAños.ReadOnly = True
        Me.txtTotalIndependienteAños.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalIndependienteAños.SyS.AllowNullValue = True
        Me.txtTotalIndependienteAños.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIndependienteAños.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalIndependienteAños.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalIndependienteAños.SyS.FormatText = Nothing
        Me.txtTotalIndependienteAños.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalIndependienteAños.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalIndependienteAños.TabIndex = 11
        Me.txtTotalIndependienteAños.TabStop = False
        Me.txtTotalIndependienteAños.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalPublicoMeses
        '
        Me.txtTotalPublicoMeses.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoMeses.Location = New System.Drawing.Point(197, 33)
        Me.txtTotalPublicoMeses.MaxLength = 23
        Me.txtTotalPublicoMeses.Name = "txtTotalPublicoMeses"
        Me.txtTotalPublicoMeses.ReadOnly = True
        Me.txtTotalPublicoMeses.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalPublicoMeses.SyS.AllowNullValue = True
        Me.txtTotalPublicoMeses.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoMeses.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoMeses.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalPublicoMeses.SyS.FormatText = Nothing
        Me.txtTotalPublicoMeses.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalPublicoMeses.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalPublicoMeses.TabIndex = 4
        Me.txtTotalPublicoMeses.TabStop = False
        Me.txtTotalPublicoMeses.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalPublicoAños
        '
        Me.txtTotalPublicoAños.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoAños.Location = New System.Drawing.Point(155, 33)
        Me.txtTotalPublicoAños.MaxLength = 23
        Me.txtTotalPublicoAños.Name = "txtTotalPublicoAños"
        Me.txtTotalPublicoAños.ReadOnly = True
        Me.txtTotalPublicoAños.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalPublicoAños.SyS.AllowNullValue = True
        Me.txtTotalPublicoAños.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoAños.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtTotalPublicoAños.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtTotalPublicoAños.SyS.FormatText = Nothing
        Me.txtTotalPublicoAños.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTotalPublicoAños.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTotalPublicoAños.TabIndex = 3
        Me.txtTotalPublicoAños.TabStop = False
        Me.txtTotalPublicoAños.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(155, 15)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(38, 13)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "Años"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(197, 15)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(38, 13)
        Me.Label48.TabIndex = 1
        Me.Label48.Text = "Meses"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnInsertaHttp
        '
        Me.btnInsertaHttp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInsertaHttp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInsertaHttp.Location = New System.Drawing.Point(692, 334)
        Me.btnInsertaHttp.Name = "btnInsertaHttp"
        Me.btnInsertaHttp.Size = New System.Drawing.Size(76, 24)
        Me.btnInsertaHttp.TabIndex = 40
        Me.btnInsertaHttp.TabStop = False
        Me.btnInsertaHttp.Text = "http://www."
        Me.ToolTip1.SetToolTip(Me.btnInsertaHttp, "Inserta http://www. en la página de la empresa")

    End Sub

End Class
