<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpcionRegistro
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
        Me.txtIdeOpcion = New SySObjects.SySTextBox()
        Me.txtOpcion = New SySObjects.SySTextBox()
        Me.cboPrograma = New SySObjects.SySComboBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(8, 11)
        Me.label1.Text = "Código:"
        Me.txtIdeOpcion.Location = New System.Drawing.Point(100, 7)
        Me.txtIdeOpcion.MaxLength = 9
        Me.txtIdeOpcion.Name = "txtIdeOpcion"
        Me.txtIdeOpcion.Size = New System.Drawing.Size(80, 20)
        Me.txtIdeOpcion.TabIndex = 1
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(8, 39)
        Me.label2.Text = "Opción:"
        Me.txtOpcion.Location = New System.Drawing.Point(100, 35)
        Me.txtOpcion.MaxLength = 50
        Me.txtOpcion.Name = "txtOpcion"
        Me.txtOpcion.Size = New System.Drawing.Size(366, 20)
        Me.txtOpcion.TabIndex = 2
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(8, 67)
        Me.label3.Text = "Programa:"
        Me.cboPrograma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrograma.Location = New System.Drawing.Point(100, 63)
        Me.cboPrograma.Name = "cboPrograma"
        Me.cboPrograma.Size = New System.Drawing.Size(366, 21)
        Me.cboPrograma.TabIndex = 0
        Me.btnAceptar.Location = New System.Drawing.Point(145, 93)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(241, 93)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(474, 126)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.label1, Me.txtIdeOpcion, Me.label2, Me.txtOpcion, Me.label3, Me.cboPrograma,
            Me.btnAceptar, Me.btnCancelar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpcionRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opción"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtIdeOpcion As SySObjects.SySTextBox
    Friend WithEvents txtOpcion As SySObjects.SySTextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents cboPrograma As SySObjects.SySComboBox
End Class
