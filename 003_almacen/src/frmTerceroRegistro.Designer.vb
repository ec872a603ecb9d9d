<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTerceroRegistro
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.lblCodigo = New System.Windows.Forms.Label
        Me.txtCodigo = New SySObjects.SySTextBox
        Me.lblIdentificacion = New System.Windows.Forms.Label
        Me.txtIdentificacion = New SySObjects.SySTextBox
        Me.lblTercero = New System.Windows.Forms.Label
        Me.txtTercero = New SySObjects.SySTextBox
        Me.lblRepresentante = New System.Windows.Forms.Label
        Me.txtRepresentante = New SySObjects.SySTextBox
        Me.lblDireccion = New System.Windows.Forms.Label
        Me.txtDireccion = New SySObjects.SySTextBox
        Me.lblTelefono = New System.Windows.Forms.Label
        Me.txtTelefono = New SySObjects.SySTextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.txtEmail = New SySObjects.SySTextBox
        Me.SuspendLayout()
        Me.lblCodigo.AutoSize = True
        Me.lblCodigo.Location = New System.Drawing.Point(8, 14)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.TabIndex = 0
        Me.lblCodigo.Text = "Código:"
        Me.txtCodigo.Location = New System.Drawing.Point(100, 10)
        Me.txtCodigo.MaxLength = 255
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(344, 20)
        Me.txtCodigo.TabIndex = 1
        Me.lblIdentificacion.AutoSize = True
        Me.lblIdentificacion.Location = New System.Drawing.Point(8, 40)
        Me.lblIdentificacion.Name = "lblIdentificacion"
        Me.lblIdentificacion.TabIndex = 2
        Me.lblIdentificacion.Text = "Identificación:"
        Me.txtIdentificacion.Location = New System.Drawing.Point(100, 36)
        Me.txtIdentificacion.MaxLength = 255
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(344, 20)
        Me.txtIdentificacion.TabIndex = 3
        Me.lblTercero.AutoSize = True
        Me.lblTercero.Location = New System.Drawing.Point(8, 66)
        Me.lblTercero.Name = "lblTercero"
        Me.lblTercero.TabIndex = 4
        Me.lblTercero.Text = "Razón social:"
        Me.txtTercero.Location = New System.Drawing.Point(100, 62)
        Me.txtTercero.MaxLength = 255
        Me.txtTercero.Name = "txtTercero"
        Me.txtTercero.Size = New System.Drawing.Size(344, 20)
        Me.txtTercero.TabIndex = 5
        Me.lblRepresentante.AutoSize = True
        Me.lblRepresentante.Location = New System.Drawing.Point(8, 92)
        Me.lblRepresentante.Name = "lblRepresentante"
        Me.lblRepresentante.TabIndex = 6
        Me.lblRepresentante.Text = "Representante:"
        Me.txtRepresentante.Location = New System.Drawing.Point(100, 88)
        Me.txtRepresentante.MaxLength = 255
        Me.txtRepresentante.Name = "txtRepresentante"
        Me.txtRepresentante.Size = New System.Drawing.Size(344, 20)
        Me.txtRepresentante.TabIndex = 7
        Me.lblDireccion.AutoSize = True
        Me.lblDireccion.Location = New System.Drawing.Point(8, 118)
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.TabIndex = 8
        Me.lblDireccion.Text = "Dirección:"
        Me.txtDireccion.Location = New System.Drawing.Point(100, 114)
        Me.txtDireccion.MaxLength = 255
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(344, 20)
        Me.txtDireccion.TabIndex = 9
        Me.lblTelefono.AutoSize = True
        Me.lblTelefono.Location = New System.Drawing.Point(8, 144)
        Me.lblTelefono.Name = "lblTelefono"
        Me.lblTelefono.TabIndex = 10
        Me.lblTelefono.Text = "Teléfono:"
        Me.txtTelefono.Location = New System.Drawing.Point(100, 140)
        Me.txtTelefono.MaxLength = 255
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(344, 20)
        Me.txtTelefono.TabIndex = 11
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(8, 170)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.TabIndex = 12
        Me.lblEmail.Text = "Correo:"
        Me.txtEmail.Location = New System.Drawing.Point(100, 166)
        Me.txtEmail.MaxLength = 255
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(344, 20)
        Me.txtEmail.TabIndex = 13
        Me.txtCodigo.ReadOnly = True
        Me.btnAceptar.Location = New System.Drawing.Point(262, 198)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 14
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(358, 198)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 15
        Me.btnCancelar.Text = "&Cancelar"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.AcceptButton = Me.btnAceptar
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(454, 234)
        Me.Controls.Add(Me.lblCodigo)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.lblIdentificacion)
        Me.Controls.Add(Me.txtIdentificacion)
        Me.Controls.Add(Me.lblTercero)
        Me.Controls.Add(Me.txtTercero)
        Me.Controls.Add(Me.lblRepresentante)
        Me.Controls.Add(Me.txtRepresentante)
        Me.Controls.Add(Me.lblDireccion)
        Me.Controls.Add(Me.txtDireccion)
        Me.Controls.Add(Me.lblTelefono)
        Me.Controls.Add(Me.txtTelefono)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTerceroRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tercero"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents lblIdentificacion As System.Windows.Forms.Label
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents lblTercero As System.Windows.Forms.Label
    Friend WithEvents txtTercero As SySObjects.SySTextBox
    Friend WithEvents lblRepresentante As System.Windows.Forms.Label
    Friend WithEvents txtRepresentante As SySObjects.SySTextBox
    Friend WithEvents lblDireccion As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As SySObjects.SySTextBox
    Friend WithEvents lblTelefono As System.Windows.Forms.Label
    Friend WithEvents txtTelefono As SySObjects.SySTextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As SySObjects.SySTextBox
End Class
