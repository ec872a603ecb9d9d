<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServicioRegistro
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoArticuloServicio = New SySObjects.SySTextBox()
        Me.txtArticuloServicio = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboSubgrupo = New SySObjects.SySComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboGrupo = New SySObjects.SySComboBox()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbcArticulo = New System.Windows.Forms.TabPage()
        Me.txtPrecio = New SySObjects.SySTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtIVA = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbcFactura = New System.Windows.Forms.TabPage()
        Me.chkSeleccionarTodoFacturacion = New SySObjects.SySCheckBox()
        Me.dgvEgreso = New System.Windows.Forms.DataGridView()
        Me.cod_tipo_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aplica_egreso = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.nom_tipo_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbcAnulacionFactura = New System.Windows.Forms.TabPage()
        Me.chkSeleccionarTodoAnulacionFacturacion = New SySObjects.SySCheckBox()
        Me.dgvAnulacion = New System.Windows.Forms.DataGridView()
        Me.cod_tipo_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aplica_anulacion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.nom_tipo_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbc.SuspendLayout()
        Me.tbcArticulo.SuspendLayout()
        Me.tbcFactura.SuspendLayout()
        CType(Me.dgvEgreso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcAnulacionFactura.SuspendLayout()
        CType(Me.dgvAnulacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(8, 22)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(43, 13)
        Me._Label1_1.TabIndex = 4
        Me._Label1_1.Text = "Código:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(315, 262)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(219, 262)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Servicio:"
        '
        'txtCodigoArticuloServicio
        '
        Me.txtCodigoArticuloServicio.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigoArticuloServicio.Location = New System.Drawing.Point(68, 18)
        Me.txtCodigoArticuloServicio.MaxLength = 20
        Me.txtCodigoArticuloServicio.Name = "txtCodigoArticuloServicio"
        Me.txtCodigoArticuloServicio.Size = New System.Drawing.Size(524, 20)
        Me.txtCodigoArticuloServicio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoArticuloServicio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoArticuloServicio.SyS.FormatText = Nothing
        Me.txtCodigoArticuloServicio.SyS.MaxValue = 0R
        Me.txtCodigoArticuloServicio.SyS.MinValue = 0R
        Me.txtCodigoArticuloServicio.TabIndex = 5
        '
        'txtArticuloServicio
        '
        Me.txtArticuloServicio.Location = New System.Drawing.Point(68, 44)
        Me.txtArticuloServicio.MaxLength = 2000
        Me.txtArticuloServicio.Multiline = True
        Me.txtArticuloServicio.Name = "txtArticuloServicio"
        Me.txtArticuloServicio.Size = New System.Drawing.Size(524, 20)
        Me.txtArticuloServicio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticuloServicio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticuloServicio.SyS.FormatText = Nothing
        Me.txtArticuloServicio.SyS.MaxValue = 0R
        Me.txtArticuloServicio.SyS.MinValue = 0R
        Me.txtArticuloServicio.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Subgrupo:"
        '
        'cboSubgrupo
        '
        Me.cboSubgrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubgrupo.FormattingEnabled = True
        Me.cboSubgrupo.Location = New System.Drawing.Point(68, 96)
        Me.cboSubgrupo.Name = "cboSubgrupo"
        Me.cboSubgrupo.Size = New System.Drawing.Size(524, 21)
        Me.cboSubgrupo.SyS.AllowNullValue = False
        Me.cboSubgrupo.SyS.AutoTab = True
        Me.cboSubgrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSubgrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSubgrupo.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Grupo:"
        '
        'cboGrupo
        '
        Me.cboGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrupo.FormattingEnabled = True
        Me.cboGrupo.Location = New System.Drawing.Point(68, 70)
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.Size = New System.Drawing.Size(524, 21)
        Me.cboGrupo.SyS.AllowNullValue = False
        Me.cboGrupo.SyS.AutoTab = True
        Me.cboGrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboGrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboGrupo.TabIndex = 9
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbcArticulo)
        Me.tbc.Controls.Add(Me.tbcFactura)
        Me.tbc.Controls.Add(Me.tbcAnulacionFactura)
        Me.tbc.Location = New System.Drawing.Point(4, 5)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(612, 244)
        Me.tbc.TabIndex = 0
        '
        'tbcArticulo
        '
        Me.tbcArticulo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbcArticulo.Controls.Add(Me.txtPrecio)
        Me.tbcArticulo.Controls.Add(Me.Label13)
        Me.tbcArticulo.Controls.Add(Me.txtIVA)
        Me.tbcArticulo.Controls.Add(Me.Label6)
        Me.tbcArticulo.Controls.Add(Me.Label4)
        Me.tbcArticulo.Controls.Add(Me.txtArticuloServicio)
        Me.tbcArticulo.Controls.Add(Me.cboSubgrupo)
        Me.tbcArticulo.Controls.Add(Me._Label1_1)
        Me.tbcArticulo.Controls.Add(Me.Label5)
        Me.tbcArticulo.Controls.Add(Me.Label1)
        Me.tbcArticulo.Controls.Add(Me.cboGrupo)
        Me.tbcArticulo.Controls.Add(Me.txtCodigoArticuloServicio)
        Me.tbcArticulo.Location = New System.Drawing.Point(4, 22)
        Me.tbcArticulo.Name = "tbcArticulo"
        Me.tbcArticulo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbcArticulo.Size = New System.Drawing.Size(604, 218)
        Me.tbcArticulo.TabIndex = 0
        Me.tbcArticulo.Text = "Servicio"
        '
        'txtPrecio
        '
        Me.txtPrecio.Location = New System.Drawing.Point(68, 123)
        Me.txtPrecio.MaxLength = 10
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(133, 20)
        Me.txtPrecio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPrecio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPrecio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.System_Decimal
        Me.txtPrecio.SyS.FormatText = Nothing
        Me.txtPrecio.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtPrecio.SyS.MinValue = -9.223372036854776E+18R
        Me.txtPrecio.SyS.NullValue = "0"
        Me.txtPrecio.TabIndex = 33
        Me.txtPrecio.Text = "0"
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Precio:"
        '
        'txtIVA
        '
        Me.txtIVA.Location = New System.Drawing.Point(260, 123)
        Me.txtIVA.MaxLength = 10
        Me.txtIVA.Name = "txtIVA"
        Me.txtIVA.Size = New System.Drawing.Size(75, 20)
        Me.txtIVA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIVA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIVA.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.System_Decimal
        Me.txtIVA.SyS.FormatText = Nothing
        Me.txtIVA.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtIVA.SyS.MinValue = -9.223372036854776E+18R
        Me.txtIVA.SyS.NullValue = "0"
        Me.txtIVA.TabIndex = 35
        Me.txtIVA.Text = "0"
        Me.txtIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(214, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "IVA (%):"
        '
        'tbcFactura
        '
        Me.tbcFactura.Controls.Add(Me.chkSeleccionarTodoFacturacion)
        Me.tbcFactura.Controls.Add(Me.dgvEgreso)
        Me.tbcFactura.Location = New System.Drawing.Point(4, 22)
        Me.tbcFactura.Name = "tbcFactura"
        Me.tbcFactura.Size = New System.Drawing.Size(604, 218)
        Me.tbcFactura.TabIndex = 2
        Me.tbcFactura.Text = "Facturación"
        Me.tbcFactura.UseVisualStyleBackColor = True
        '
        'chkSeleccionarTodoFacturacion
        '
        Me.chkSeleccionarTodoFacturacion.AutoSize = True
        Me.chkSeleccionarTodoFacturacion.Location = New System.Drawing.Point(12, 8)
        Me.chkSeleccionarTodoFacturacion.Name = "chkSeleccionarTodoFacturacion"
        Me.chkSeleccionarTodoFacturacion.Size = New System.Drawing.Size(106, 17)
        Me.chkSeleccionarTodoFacturacion.TabIndex = 0
        Me.chkSeleccionarTodoFacturacion.Text = "Seleccionar todo"
        Me.chkSeleccionarTodoFacturacion.UseVisualStyleBackColor = True
        '
        'dgvEgreso
        '
        Me.dgvEgreso.AllowUserToAddRows = False
        Me.dgvEgreso.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvEgreso.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvEgreso.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvEgreso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEgreso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_tipo_egreso, Me.aplica_egreso, Me.nom_tipo_egreso})
        Me.dgvEgreso.Location = New System.Drawing.Point(8, 30)
        Me.dgvEgreso.Name = "dgvEgreso"
        Me.dgvEgreso.RowHeadersVisible = False
        Me.dgvEgreso.RowHeadersWidth = 24
        Me.dgvEgreso.RowTemplate.Height = 18
        Me.dgvEgreso.Size = New System.Drawing.Size(584, 182)
        Me.dgvEgreso.TabIndex = 1
        '
        'cod_tipo_egreso
        '
        Me.cod_tipo_egreso.DataPropertyName = "cod_tipo_egreso"
        Me.cod_tipo_egreso.HeaderText = "Código"
        Me.cod_tipo_egreso.Name = "cod_tipo_egreso"
        Me.cod_tipo_egreso.ReadOnly = True
        Me.cod_tipo_egreso.Visible = False
        '
        'aplica_egreso
        '
        Me.aplica_egreso.DataPropertyName = "aplica_egreso"
        Me.aplica_egreso.HeaderText = "Aplica"
        Me.aplica_egreso.Name = "aplica_egreso"
        Me.aplica_egreso.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.aplica_egreso.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.aplica_egreso.Width = 50
        '
        'nom_tipo_egreso
        '
        Me.nom_tipo_egreso.DataPropertyName = "nom_tipo_egreso"
        Me.nom_tipo_egreso.HeaderText = "Tipo de egreso"
        Me.nom_tipo_egreso.Name = "nom_tipo_egreso"
        Me.nom_tipo_egreso.ReadOnly = True
        Me.nom_tipo_egreso.Width = 480
        '
        'tbcAnulacionFactura
        '
        Me.tbcAnulacionFactura.Controls.Add(Me.chkSeleccionarTodoAnulacionFacturacion)
        Me.tbcAnulacionFactura.Controls.Add(Me.dgvAnulacion)
        Me.tbcAnulacionFactura.Location = New System.Drawing.Point(4, 22)
        Me.tbcAnulacionFactura.Name = "tbcAnulacionFactura"
        Me.tbcAnulacionFactura.Size = New System.Drawing.Size(604, 218)
        Me.tbcAnulacionFactura.TabIndex = 3
        Me.tbcAnulacionFactura.Text = "Anulación facturación"
        Me.tbcAnulacionFactura.UseVisualStyleBackColor = True
        '
        'chkSeleccionarTodoAnulacionFacturacion
        '
        Me.chkSeleccionarTodoAnulacionFacturacion.AutoSize = True
        Me.chkSeleccionarTodoAnulacionFacturacion.Location = New System.Drawing.Point(14, 7)
        Me.chkSeleccionarTodoAnulacionFacturacion.Name = "chkSeleccionarTodoAnulacionFacturacion"
        Me.chkSeleccionarTodoAnulacionFacturacion.Size = New System.Drawing.Size(106, 17)
        Me.chkSeleccionarTodoAnulacionFacturacion.TabIndex = 2
        Me.chkSeleccionarTodoAnulacionFacturacion.Text = "Seleccionar todo"
        Me.chkSeleccionarTodoAnulacionFacturacion.UseVisualStyleBackColor = True
        '
        'dgvAnulacion
        '
        Me.dgvAnulacion.AllowUserToAddRows = False
        Me.dgvAnulacion.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvAnulacion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvAnulacion.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvAnulacion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAnulacion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_tipo_ingreso, Me.aplica_anulacion, Me.nom_tipo_ingreso})
        Me.dgvAnulacion.Location = New System.Drawing.Point(10, 29)
        Me.dgvAnulacion.Name = "dgvAnulacion"
        Me.dgvAnulacion.RowHeadersVisible = False
        Me.dgvAnulacion.RowHeadersWidth = 24
        Me.dgvAnulacion.RowTemplate.Height = 18
        Me.dgvAnulacion.Size = New System.Drawing.Size(584, 182)
        Me.dgvAnulacion.TabIndex = 3
        '
        'cod_tipo_ingreso
        '
        Me.cod_tipo_ingreso.DataPropertyName = "cod_tipo_ingreso"
        Me.cod_tipo_ingreso.HeaderText = "Código"
        Me.cod_tipo_ingreso.Name = "cod_tipo_ingreso"
        Me.cod_tipo_ingreso.ReadOnly = True
        Me.cod_tipo_ingreso.Visible = False
        '
        'aplica_anulacion
        '
        Me.aplica_anulacion.DataPropertyName = "aplica_anulacion"
        Me.aplica_anulacion.HeaderText = "Aplica"
        Me.aplica_anulacion.Name = "aplica_anulacion"
        Me.aplica_anulacion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.aplica_anulacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.aplica_anulacion.Width = 50
        '
        'nom_tipo_ingreso
        '
        Me.nom_tipo_ingreso.DataPropertyName = "nom_tipo_ingreso"
        Me.nom_tipo_ingreso.HeaderText = "Anulacion factruación"
        Me.nom_tipo_ingreso.Name = "nom_tipo_ingreso"
        Me.nom_tipo_ingreso.ReadOnly = True
        Me.nom_tipo_ingreso.Width = 480
        '
        'frmServicioRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(621, 303)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmServicioRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de servicios"
        Me.tbc.ResumeLayout(False)
        Me.tbcArticulo.ResumeLayout(False)
        Me.tbcArticulo.PerformLayout()
        Me.tbcFactura.ResumeLayout(False)
        Me.tbcFactura.PerformLayout()
        CType(Me.dgvEgreso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcAnulacionFactura.ResumeLayout(False)
        Me.tbcAnulacionFactura.PerformLayout()
        CType(Me.dgvAnulacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents _Label1_1 As Label
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAceptar As Button
    Public WithEvents Label1 As Label
    Friend WithEvents txtCodigoArticuloServicio As SySObjects.SySTextBox
    Friend WithEvents txtArticuloServicio As SySObjects.SySTextBox
    Public WithEvents Label4 As Label
    Friend WithEvents cboSubgrupo As SySObjects.SySComboBox
    Public WithEvents Label5 As Label
    Friend WithEvents cboGrupo As SySObjects.SySComboBox
    Friend WithEvents tbc As TabControl
    Friend WithEvents tbcArticulo As TabPage
    Friend WithEvents tbcFactura As TabPage
    Friend WithEvents dgvEgreso As DataGridView
    Friend WithEvents cod_tipo_egreso As DataGridViewTextBoxColumn
    Friend WithEvents aplica_egreso As DataGridViewCheckBoxColumn
    Friend WithEvents nom_tipo_egreso As DataGridViewTextBoxColumn
    Friend WithEvents chkSeleccionarTodoFacturacion As SySObjects.SySCheckBox
    Friend WithEvents txtIVA As SySObjects.SySTextBox
    Friend WithEvents txtPrecio As SySObjects.SySTextBox
    Public WithEvents Label13 As Label
    Public WithEvents Label6 As Label
    Friend WithEvents tbcAnulacionFactura As TabPage
    Friend WithEvents chkSeleccionarTodoAnulacionFacturacion As SySObjects.SySCheckBox
    Friend WithEvents dgvAnulacion As DataGridView
    Friend WithEvents cod_tipo_ingreso As DataGridViewTextBoxColumn
    Friend WithEvents aplica_anulacion As DataGridViewCheckBoxColumn
    Friend WithEvents nom_tipo_ingreso As DataGridViewTextBoxColumn
End Class
