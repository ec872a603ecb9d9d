<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuarioSistemaModificar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNombreUsuarioAnterior = New SySObjects.SySTextBox()
        Me.txtUsuarioNombreCompletoAnterior = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtUsuarioNombreCompletoNuevo = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtContraseñaAnterior = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtConfirmarContraseña = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtContraseña = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Usuario anterior:"
        '
        'txtNombreUsuarioAnterior
        '
        Me.txtNombreUsuarioAnterior.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreUsuarioAnterior.Enabled = False
        Me.txtNombreUsuarioAnterior.Location = New System.Drawing.Point(128, 8)
        Me.txtNombreUsuarioAnterior.Name = "txtNombreUsuarioAnterior"
        Me.txtNombreUsuarioAnterior.Size = New System.Drawing.Size(260, 20)
        Me.txtNombreUsuarioAnterior.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreUsuarioAnterior.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreUsuarioAnterior.SyS.FormatText = Nothing
        Me.txtNombreUsuarioAnterior.SyS.MaxValue = 0.0R
        Me.txtNombreUsuarioAnterior.SyS.MinValue = 0.0R
        Me.txtNombreUsuarioAnterior.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        Me.txtNombreUsuarioAnterior.TabIndex = 1
        '
        'txtUsuarioNombreCompletoAnterior
        '
        Me.txtUsuarioNombreCompletoAnterior.BackColor = System.Drawing.SystemColors.Control
        Me.txtUsuarioNombreCompletoAnterior.Enabled = False
        Me.txtUsuarioNombreCompletoAnterior.Location = New System.Drawing.Point(128, 36)
        Me.txtUsuarioNombreCompletoAnterior.Name = "txtUsuarioNombreCompletoAnterior"
        Me.txtUsuarioNombreCompletoAnterior.Size = New System.Drawing.Size(260, 20)
        Me.txtUsuarioNombreCompletoAnterior.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtUsuarioNombreCompletoAnterior.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtUsuarioNombreCompletoAnterior.SyS.FormatText = Nothing
        Me.txtUsuarioNombreCompletoAnterior.SyS.MaxValue = 0.0R
        Me.txtUsuarioNombreCompletoAnterior.SyS.MinValue = 0.0R
        Me.txtUsuarioNombreCompletoAnterior.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        Me.txtUsuarioNombreCompletoAnterior.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nombre completo:"
        '
        'txtUsuarioNombreCompletoNuevo
        '
        Me.txtUsuarioNombreCompletoNuevo.BackColor = System.Drawing.SystemColors.Window
        Me.txtUsuarioNombreCompletoNuevo.Location = New System.Drawing.Point(128, 92)
        Me.txtUsuarioNombreCompletoNuevo.MaxLength = 50
        Me.txtUsuarioNombreCompletoNuevo.Name = "txtUsuarioNombreCompletoNuevo"
        Me.txtUsuarioNombreCompletoNuevo.Size = New System.Drawing.Size(260, 20)
        Me.txtUsuarioNombreCompletoNuevo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtUsuarioNombreCompletoNuevo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtUsuarioNombreCompletoNuevo.SyS.FormatText = Nothing
        Me.txtUsuarioNombreCompletoNuevo.SyS.MaxValue = 0.0R
        Me.txtUsuarioNombreCompletoNuevo.SyS.MinValue = 0.0R
        Me.txtUsuarioNombreCompletoNuevo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        Me.txtUsuarioNombreCompletoNuevo.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Nombre completo:"
        '
        'txtContraseñaAnterior
        '
        Me.txtContraseñaAnterior.BackColor = System.Drawing.SystemColors.Window
        Me.txtContraseñaAnterior.Location = New System.Drawing.Point(128, 64)
        Me.txtContraseñaAnterior.MaxLength = 20
        Me.txtContraseñaAnterior.Name = "txtContraseñaAnterior"
        Me.txtContraseñaAnterior.Size = New System.Drawing.Size(260, 20)
        Me.txtContraseñaAnterior.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtContraseñaAnterior.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtContraseñaAnterior.SyS.FormatText = Nothing
        Me.txtContraseñaAnterior.SyS.MaxValue = 0.0R
        Me.txtContraseñaAnterior.SyS.MinValue = 0.0R
        Me.txtContraseñaAnterior.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        Me.txtContraseñaAnterior.TabIndex = 5
        Me.txtContraseñaAnterior.UseSystemPasswordChar = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Contraseña anterior:"
        '
        'txtConfirmarContraseña
        '
        Me.txtConfirmarContraseña.BackColor = System.Drawing.SystemColors.Window
        Me.txtConfirmarContraseña.Location = New System.Drawing.Point(128, 148)
        Me.txtConfirmarContraseña.MaxLength = 20
        Me.txtConfirmarContraseña.Name = "txtConfirmarContraseña"
        Me.txtConfirmarContraseña.Size = New System.Drawing.Size(260, 20)
        Me.txtConfirmarContraseña.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtConfirmarContraseña.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtConfirmarContraseña.SyS.FormatText = Nothing
        Me.txtConfirmarContraseña.SyS.MaxValue = 0.0R
        Me.txtConfirmarContraseña.SyS.MinValue = 0.0R
        Me.txtConfirmarContraseña.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        Me.txtConfirmarContraseña.TabIndex = 11
        Me.txtConfirmarContraseña.UseSystemPasswordChar = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Confirmar contraseña:"
        '
        'txtContraseña
        '
        Me.txtContraseña.BackColor = System.Drawing.SystemColors.Window
        Me.txtContraseña.Location = New System.Drawing.Point(128, 120)
        Me.txtContraseña.MaxLength = 20
        Me.txtContraseña.Name = "txtContraseña"
        Me.txtContraseña.Size = New System.Drawing.Size(260, 20)
        Me.txtContraseña.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtContraseña.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtContraseña.SyS.FormatText = Nothing
        Me.txtContraseña.SyS.MaxValue = 0.0R
        Me.txtContraseña.SyS.MinValue = 0.0R
        Me.txtContraseña.SyS.Trim = SySObjects.SySTextBox.TrimChars.Ambos
        Me.txtContraseña.TabIndex = 9
        Me.txtContraseña.UseSystemPasswordChar = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Contraseña:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(205, 180)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 13
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(100, 180)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 12
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmUsuarioSistemaModificar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(395, 217)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtConfirmarContraseña)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtContraseña)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtUsuarioNombreCompletoNuevo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtContraseñaAnterior)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtUsuarioNombreCompletoAnterior)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNombreUsuarioAnterior)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsuarioSistemaModificar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modificar datos de usuario"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNombreUsuarioAnterior As SySObjects.SySTextBox
    Friend WithEvents txtUsuarioNombreCompletoAnterior As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUsuarioNombreCompletoNuevo As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtContraseñaAnterior As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtConfirmarContraseña As SySObjects.SySTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtContraseña As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
End Class
