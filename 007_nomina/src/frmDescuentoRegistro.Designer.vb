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
    Friend WithEvents txtCodigoContableniif As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCuentaniif As System.Windows.Forms.Button
    Friend WithEvents txtCuentaContableniif As SySObjects.SySTextBox
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.txtNombreDescuento = New SySObjects.SySTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoContableniif = New SySObjects.SySTextBox()
        Me.btnSeleccionarCuentaniif = New System.Windows.Forms.Button()
        Me.txtCuentaContableniif = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodigoContable = New SySObjects.SySTextBox()
        Me.btnSeleccionarCuenta = New System.Windows.Forms.Button()
        Me.txtCuentaContable = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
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
        Me.txtNombreDescuento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreDescuento.Location = New System.Drawing.Point(112, 8)
        Me.txtNombreDescuento.MaxLength = 255
        Me.txtNombreDescuento.Name = "txtNombreDescuento"
        Me.txtNombreDescuento.Size = New System.Drawing.Size(376, 20)
        Me.txtNombreDescuento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreDescuento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreDescuento.SyS.FormatText = Nothing
        Me.txtNombreDescuento.SyS.MaxValue = CType(0R, Double)
        Me.txtNombreDescuento.SyS.MinValue = CType(0R, Double)
        Me.txtNombreDescuento.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtNombreDescuento.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtCodigoContableniif)
        Me.GroupBox2.Controls.Add(Me.btnSeleccionarCuentaniif)
        Me.GroupBox2.Controls.Add(Me.txtCuentaContableniif)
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
        'txtCodigoContableniif
        '
        Me.txtCodigoContableniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoContableniif.Location = New System.Drawing.Point(100, 47)
        Me.txtCodigoContableniif.MaxLength = 16
        Me.txtCodigoContableniif.Name = "txtCodigoContableniif"
        Me.txtCodigoContableniif.Size = New System.Drawing.Size(104, 20)
        Me.txtCodigoContableniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoContableniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoContableniif.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtCodigoContableniif.SyS.FormatText = Nothing
        Me.txtCodigoContableniif.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtCodigoContableniif.SyS.MinValue = -9.223372036854776E+18R
        Me.txtCodigoContableniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigoContableniif.TabIndex = 5
        '
        'btnSeleccionarCuentaniif
        '
        Me.btnSeleccionarCuentaniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCuentaniif.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCuentaniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCuentaniif.Location = New System.Drawing.Point(210, 47)
        Me.btnSeleccionarCuentaniif.Name = "btnSeleccionarCuentaniif"
        Me.btnSeleccionarCuentaniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCuentaniif.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCuentaniif.TabIndex = 6
        Me.btnSeleccionarCuentaniif.Text = "..."
        Me.btnSeleccionarCuentaniif.UseVisualStyleBackColor = False
        '
        'txtCuentaContableniif
        '
        Me.txtCuentaContableniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaContableniif.Enabled = False
        Me.txtCuentaContableniif.Location = New System.Drawing.Point(245, 48)
        Me.txtCuentaContableniif.Name = "txtCuentaContableniif"
        Me.txtCuentaContableniif.Size = New System.Drawing.Size(237, 20)
        Me.txtCuentaContableniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaContableniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaContableniif.SyS.FormatText = Nothing
        Me.txtCuentaContableniif.SyS.MaxValue = CType(0R, Double)
        Me.txtCuentaContableniif.SyS.MinValue = CType(0R, Double)
        Me.txtCuentaContableniif.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCuentaContableniif.TabIndex = 7
        Me.txtCuentaContableniif.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(0, 24)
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
        Me.txtCodigoContable.Size = New System.Drawing.Size(104, 20)
        Me.txtCodigoContable.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoContable.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoContable.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtCodigoContable.SyS.FormatText = Nothing
        Me.txtCodigoContable.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtCodigoContable.SyS.MinValue = -9.223372036854776E+18R
        Me.txtCodigoContable.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigoContable.TabIndex = 1
        '
        'btnSeleccionarCuenta
        '
        Me.btnSeleccionarCuenta.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCuenta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCuenta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCuenta.Location = New System.Drawing.Point(210, 20)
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
        Me.txtCuentaContable.Location = New System.Drawing.Point(245, 21)
        Me.txtCuentaContable.Name = "txtCuentaContable"
        Me.txtCuentaContable.Size = New System.Drawing.Size(237, 20)
        Me.txtCuentaContable.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaContable.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaContable.SyS.FormatText = Nothing
        Me.txtCuentaContable.SyS.MaxValue = CType(0R, Double)
        Me.txtCuentaContable.SyS.MinValue = CType(0R, Double)
        Me.txtCuentaContable.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCuentaContable.TabIndex = 4
        Me.txtCuentaContable.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(0, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Codigo cuenta NIIF:"
        '
        'frmDescuentoRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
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

End Class
