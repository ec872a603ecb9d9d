<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDescuentoRegistro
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
        Me.txtNombreDescuento = New SySObjects.SySTextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCodigoContable = New SySObjects.SySTextBox
        Me.btnSeleccionarCuenta = New System.Windows.Forms.Button
        Me.txtCuentaContable = New SySObjects.SySTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(260, 128)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(157, 128)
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
        Me._Label1_1.Text = "Nombre descuento:"
        '
        'txtNombreDescuento
        '
        Me.txtNombreDescuento.SyS.AdditionalChar = ""
        Me.txtNombreDescuento.SyS.AllowNullValue = False
        Me.txtNombreDescuento.SyS.AutoSelect = True
        Me.txtNombreDescuento.SyS.AutoTab = True
        Me.txtNombreDescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreDescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreDescuento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreDescuento.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Cadena
        Me.txtNombreDescuento.SyS.FormatText = Nothing
        Me.txtNombreDescuento.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Ninguno
        Me.txtNombreDescuento.Location = New System.Drawing.Point(112, 8)
        Me.txtNombreDescuento.MaxLength = 255
        Me.txtNombreDescuento.Name = "txtNombreDescuento"
        Me.txtNombreDescuento.SyS.NullValue = ""
        Me.txtNombreDescuento.SyS.OmitChar = ""
        Me.txtNombreDescuento.SyS.PadLeft = ""
        Me.txtNombreDescuento.SyS.PadRight = ""
        Me.txtNombreDescuento.Size = New System.Drawing.Size(376, 20)
        Me.txtNombreDescuento.TabIndex = 1
        Me.txtNombreDescuento.SyS.TotalWidthLeft = 0
        Me.txtNombreDescuento.SyS.TotalWidthLeft = 0
        Me.txtNombreDescuento.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtCodigoContable)
        Me.GroupBox2.Controls.Add(Me.btnSeleccionarCuenta)
        Me.GroupBox2.Controls.Add(Me.txtCuentaContable)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 36)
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
        Me.txtCodigoContable.SyS.AdditionalChar = ""
        Me.txtCodigoContable.SyS.AllowNullValue = False
        Me.txtCodigoContable.SyS.AutoSelect = True
        Me.txtCodigoContable.SyS.AutoTab = True
        Me.txtCodigoContable.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoContable.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoContable.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numerico_Positivo
        Me.txtCodigoContable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoContable.SyS.FormatText = Nothing
        Me.txtCodigoContable.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Ninguno
        Me.txtCodigoContable.Location = New System.Drawing.Point(100, 20)
        Me.txtCodigoContable.MaxLength = 16
        Me.txtCodigoContable.Name = "txtCodigoContable"
        Me.txtCodigoContable.SyS.NullValue = ""
        Me.txtCodigoContable.SyS.OmitChar = ""
        Me.txtCodigoContable.SyS.PadLeft = ""
        Me.txtCodigoContable.SyS.PadRight = ""
        Me.txtCodigoContable.Size = New System.Drawing.Size(124, 20)
        Me.txtCodigoContable.TabIndex = 1
        Me.txtCodigoContable.SyS.TotalWidthLeft = 0
        Me.txtCodigoContable.SyS.TotalWidthLeft = 0
        Me.txtCodigoContable.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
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
        Me.txtCuentaContable.SyS.AdditionalChar = ""
        Me.txtCuentaContable.SyS.AllowNullValue = False
        Me.txtCuentaContable.SyS.AutoSelect = True
        Me.txtCuentaContable.SyS.AutoTab = True
        Me.txtCuentaContable.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaContable.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaContable.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaContable.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Cadena
        Me.txtCuentaContable.Enabled = False
        Me.txtCuentaContable.SyS.FormatText = Nothing
        Me.txtCuentaContable.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Ninguno
        Me.txtCuentaContable.Location = New System.Drawing.Point(100, 48)
        Me.txtCuentaContable.Name = "txtCuentaContable"
        Me.txtCuentaContable.SyS.NullValue = ""
        Me.txtCuentaContable.SyS.OmitChar = ""
        Me.txtCuentaContable.SyS.PadLeft = ""
        Me.txtCuentaContable.SyS.PadRight = ""
        Me.txtCuentaContable.Size = New System.Drawing.Size(376, 20)
        Me.txtCuentaContable.TabIndex = 4
        Me.txtCuentaContable.TabStop = False
        Me.txtCuentaContable.SyS.TotalWidthLeft = 0
        Me.txtCuentaContable.SyS.TotalWidthLeft = 0
        Me.txtCuentaContable.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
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
        'frmDescuentoRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(506, 170)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtNombreDescuento)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDescuentoRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de descuento"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Friend WithEvents txtNombreDescuento As SySObjects.SySTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoContable As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCuenta As System.Windows.Forms.Button
    Friend WithEvents txtCuentaContable As SySObjects.SySTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
End Class
