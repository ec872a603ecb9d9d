<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuarioModificar
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtUsuario = New SySObjects.SySTextBox()
        Me.txtUsuarioNuevo = New SySObjects.SySTextBox()
        Me.txtNombreCompleto = New SySObjects.SySTextBox()
        Me.txtNombreCompletoNuevo = New SySObjects.SySTextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(8, 11)
        Me.label1.Text = "Usuario:"
        Me.txtUsuario.Location = New System.Drawing.Point(150, 7)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.ReadOnly = True
        Me.txtUsuario.Size = New System.Drawing.Size(316, 20)
        Me.txtUsuario.TabStop = False
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(8, 39)
        Me.label2.Text = "Nuevo usuario:"
        Me.txtUsuarioNuevo.Location = New System.Drawing.Point(150, 35)
        Me.txtUsuarioNuevo.MaxLength = 20
        Me.txtUsuarioNuevo.Name = "txtUsuarioNuevo"
        Me.txtUsuarioNuevo.Size = New System.Drawing.Size(316, 20)
        Me.txtUsuarioNuevo.TabIndex = 1
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(8, 67)
        Me.label3.Text = "Nombre Completo:"
        Me.txtNombreCompleto.Location = New System.Drawing.Point(150, 63)
        Me.txtNombreCompleto.Name = "txtNombreCompleto"
        Me.txtNombreCompleto.ReadOnly = True
        Me.txtNombreCompleto.Size = New System.Drawing.Size(316, 20)
        Me.txtNombreCompleto.TabStop = False
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(8, 95)
        Me.label4.Text = "Nuevo Nombre Completo:"
        Me.txtNombreCompletoNuevo.Location = New System.Drawing.Point(150, 91)
        Me.txtNombreCompletoNuevo.MaxLength = 50
        Me.txtNombreCompletoNuevo.Name = "txtNombreCompletoNuevo"
        Me.txtNombreCompletoNuevo.Size = New System.Drawing.Size(316, 20)
        Me.txtNombreCompletoNuevo.TabIndex = 2
        Me.btnAceptar.Location = New System.Drawing.Point(145, 121)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(241, 121)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(474, 154)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.label1, Me.txtUsuario, Me.label2, Me.txtUsuarioNuevo,
            Me.label3, Me.txtNombreCompleto, Me.label4, Me.txtNombreCompletoNuevo, Me.btnAceptar, Me.btnCancelar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsuarioModificar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modificar Usuario"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtUsuario As SySObjects.SySTextBox
    Friend WithEvents txtUsuarioNuevo As SySObjects.SySTextBox
    Friend WithEvents txtNombreCompleto As SySObjects.SySTextBox
    Friend WithEvents txtNombreCompletoNuevo As SySObjects.SySTextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
End Class
