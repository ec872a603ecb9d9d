<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOperadorPlanillaIntegradaRegistro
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
        Me.txtCodigo = New SySObjects.SySTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnSeleccionarEntidad = New System.Windows.Forms.Button
        Me.txtIdentificacion = New SySObjects.SySTextBox
        Me.txtEntidad = New SySObjects.SySTextBox
        Me._Label1_14 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCodigoBanco = New SySObjects.SySTextBox
        Me.txtCuentaBanco = New SySObjects.SySTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSeleccionarCuenta = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(215, 128)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 13
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(111, 128)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 12
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(312, 12)
        Me.txtCodigo.MaxLength = 5
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(96, 20)
        Me.txtCodigo.SyS.AllowNullValue = True
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0
        Me.txtCodigo.SyS.MinValue = 0
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigo.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(264, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Código:"
        '
        'btnSeleccionarEntidad
        '
        Me.btnSeleccionarEntidad.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarEntidad.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarEntidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarEntidad.Location = New System.Drawing.Point(228, 12)
        Me.btnSeleccionarEntidad.Name = "btnSeleccionarEntidad"
        Me.btnSeleccionarEntidad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarEntidad.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarEntidad.TabIndex = 2
        Me.btnSeleccionarEntidad.Text = "..."
        Me.btnSeleccionarEntidad.UseVisualStyleBackColor = False
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.Location = New System.Drawing.Point(88, 12)
        Me.txtIdentificacion.MaxLength = 20
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(132, 20)
        Me.txtIdentificacion.SyS.AllowNullValue = True
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0
        Me.txtIdentificacion.SyS.MinValue = 0
        Me.txtIdentificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtIdentificacion.TabIndex = 1
        '
        'txtEntidad
        '
        Me.txtEntidad.BackColor = System.Drawing.SystemColors.Control
        Me.txtEntidad.Enabled = False
        Me.txtEntidad.Location = New System.Drawing.Point(88, 40)
        Me.txtEntidad.MaxLength = 0
        Me.txtEntidad.Name = "txtEntidad"
        Me.txtEntidad.Size = New System.Drawing.Size(320, 20)
        Me.txtEntidad.SyS.AllowNullValue = True
        Me.txtEntidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtEntidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtEntidad.SyS.FormatText = Nothing
        Me.txtEntidad.SyS.MaxValue = 0
        Me.txtEntidad.SyS.MinValue = 0
        Me.txtEntidad.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtEntidad.TabIndex = 6
        '
        '_Label1_14
        '
        Me._Label1_14.AutoSize = True
        Me._Label1_14.BackColor = System.Drawing.Color.Transparent
        Me._Label1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_14.Location = New System.Drawing.Point(8, 16)
        Me._Label1_14.Name = "_Label1_14"
        Me._Label1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_14.Size = New System.Drawing.Size(73, 13)
        Me._Label1_14.TabIndex = 0
        Me._Label1_14.Text = "Identificación:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Nombre:"
        '
        'txtCodigoBanco
        '
        Me.txtCodigoBanco.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigoBanco.Location = New System.Drawing.Point(88, 68)
        Me.txtCodigoBanco.MaxLength = 16
        Me.txtCodigoBanco.Name = "txtCodigoBanco"
        Me.txtCodigoBanco.Size = New System.Drawing.Size(132, 20)
        Me.txtCodigoBanco.SyS.AllowNullValue = True
        Me.txtCodigoBanco.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoBanco.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoBanco.SyS.FormatText = Nothing
        Me.txtCodigoBanco.SyS.MaxValue = 0
        Me.txtCodigoBanco.SyS.MinValue = 0
        Me.txtCodigoBanco.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCodigoBanco.TabIndex = 8
        '
        'txtCuentaBanco
        '
        Me.txtCuentaBanco.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuentaBanco.Enabled = False
        Me.txtCuentaBanco.Location = New System.Drawing.Point(88, 96)
        Me.txtCuentaBanco.MaxLength = 0
        Me.txtCuentaBanco.Name = "txtCuentaBanco"
        Me.txtCuentaBanco.Size = New System.Drawing.Size(320, 20)
        Me.txtCuentaBanco.SyS.AllowNullValue = True
        Me.txtCuentaBanco.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaBanco.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaBanco.SyS.FormatText = Nothing
        Me.txtCuentaBanco.SyS.MaxValue = 0
        Me.txtCuentaBanco.SyS.MinValue = 0
        Me.txtCuentaBanco.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtCuentaBanco.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Cuenta:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Cód. banco:"
        '
        'btnSeleccionarCuenta
        '
        Me.btnSeleccionarCuenta.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCuenta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCuenta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCuenta.Location = New System.Drawing.Point(228, 68)
        Me.btnSeleccionarCuenta.Name = "btnSeleccionarCuenta"
        Me.btnSeleccionarCuenta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCuenta.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCuenta.TabIndex = 9
        Me.btnSeleccionarCuenta.Text = "..."
        Me.btnSeleccionarCuenta.UseVisualStyleBackColor = False
        '
        'frmOperadorPlanillaIntegradaRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(417, 168)
        Me.Controls.Add(Me.btnSeleccionarCuenta)
        Me.Controls.Add(Me.txtCodigoBanco)
        Me.Controls.Add(Me.txtCuentaBanco)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnSeleccionarEntidad)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtIdentificacion)
        Me.Controls.Add(Me.txtEntidad)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me._Label1_14)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOperadorPlanillaIntegradaRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de operador planilla integrada"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents btnSeleccionarEntidad As System.Windows.Forms.Button
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents txtEntidad As SySObjects.SySTextBox
    Public WithEvents _Label1_14 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoBanco As SySObjects.SySTextBox
    Friend WithEvents txtCuentaBanco As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents btnSeleccionarCuenta As System.Windows.Forms.Button
End Class
