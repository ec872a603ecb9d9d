<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgramaRegistro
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
        Me.txtIdePrograma = New SySObjects.SySTextBox()
        Me.txtPrograma = New SySObjects.SySTextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(8, 11)
        Me.label1.Text = "Código:"
        Me.txtIdePrograma.Location = New System.Drawing.Point(100, 7)
        Me.txtIdePrograma.MaxLength = 9
        Me.txtIdePrograma.Name = "txtIdePrograma"
        Me.txtIdePrograma.Size = New System.Drawing.Size(80, 20)
        Me.txtIdePrograma.TabIndex = 1
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(8, 39)
        Me.label2.Text = "Programa:"
        Me.txtPrograma.Location = New System.Drawing.Point(100, 35)
        Me.txtPrograma.MaxLength = 50
        Me.txtPrograma.Name = "txtPrograma"
        Me.txtPrograma.Size = New System.Drawing.Size(366, 20)
        Me.txtPrograma.TabIndex = 2
        Me.btnAceptar.Location = New System.Drawing.Point(145, 65)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(241, 65)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(474, 98)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.label1, Me.txtIdePrograma, Me.label2, Me.txtPrograma,
            Me.btnAceptar, Me.btnCancelar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgramaRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Programa"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtIdePrograma As SySObjects.SySTextBox
    Friend WithEvents txtPrograma As SySObjects.SySTextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
End Class
