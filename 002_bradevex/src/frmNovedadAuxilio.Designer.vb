<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNovedadAuxilio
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.grp = New System.Windows.Forms.GroupBox
        Me.cboSeccion = New SySObjects.SySComboBox
        Me.cboPeriodo = New SySObjects.SySComboBox
        Me.txtIdentificacion = New SySObjects.SySTextBox
        Me.txtPersonal = New SySObjects.SySTextBox
        Me.btnBuscar = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbtIdentificacion = New SySObjects.SySRadioButton
        Me.rbtTercero = New SySObjects.SySRadioButton
        Me.dgvNovedadAuxilio = New System.Windows.Forms.DataGridView
        Me.ide_novedad_auxilio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.val_novedad_auxilio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ide_auxilio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_auxilio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ide_periodo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.per_desde = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.per_hasta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.per_cerrado = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MainMenu1.SuspendLayout()
        Me.grp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvNovedadAuxilio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(804, 24)
        Me.MainMenu1.TabIndex = 11
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep1, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmBuscar, Me.tsmSep4, Me.tsmImprimir, Me.tsmSep5, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmNuevo.Size = New System.Drawing.Size(170, 22)
        Me.tsmNuevo.Text = "&Nuevo"
        '
        'tsmSep1
        '
        Me.tsmSep1.Name = "tsmSep1"
        Me.tsmSep1.Size = New System.Drawing.Size(167, 6)
        '
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmModificar.Size = New System.Drawing.Size(170, 22)
        Me.tsmModificar.Text = "&Modificar"
        '
        'tsmEliminar
        '
        Me.tsmEliminar.Name = "tsmEliminar"
        Me.tsmEliminar.Size = New System.Drawing.Size(170, 22)
        Me.tsmEliminar.Text = "&Eliminar"
        '
        'tsmSep3
        '
        Me.tsmSep3.Name = "tsmSep3"
        Me.tsmSep3.Size = New System.Drawing.Size(167, 6)
        '
        'tsmBuscar
        '
        Me.tsmBuscar.Name = "tsmBuscar"
        Me.tsmBuscar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.tsmBuscar.Size = New System.Drawing.Size(170, 22)
        Me.tsmBuscar.Text = "&Buscar"
        '
        'tsmSep4
        '
        Me.tsmSep4.Name = "tsmSep4"
        Me.tsmSep4.Size = New System.Drawing.Size(167, 6)
        '
        'tsmImprimir
        '
        Me.tsmImprimir.Name = "tsmImprimir"
        Me.tsmImprimir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmImprimir.Size = New System.Drawing.Size(170, 22)
        Me.tsmImprimir.Text = "Im&primir"
        '
        'tsmSep5
        '
        Me.tsmSep5.Name = "tsmSep5"
        Me.tsmSep5.Size = New System.Drawing.Size(167, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'grp
        '
        Me.grp.BackColor = System.Drawing.SystemColors.Control
        Me.grp.Controls.Add(Me.cboSeccion)
        Me.grp.Controls.Add(Me.cboPeriodo)
        Me.grp.Controls.Add(Me.txtIdentificacion)
        Me.grp.Controls.Add(Me.txtPersonal)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.Panel1)
        Me.grp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp.Location = New System.Drawing.Point(104, 4)
        Me.grp.Name = "grp"
        Me.grp.Padding = New System.Windows.Forms.Padding(0)
        Me.grp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp.Size = New System.Drawing.Size(536, 140)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'cboSeccion
        '
        Me.cboSeccion.SyS.AllowNullValue = False
        Me.cboSeccion.SyS.AutoTab = True
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(120, 16)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(296, 21)
        Me.cboSeccion.TabIndex = 1
        '
        'cboPeriodo
        '
        Me.cboPeriodo.SyS.AllowNullValue = False
        Me.cboPeriodo.SyS.AutoTab = True
        Me.cboPeriodo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPeriodo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriodo.FormattingEnabled = True
        Me.cboPeriodo.Location = New System.Drawing.Point(120, 48)
        Me.cboPeriodo.Name = "cboPeriodo"
        Me.cboPeriodo.Size = New System.Drawing.Size(296, 21)
        Me.cboPeriodo.TabIndex = 2
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.SyS.AdditionalChar = ""
        Me.txtIdentificacion.SyS.AllowNegative = False
        Me.txtIdentificacion.SyS.AllowNullValue = True
        Me.txtIdentificacion.SyS.AutoSelect = True
        Me.txtIdentificacion.SyS.AutoTab = True
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySAlpha
        Me.txtIdentificacion.Enabled = False
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.SySNone
        Me.txtIdentificacion.Location = New System.Drawing.Point(120, 108)
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.SyS.NullValue = ""
        Me.txtIdentificacion.SyS.OmitChar = ""
        Me.txtIdentificacion.SyS.PadLeft = ""
        Me.txtIdentificacion.SyS.PadRight = ""
        Me.txtIdentificacion.Size = New System.Drawing.Size(296, 20)
        Me.txtIdentificacion.TabIndex = 4
        Me.txtIdentificacion.SyS.TotalWidthLeft = 0
        Me.txtIdentificacion.SyS.TotalWidthLeft = 0
        Me.txtIdentificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.SySNoBlanks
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
        Me.txtPersonal.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySAlpha
        Me.txtPersonal.Enabled = False
        Me.txtPersonal.SyS.FormatText = Nothing
        Me.txtPersonal.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.SySNone
        Me.txtPersonal.Location = New System.Drawing.Point(120, 80)
        Me.txtPersonal.Name = "txtPersonal"
        Me.txtPersonal.SyS.NullValue = ""
        Me.txtPersonal.SyS.OmitChar = ""
        Me.txtPersonal.SyS.PadLeft = ""
        Me.txtPersonal.SyS.PadRight = ""
        Me.txtPersonal.Size = New System.Drawing.Size(296, 20)
        Me.txtPersonal.TabIndex = 3
        Me.txtPersonal.SyS.TotalWidthLeft = 0
        Me.txtPersonal.SyS.TotalWidthLeft = 0
        Me.txtPersonal.SyS.Trim = SySObjects.SySTextBox.TrimChars.SySNoBlanks
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(428, 56)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnBuscar.TabIndex = 5
        Me.btnBuscar.Text = "&Buscar"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.rbtIdentificacion)
        Me.Panel1.Controls.Add(Me.rbtTercero)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(108, 128)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Sección nómina:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Periodo pago:"
        '
        'rbtIdentificacion
        '
        Me.rbtIdentificacion.AutoSize = True
        Me.rbtIdentificacion.SyS.AutoTab = True
        Me.rbtIdentificacion.Location = New System.Drawing.Point(8, 104)
        Me.rbtIdentificacion.Name = "rbtIdentificacion"
        Me.rbtIdentificacion.Size = New System.Drawing.Size(91, 17)
        Me.rbtIdentificacion.TabIndex = 3
        Me.rbtIdentificacion.Text = "&Identificación:"
        Me.rbtIdentificacion.UseVisualStyleBackColor = True
        '
        'rbtTercero
        '
        Me.rbtTercero.AutoSize = True
        Me.rbtTercero.SyS.AutoTab = True
        Me.rbtTercero.Checked = True
        Me.rbtTercero.Location = New System.Drawing.Point(8, 76)
        Me.rbtTercero.Name = "rbtTercero"
        Me.rbtTercero.Size = New System.Drawing.Size(69, 17)
        Me.rbtTercero.TabIndex = 2
        Me.rbtTercero.TabStop = True
        Me.rbtTercero.Text = "&Personal:"
        Me.rbtTercero.UseVisualStyleBackColor = True
        '
        'dgvNovedadAuxilio
        '
        Me.dgvNovedadAuxilio.AllowUserToAddRows = False
        Me.dgvNovedadAuxilio.AllowUserToDeleteRows = False
        Me.dgvNovedadAuxilio.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvNovedadAuxilio.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNovedadAuxilio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_novedad_auxilio, Me.cod_ter, Me.nit_ter, Me.nom_ter, Me.val_novedad_auxilio, Me.ide_auxilio, Me.nom_auxilio, Me.ide_periodo, Me.per_desde, Me.per_hasta, Me.per_cerrado})
        Me.dgvNovedadAuxilio.Location = New System.Drawing.Point(16, 192)
        Me.dgvNovedadAuxilio.Name = "dgvNovedadAuxilio"
        Me.dgvNovedadAuxilio.ReadOnly = True
        Me.dgvNovedadAuxilio.RowTemplate.Height = 18
        Me.dgvNovedadAuxilio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNovedadAuxilio.Size = New System.Drawing.Size(627, 127)
        Me.dgvNovedadAuxilio.TabIndex = 1
        '
        'ide_novedad_auxilio
        '
        Me.ide_novedad_auxilio.DataPropertyName = "ide_novedad_auxilio"
        Me.ide_novedad_auxilio.HeaderText = "ide_novedad_auxilio"
        Me.ide_novedad_auxilio.Name = "ide_novedad_auxilio"
        Me.ide_novedad_auxilio.ReadOnly = True
        '
        'cod_ter
        '
        Me.cod_ter.DataPropertyName = "cod_ter"
        Me.cod_ter.HeaderText = "Codigo"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_ter.Width = 50
        '
        'nit_ter
        '
        Me.nit_ter.DataPropertyName = "nit_ter"
        Me.nit_ter.HeaderText = "Identificación"
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        Me.nit_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nit_ter.Width = 80
        '
        'nom_ter
        '
        Me.nom_ter.DataPropertyName = "nom_ter"
        Me.nom_ter.HeaderText = "Nombre"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_ter.Width = 250
        '
        'val_novedad_auxilio
        '
        Me.val_novedad_auxilio.DataPropertyName = "val_novedad_auxilio"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.val_novedad_auxilio.DefaultCellStyle = DataGridViewCellStyle2
        Me.val_novedad_auxilio.HeaderText = "Valor novedad"
        Me.val_novedad_auxilio.Name = "val_novedad_auxilio"
        Me.val_novedad_auxilio.ReadOnly = True
        Me.val_novedad_auxilio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ide_auxilio
        '
        Me.ide_auxilio.DataPropertyName = "ide_auxilio"
        Me.ide_auxilio.HeaderText = "ide_auxilio"
        Me.ide_auxilio.Name = "ide_auxilio"
        Me.ide_auxilio.ReadOnly = True
        '
        'nom_auxilio
        '
        Me.nom_auxilio.DataPropertyName = "nom_auxilio"
        Me.nom_auxilio.HeaderText = "Auxilio"
        Me.nom_auxilio.Name = "nom_auxilio"
        Me.nom_auxilio.ReadOnly = True
        Me.nom_auxilio.Width = 200
        '
        'ide_periodo
        '
        Me.ide_periodo.DataPropertyName = "ide_periodo"
        Me.ide_periodo.HeaderText = "ide_periodo"
        Me.ide_periodo.Name = "ide_periodo"
        Me.ide_periodo.ReadOnly = True
        '
        'per_desde
        '
        Me.per_desde.DataPropertyName = "per_desde"
        DataGridViewCellStyle3.Format = "dd - MMM - yyyy"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.per_desde.DefaultCellStyle = DataGridViewCellStyle3
        Me.per_desde.HeaderText = "Desde"
        Me.per_desde.Name = "per_desde"
        Me.per_desde.ReadOnly = True
        '
        'per_hasta
        '
        Me.per_hasta.DataPropertyName = "per_hasta"
        DataGridViewCellStyle4.Format = "dd - MMM - yyyy"
        Me.per_hasta.DefaultCellStyle = DataGridViewCellStyle4
        Me.per_hasta.HeaderText = "Hasta"
        Me.per_hasta.Name = "per_hasta"
        Me.per_hasta.ReadOnly = True
        '
        'per_cerrado
        '
        Me.per_cerrado.DataPropertyName = "per_cerrado"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Red
        Me.per_cerrado.DefaultCellStyle = DataGridViewCellStyle5
        Me.per_cerrado.HeaderText = "Cerrado"
        Me.per_cerrado.Name = "per_cerrado"
        Me.per_cerrado.ReadOnly = True
        Me.per_cerrado.Width = 70
        '
        'frmNovedadAuxilio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(668, 348)
        Me.Controls.Add(Me.dgvNovedadAuxilio)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmNovedadAuxilio"
        Me.Text = "Novedades en auxilios"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvNovedadAuxilio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmBuscar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmImprimir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents grp As System.Windows.Forms.GroupBox
    Friend WithEvents txtPersonal As SySObjects.SySTextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents rbtTercero As SySObjects.SySRadioButton
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents rbtIdentificacion As SySObjects.SySRadioButton
    Friend WithEvents cboPeriodo As SySObjects.SySComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvNovedadAuxilio As System.Windows.Forms.DataGridView
    Friend WithEvents ide_novedad_auxilio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_novedad_auxilio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_auxilio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_auxilio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_periodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents per_desde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents per_hasta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents per_cerrado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
