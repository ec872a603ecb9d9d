<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuarioSistemaModificar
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
        Me._Label1_3 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me._Label1_4 = New System.Windows.Forms.Label
        Me._Label1_6 = New System.Windows.Forms.Label
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.txtNombreUsuarioAnterior = New SySObjects.SySTextBox
        Me.txtUsuarioNombreCompletoAnterior = New SySObjects.SySTextBox
        Me.txtContraseñaAnterior = New SySObjects.SySTextBox
        Me.txtUsuarioNombreCompletoNuevo = New SySObjects.SySTextBox
        Me.txtContraseña = New SySObjects.SySTextBox
        Me.txtConfirmarContraseña = New SySObjects.SySTextBox
        Me.SuspendLayout()
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(8, 40)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(94, 13)
        Me._Label1_3.TabIndex = 2
        Me._Label1_3.Text = "Nombre Completo:"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(8, 152)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(111, 13)
        Me._Label1_2.TabIndex = 10
        Me._Label1_2.Text = "Confirmar Contraseña:"
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(8, 124)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(64, 13)
        Me._Label1_1.TabIndex = 8
        Me._Label1_1.Text = "Contraseña:"
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(8, 12)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(84, 13)
        Me._Label1_0.TabIndex = 0
        Me._Label1_0.Text = "Usuario anterior:"
        '
        '_Label1_4
        '
        Me._Label1_4.AutoSize = True
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(8, 68)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(102, 13)
        Me._Label1_4.TabIndex = 4
        Me._Label1_4.Text = "Contraseña anterior:"
        '
        '_Label1_6
        '
        Me._Label1_6.AutoSize = True
        Me._Label1_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_6.Location = New System.Drawing.Point(8, 96)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(94, 13)
        Me._Label1_6.TabIndex = 6
        Me._Label1_6.Text = "Nombre Completo:"
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(99, 182)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(94, 26)
        Me.btnAceptar.TabIndex = 12
        Me.btnAceptar.Text = "&Aceptar"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(203, 182)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(94, 26)
        Me.btnCancelar.TabIndex = 13
        Me.btnCancelar.Text = "&Cancelar"
        '
        'txtNombreUsuarioAnterior
        '
        Me.txtNombreUsuarioAnterior.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreUsuarioAnterior.Enabled = False
        Me.txtNombreUsuarioAnterior.Location = New System.Drawing.Point(132, 8)
        Me.txtNombreUsuarioAnterior.Name = "txtNombreUsuarioAnterior"
        Me.txtNombreUsuarioAnterior.Size = New System.Drawing.Size(260, 20)
        Me.txtNombreUsuarioAnterior.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreUsuarioAnterior.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreUsuarioAnterior.SyS.FormatText = Nothing
        Me.txtNombreUsuarioAnterior.SyS.MaxValue = 0
        Me.txtNombreUsuarioAnterior.SyS.MinValue = 0
        Me.txtNombreUsuarioAnterior.TabIndex = 1
        '
        'txtUsuarioNombreCompletoAnterior
        '
        Me.txtUsuarioNombreCompletoAnterior.BackColor = System.Drawing.SystemColors.Control
        Me.txtUsuarioNombreCompletoAnterior.Enabled = False
        Me.txtUsuarioNombreCompletoAnterior.Location = New System.Drawing.Point(132, 36)
        Me.txtUsuarioNombreCompletoAnterior.Name = "txtUsuarioNombreCompletoAnterior"
        Me.txtUsuarioNombreCompletoAnterior.Size = New System.Drawing.Size(260, 20)
        Me.txtUsuarioNombreCompletoAnterior.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtUsuarioNombreCompletoAnterior.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtUsuarioNombreCompletoAnterior.SyS.FormatText = Nothing
        Me.txtUsuarioNombreCompletoAnterior.SyS.MaxValue = 0
        Me.txtUsuarioNombreCompletoAnterior.SyS.MinValue = 0
        Me.txtUsuarioNombreCompletoAnterior.TabIndex = 3
        '
        'txtContraseñaAnterior
        '
        Me.txtContraseñaAnterior.BackColor = System.Drawing.SystemColors.Window
        Me.txtContraseñaAnterior.Location = New System.Drawing.Point(132, 64)
        Me.txtContraseñaAnterior.MaxLength = 20
        Me.txtContraseñaAnterior.Name = "txtContraseñaAnterior"
        Me.txtContraseñaAnterior.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContraseñaAnterior.Size = New System.Drawing.Size(260, 20)
        Me.txtContraseñaAnterior.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtContraseñaAnterior.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtContraseñaAnterior.SyS.FormatText = Nothing
        Me.txtContraseñaAnterior.SyS.MaxValue = 0
        Me.txtContraseñaAnterior.SyS.MinValue = 0
        Me.txtContraseñaAnterior.TabIndex = 5
        '
        'txtUsuarioNombreCompletoNuevo
        '
        Me.txtUsuarioNombreCompletoNuevo.BackColor = System.Drawing.SystemColors.Window
        Me.txtUsuarioNombreCompletoNuevo.Location = New System.Drawing.Point(132, 92)
        Me.txtUsuarioNombreCompletoNuevo.MaxLength = 50
        Me.txtUsuarioNombreCompletoNuevo.Name = "txtUsuarioNombreCompletoNuevo"
        Me.txtUsuarioNombreCompletoNuevo.Size = New System.Drawing.Size(260, 20)
        Me.txtUsuarioNombreCompletoNuevo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtUsuarioNombreCompletoNuevo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtUsuarioNombreCompletoNuevo.SyS.FormatText = Nothing
        Me.txtUsuarioNombreCompletoNuevo.SyS.MaxValue = 0
        Me.txtUsuarioNombreCompletoNuevo.SyS.MinValue = 0
        Me.txtUsuarioNombreCompletoNuevo.TabIndex = 7
        '
        'txtContraseña
        '
        Me.txtContraseña.BackColor = System.Drawing.SystemColors.Window
        Me.txtContraseña.Location = New System.Drawing.Point(132, 120)
        Me.txtContraseña.MaxLength = 20
        Me.txtContraseña.Name = "txtContraseña"
        Me.txtContraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContraseña.Size = New System.Drawing.Size(260, 20)
        Me.txtContraseña.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtContraseña.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtContraseña.SyS.FormatText = Nothing
        Me.txtContraseña.SyS.MaxValue = 0
        Me.txtContraseña.SyS.MinValue = 0
        Me.txtContraseña.TabIndex = 9
        '
        'txtConfirmarContraseña
        '
        Me.txtConfirmarContraseña.BackColor = System.Drawing.SystemColors.Window
        Me.txtConfirmarContraseña.Location = New System.Drawing.Point(132, 148)
        Me.txtConfirmarContraseña.MaxLength = 20
        Me.txtConfirmarContraseña.Name = "txtConfirmarContraseña"
        Me.txtConfirmarContraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmarContraseña.Size = New System.Drawing.Size(260, 20)
        Me.txtConfirmarContraseña.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtConfirmarContraseña.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtConfirmarContraseña.SyS.FormatText = Nothing
        Me.txtConfirmarContraseña.SyS.MaxValue = 0
        Me.txtConfirmarContraseña.SyS.MinValue = 0
        Me.txtConfirmarContraseña.TabIndex = 11
        '
        'frmUsuarioSistemaModificar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(398, 225)
        Me.Controls.Add(Me.txtUsuarioNombreCompletoNuevo)
        Me.Controls.Add(Me.txtConfirmarContraseña)
        Me.Controls.Add(Me.txtContraseña)
        Me.Controls.Add(Me.txtContraseñaAnterior)
        Me.Controls.Add(Me.txtUsuarioNombreCompletoAnterior)
        Me.Controls.Add(Me.txtNombreUsuarioAnterior)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_6)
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
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents txtNombreUsuarioAnterior As SySObjects.SySTextBox
    Friend WithEvents txtUsuarioNombreCompletoAnterior As SySObjects.SySTextBox
    Friend WithEvents txtContraseñaAnterior As SySObjects.SySTextBox
    Friend WithEvents txtUsuarioNombreCompletoNuevo As SySObjects.SySTextBox
    Friend WithEvents txtContraseña As SySObjects.SySTextBox
    Friend WithEvents txtConfirmarContraseña As SySObjects.SySTextBox
End Class
