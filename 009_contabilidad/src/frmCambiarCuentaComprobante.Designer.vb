<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCambiarCuentaComprobante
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
    Friend WithEvents cboComprobante As SySObjects.SySComboBox

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cboComprobante = New SySObjects.SySComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.btnSeleccionarCuentaCambio = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumero = New SySObjects.SySTextBox()
        Me.dgvMovimientos = New System.Windows.Forms.DataGridView()
        Me.ide_det = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cue_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deb_det = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cre_det = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp2 = New System.Windows.Forms.GroupBox()
        Me.btnSeleccionarCuentaCambioNuevaniif = New System.Windows.Forms.Button()
        Me.txtCuentaniif = New SySObjects.SySTextBox()
        Me.txtCuentaNuevaniif = New SySObjects.SySTextBox()
        Me.btnSeleccionarCuentaCambioNueva = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCuenta = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCuentaNueva = New SySObjects.SySTextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        CType(Me.dgvMovimientos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp2.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboComprobante
        '
        Me.cboComprobante.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboComprobante.FormattingEnabled = True
        Me.cboComprobante.Location = New System.Drawing.Point(8, 32)
        Me.cboComprobante.Name = "cboComprobante"
        Me.cboComprobante.Size = New System.Drawing.Size(616, 21)
        Me.cboComprobante.SyS.AllowNullValue = False
        Me.cboComprobante.SyS.AutoTab = True
        Me.cboComprobante.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboComprobante.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboComprobante.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Comprobante:"
        '
        'grp
        '
        Me.grp.Controls.Add(Me.lblFecha)
        Me.grp.Controls.Add(Me.btnSeleccionarCuentaCambio)
        Me.grp.Controls.Add(Me.Label3)
        Me.grp.Controls.Add(Me.txtDescripcion)
        Me.grp.Controls.Add(Me.Label2)
        Me.grp.Controls.Add(Me.txtNumero)
        Me.grp.Controls.Add(Me.cboComprobante)
        Me.grp.Controls.Add(Me.Label1)
        Me.grp.Location = New System.Drawing.Point(4, 4)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(632, 108)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Location = New System.Drawing.Point(276, 60)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(10, 13)
        Me.lblFecha.TabIndex = 8
        Me.lblFecha.Text = "-"
        Me.lblFecha.Visible = False
        '
        'btnSeleccionarCuentaCambio
        '
        Me.btnSeleccionarCuentaCambio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCuentaCambio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCuentaCambio.Location = New System.Drawing.Point(110, 80)
        Me.btnSeleccionarCuentaCambio.Name = "btnSeleccionarCuentaCambio"
        Me.btnSeleccionarCuentaCambio.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCuentaCambio.TabIndex = 4
        Me.btnSeleccionarCuentaCambio.Text = "..."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(141, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Descripción:"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BackColor = System.Drawing.SystemColors.Control
        Me.txtDescripcion.Location = New System.Drawing.Point(141, 80)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.ReadOnly = True
        Me.txtDescripcion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescripcion.Size = New System.Drawing.Size(479, 20)
        Me.txtDescripcion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtDescripcion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtDescripcion.SyS.FormatText = Nothing
        Me.txtDescripcion.SyS.MaxValue = 0R
        Me.txtDescripcion.SyS.MinValue = 0R
        Me.txtDescripcion.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Comprobante:"
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(8, 80)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(100, 20)
        Me.txtNumero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumero.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtNumero.SyS.FormatText = Nothing
        Me.txtNumero.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtNumero.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtNumero.TabIndex = 3
        '
        'dgvMovimientos
        '
        Me.dgvMovimientos.AllowUserToAddRows = False
        Me.dgvMovimientos.AllowUserToDeleteRows = False
        Me.dgvMovimientos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvMovimientos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMovimientos.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvMovimientos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMovimientos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_det, Me.cod_cue, Me.nom_cue, Me.cod_cue_niif, Me.nom_cue_niif, Me.deb_det, Me.cre_det})
        Me.dgvMovimientos.Location = New System.Drawing.Point(4, 116)
        Me.dgvMovimientos.MultiSelect = False
        Me.dgvMovimientos.Name = "dgvMovimientos"
        Me.dgvMovimientos.ReadOnly = True
        Me.dgvMovimientos.RowHeadersWidth = 24
        Me.dgvMovimientos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvMovimientos.RowTemplate.Height = 18
        Me.dgvMovimientos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMovimientos.Size = New System.Drawing.Size(632, 313)
        Me.dgvMovimientos.TabIndex = 3
        '
        'ide_det
        '
        Me.ide_det.HeaderText = "ide_det"
        Me.ide_det.Name = "ide_det"
        Me.ide_det.ReadOnly = True
        Me.ide_det.Visible = False
        '
        'cod_cue
        '
        Me.cod_cue.HeaderText = "Código"
        Me.cod_cue.Name = "cod_cue"
        Me.cod_cue.ReadOnly = True
        Me.cod_cue.Width = 99
        '
        'nom_cue
        '
        Me.nom_cue.HeaderText = "Cuenta"
        Me.nom_cue.Name = "nom_cue"
        Me.nom_cue.ReadOnly = True
        Me.nom_cue.Width = 200
        '
        'cod_cue_niif
        '
        Me.cod_cue_niif.HeaderText = "Codigo NIIF"
        Me.cod_cue_niif.Name = "cod_cue_niif"
        Me.cod_cue_niif.ReadOnly = True
        Me.cod_cue_niif.Visible = False
        '
        'nom_cue_niif
        '
        Me.nom_cue_niif.HeaderText = "Cuenta NIIF"
        Me.nom_cue_niif.Name = "nom_cue_niif"
        Me.nom_cue_niif.ReadOnly = True
        Me.nom_cue_niif.Visible = False
        Me.nom_cue_niif.Width = 200
        '
        'deb_det
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = "0"
        Me.deb_det.DefaultCellStyle = DataGridViewCellStyle2
        Me.deb_det.HeaderText = "Débito"
        Me.deb_det.Name = "deb_det"
        Me.deb_det.ReadOnly = True
        Me.deb_det.Width = 117
        '
        'cre_det
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.cre_det.DefaultCellStyle = DataGridViewCellStyle3
        Me.cre_det.HeaderText = "Crédito"
        Me.cre_det.Name = "cre_det"
        Me.cre_det.ReadOnly = True
        Me.cre_det.Width = 117
        '
        'grp2
        '
        Me.grp2.Controls.Add(Me.btnSeleccionarCuentaCambioNuevaniif)
        Me.grp2.Controls.Add(Me.txtCuentaniif)
        Me.grp2.Controls.Add(Me.txtCuentaNuevaniif)
        Me.grp2.Controls.Add(Me.btnSeleccionarCuentaCambioNueva)
        Me.grp2.Controls.Add(Me.Label4)
        Me.grp2.Controls.Add(Me.txtCuenta)
        Me.grp2.Controls.Add(Me.Label5)
        Me.grp2.Controls.Add(Me.txtCuentaNueva)
        Me.grp2.Enabled = False
        Me.grp2.Location = New System.Drawing.Point(4, 435)
        Me.grp2.Name = "grp2"
        Me.grp2.Size = New System.Drawing.Size(632, 99)
        Me.grp2.TabIndex = 1
        Me.grp2.TabStop = False
        '
        'btnSeleccionarCuentaCambioNuevaniif
        '
        Me.btnSeleccionarCuentaCambioNuevaniif.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCuentaCambioNuevaniif.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCuentaCambioNuevaniif.Location = New System.Drawing.Point(111, 72)
        Me.btnSeleccionarCuentaCambioNuevaniif.Name = "btnSeleccionarCuentaCambioNuevaniif"
        Me.btnSeleccionarCuentaCambioNuevaniif.Size = New System.Drawing.Size(28, 21)
        Me.btnSeleccionarCuentaCambioNuevaniif.TabIndex = 7
        Me.btnSeleccionarCuentaCambioNuevaniif.Text = "..."
        Me.btnSeleccionarCuentaCambioNuevaniif.Visible = False
        '
        'txtCuentaniif
        '
        Me.txtCuentaniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaniif.Location = New System.Drawing.Point(141, 73)
        Me.txtCuentaniif.Name = "txtCuentaniif"
        Me.txtCuentaniif.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCuentaniif.Size = New System.Drawing.Size(479, 20)
        Me.txtCuentaniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtCuentaniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtCuentaniif.SyS.FormatText = Nothing
        Me.txtCuentaniif.SyS.MaxValue = 0R
        Me.txtCuentaniif.SyS.MinValue = 0R
        Me.txtCuentaniif.TabIndex = 6
        Me.txtCuentaniif.Visible = False
        '
        'txtCuentaNuevaniif
        '
        Me.txtCuentaNuevaniif.Location = New System.Drawing.Point(11, 73)
        Me.txtCuentaNuevaniif.Name = "txtCuentaNuevaniif"
        Me.txtCuentaNuevaniif.Size = New System.Drawing.Size(100, 20)
        Me.txtCuentaNuevaniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaNuevaniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaNuevaniif.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtCuentaNuevaniif.SyS.FormatText = Nothing
        Me.txtCuentaNuevaniif.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCuentaNuevaniif.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCuentaNuevaniif.TabIndex = 5
        Me.txtCuentaNuevaniif.Visible = False
        '
        'btnSeleccionarCuentaCambioNueva
        '
        Me.btnSeleccionarCuentaCambioNueva.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCuentaCambioNueva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCuentaCambioNueva.Location = New System.Drawing.Point(111, 36)
        Me.btnSeleccionarCuentaCambioNueva.Name = "btnSeleccionarCuentaCambioNueva"
        Me.btnSeleccionarCuentaCambioNueva.Size = New System.Drawing.Size(28, 21)
        Me.btnSeleccionarCuentaCambioNueva.TabIndex = 2
        Me.btnSeleccionarCuentaCambioNueva.Text = "..."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(141, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Cuenta:"
        '
        'txtCuenta
        '
        Me.txtCuenta.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuenta.Location = New System.Drawing.Point(141, 36)
        Me.txtCuenta.Name = "txtCuenta"
        Me.txtCuenta.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCuenta.Size = New System.Drawing.Size(479, 20)
        Me.txtCuenta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtCuenta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtCuenta.SyS.FormatText = Nothing
        Me.txtCuenta.SyS.MaxValue = 0R
        Me.txtCuenta.SyS.MinValue = 0R
        Me.txtCuenta.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Código nuevo:"
        '
        'txtCuentaNueva
        '
        Me.txtCuentaNueva.Location = New System.Drawing.Point(10, 36)
        Me.txtCuentaNueva.Name = "txtCuentaNueva"
        Me.txtCuentaNueva.Size = New System.Drawing.Size(100, 20)
        Me.txtCuentaNueva.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaNueva.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaNueva.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtCuentaNueva.SyS.FormatText = Nothing
        Me.txtCuentaNueva.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCuentaNueva.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCuentaNueva.TabIndex = 1
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(327, 540)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(223, 540)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 2
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.stb.Location = New System.Drawing.Point(0, 567)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(640, 22)
        Me.stb.TabIndex = 4
        Me.stb.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        Me.pgb.Visible = False
        '
        'stbTotal
        '
        Me.stbTotal.Name = "stbTotal"
        Me.stbTotal.Size = New System.Drawing.Size(10, 17)
        Me.stbTotal.Text = " "
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ide_det"
        Me.DataGridViewTextBoxColumn1.HeaderText = "ide_det"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "cod_cue"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 99
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "nom_cue"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Cuenta"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 250
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "deb_det"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DarkBlue
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn4.HeaderText = "Débito"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 118
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "cre_det"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.DarkBlue
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn5.HeaderText = "Crédito"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 118
        '
        'frmCambiarCuentaComprobante
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(640, 589)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.grp2)
        Me.Controls.Add(Me.dgvMovimientos)
        Me.Controls.Add(Me.grp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCambiarCuentaComprobante"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambiar cuenta comprobante"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        CType(Me.dgvMovimientos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp2.ResumeLayout(False)
        Me.grp2.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grp As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumero As SySObjects.SySTextBox
    Friend WithEvents dgvMovimientos As System.Windows.Forms.DataGridView
    Friend WithEvents grp2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCuenta As SySObjects.SySTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCuentaNueva As SySObjects.SySTextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents btnSeleccionarCuentaCambio As System.Windows.Forms.Button
    Friend WithEvents btnSeleccionarCuentaCambioNueva As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stbTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents btnSeleccionarCuentaCambioNuevaniif As Button
    Friend WithEvents txtCuentaniif As SySObjects.SySTextBox
    Friend WithEvents txtCuentaNuevaniif As SySObjects.SySTextBox
    Friend WithEvents ide_det As DataGridViewTextBoxColumn
    Friend WithEvents cod_cue As DataGridViewTextBoxColumn
    Friend WithEvents nom_cue As DataGridViewTextBoxColumn
    Friend WithEvents cod_cue_niif As DataGridViewTextBoxColumn
    Friend WithEvents nom_cue_niif As DataGridViewTextBoxColumn
    Friend WithEvents deb_det As DataGridViewTextBoxColumn
    Friend WithEvents cre_det As DataGridViewTextBoxColumn
End Class
