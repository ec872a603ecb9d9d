<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeduccionRegistro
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
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me._Label1_1 = New System.Windows.Forms.Label
        Me.txtNombreDeduccion = New SySObjects.SySTextBox
        Me.txtValorDeduccion = New SySObjects.SySTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPorcentajeDeduccion = New SySObjects.SySTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCodigoContable = New SySObjects.SySTextBox
        Me.btnSeleccionarCuenta = New System.Windows.Forms.Button
        Me.txtCuentaContable = New SySObjects.SySTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me._lblTitulo_8 = New System.Windows.Forms.Label
        Me.cboDepende = New SySObjects.SySComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboClaseDeduccion = New SySObjects.SySComboBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(260, 216)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(157, 216)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 4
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
        Me._Label1_1.Size = New System.Drawing.Size(100, 13)
        Me._Label1_1.TabIndex = 0
        Me._Label1_1.Text = "Nombre deducción:"
        '
        'txtNombreDeduccion
        '
        Me.txtNombreDeduccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreDeduccion.Location = New System.Drawing.Point(112, 8)
        Me.txtNombreDeduccion.MaxLength = 255
        Me.txtNombreDeduccion.Name = "txtNombreDeduccion"
        Me.txtNombreDeduccion.Size = New System.Drawing.Size(376, 20)
        Me.txtNombreDeduccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreDeduccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreDeduccion.SyS.FormatText = Nothing
        Me.txtNombreDeduccion.SyS.MaxValue = 0
        Me.txtNombreDeduccion.SyS.MinValue = 0
        Me.txtNombreDeduccion.SyS.Trim = SySObjects.SySTextBox.TrimChars.No
        Me.txtNombreDeduccion.TabIndex = 1
        '
        'txtValorDeduccion
        '
        Me.txtValorDeduccion.Location = New System.Drawing.Point(100, 52)
        Me.txtValorDeduccion.MaxLength = 20
        Me.txtValorDeduccion.Name = "txtValorDeduccion"
        Me.txtValorDeduccion.Size = New System.Drawing.Size(124, 20)
        Me.txtValorDeduccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorDeduccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorDeduccion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Num
        Me.txtValorDeduccion.SyS.FormatText = Nothing
        Me.txtValorDeduccion.SyS.MaxValue = 1.7976931348623157E+308
        Me.txtValorDeduccion.SyS.MinValue = -1.7976931348623157E+308
        Me.txtValorDeduccion.SyS.NullValue = "0"
        Me.txtValorDeduccion.SyS.Trim = SySObjects.SySTextBox.TrimChars.No
        Me.txtValorDeduccion.TabIndex = 5
        Me.txtValorDeduccion.Text = "0"
        Me.txtValorDeduccion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Valor deducción:"
        '
        'txtPorcentajeDeduccion
        '
        Me.txtPorcentajeDeduccion.Location = New System.Drawing.Point(332, 52)
        Me.txtPorcentajeDeduccion.MaxLength = 20
        Me.txtPorcentajeDeduccion.Name = "txtPorcentajeDeduccion"
        Me.txtPorcentajeDeduccion.Size = New System.Drawing.Size(144, 20)
        Me.txtPorcentajeDeduccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPorcentajeDeduccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPorcentajeDeduccion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Num
        Me.txtPorcentajeDeduccion.SyS.FormatText = Nothing
        Me.txtPorcentajeDeduccion.SyS.MaxValue = 1.7976931348623157E+308
        Me.txtPorcentajeDeduccion.SyS.MinValue = -1.7976931348623157E+308
        Me.txtPorcentajeDeduccion.SyS.NullValue = "0"
        Me.txtPorcentajeDeduccion.SyS.Trim = SySObjects.SySTextBox.TrimChars.No
        Me.txtPorcentajeDeduccion.TabIndex = 7
        Me.txtPorcentajeDeduccion.Text = "0"
        Me.txtPorcentajeDeduccion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(236, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Porc deducción:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtCodigoContable)
        Me.GroupBox2.Controls.Add(Me.btnSeleccionarCuenta)
        Me.GroupBox2.Controls.Add(Me.txtCuentaContable)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 124)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(484, 80)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cuenta contable egreso"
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
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Código cuenta:"
        '
        'txtCodigoContable
        '
        Me.txtCodigoContable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoContable.Location = New System.Drawing.Point(100, 20)
        Me.txtCodigoContable.MaxLength = 16
        Me.txtCodigoContable.Name = "txtCodigoContable"
        Me.txtCodigoContable.Size = New System.Drawing.Size(124, 20)
        Me.txtCodigoContable.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoContable.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoContable.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Cod
        Me.txtCodigoContable.SyS.FormatText = Nothing
        Me.txtCodigoContable.SyS.MaxValue = 9.2233720368547758E+18
        Me.txtCodigoContable.SyS.MinValue = -9.2233720368547758E+18
        Me.txtCodigoContable.SyS.Trim = SySObjects.SySTextBox.TrimChars.No
        Me.txtCodigoContable.TabIndex = 1
        '
        'btnSeleccionarCuenta
        '
        Me.btnSeleccionarCuenta.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCuenta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCuenta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCuenta.Location = New System.Drawing.Point(232, 20)
        Me.btnSeleccionarCuenta.Name = "btnSeleccionarCuenta"
        Me.btnSeleccionarCuenta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCuenta.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCuenta.TabIndex = 2
        Me.btnSeleccionarCuenta.Text = "..."
        Me.btnSeleccionarCuenta.UseVisualStyleBackColor = False
        '
        'txtCuentaContable
        '
        Me.txtCuentaContable.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaContable.Enabled = False
        Me.txtCuentaContable.Location = New System.Drawing.Point(100, 48)
        Me.txtCuentaContable.Name = "txtCuentaContable"
        Me.txtCuentaContable.Size = New System.Drawing.Size(376, 20)
        Me.txtCuentaContable.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaContable.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaContable.SyS.FormatText = Nothing
        Me.txtCuentaContable.SyS.MaxValue = 0
        Me.txtCuentaContable.SyS.MinValue = 0
        Me.txtCuentaContable.SyS.Trim = SySObjects.SySTextBox.TrimChars.No
        Me.txtCuentaContable.TabIndex = 4
        Me.txtCuentaContable.TabStop = False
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
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Nombre cuenta:"
        '
        '_lblTitulo_8
        '
        Me._lblTitulo_8.AutoSize = True
        Me._lblTitulo_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblTitulo_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulo_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTitulo_8.Location = New System.Drawing.Point(4, 24)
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
        Me.cboDepende.Location = New System.Drawing.Point(100, 20)
        Me.cboDepende.Name = "cboDepende"
        Me.cboDepende.Size = New System.Drawing.Size(124, 21)
        Me.cboDepende.SyS.AllowNullValue = False
        Me.cboDepende.SyS.AutoTab = True
        Me.cboDepende.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDepende.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDepende.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboClaseDeduccion)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboDepende)
        Me.GroupBox1.Controls.Add(Me._lblTitulo_8)
        Me.GroupBox1.Controls.Add(Me.txtPorcentajeDeduccion)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtValorDeduccion)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(484, 80)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Aplicar así"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(236, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Clase deducción:"
        '
        'cboClaseDeduccion
        '
        Me.cboClaseDeduccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClaseDeduccion.FormattingEnabled = True
        Me.cboClaseDeduccion.Items.AddRange(New Object() {"Salud", "Pensión", "Fondo de Solidaridad"})
        Me.cboClaseDeduccion.Location = New System.Drawing.Point(332, 20)
        Me.cboClaseDeduccion.Name = "cboClaseDeduccion"
        Me.cboClaseDeduccion.Size = New System.Drawing.Size(144, 21)
        Me.cboClaseDeduccion.SyS.AllowNullValue = False
        Me.cboClaseDeduccion.SyS.AutoTab = True
        Me.cboClaseDeduccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboClaseDeduccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboClaseDeduccion.TabIndex = 3
        '
        'frmDeduccionRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(506, 255)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtNombreDeduccion)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeduccionRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de deducción"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Friend WithEvents txtNombreDeduccion As SySObjects.SySTextBox
    Friend WithEvents txtValorDeduccion As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentajeDeduccion As SySObjects.SySTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoContable As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCuenta As System.Windows.Forms.Button
    Friend WithEvents txtCuentaContable As SySObjects.SySTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents _lblTitulo_8 As System.Windows.Forms.Label
    Friend WithEvents cboDepende As SySObjects.SySComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboClaseDeduccion As SySObjects.SySComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
End Class
