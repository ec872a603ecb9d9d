<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivaTerceroNominaRegistro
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
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.cboEstado = New SySObjects.SySComboBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(8, 11)
        Me.label1.Text = "Identificación:"
        Me.txtIdentificacion.Location = New System.Drawing.Point(100, 7)
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(160, 20)
        Me.txtIdentificacion.TabIndex = 1
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(270, 11)
        Me.label2.Text = "Código:"
        Me.txtCodigo.Location = New System.Drawing.Point(320, 7)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.ReadOnly = True
        Me.txtCodigo.Size = New System.Drawing.Size(146, 20)
        Me.txtCodigo.TabStop = False
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(8, 39)
        Me.label3.Text = "Nombre:"
        Me.txtNombre.Location = New System.Drawing.Point(100, 35)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(366, 20)
        Me.txtNombre.TabIndex = 2
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(8, 67)
        Me.label4.Text = "Estado:"
        Me.cboEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEstado.Items.AddRange(New Object() {"Activo", "Pensionado", "Retirado", "Otro"})
        Me.cboEstado.Location = New System.Drawing.Point(100, 63)
        Me.cboEstado.Name = "cboEstado"
        Me.cboEstado.Size = New System.Drawing.Size(160, 21)
        Me.cboEstado.TabIndex = 3
        Me.btnAceptar.Location = New System.Drawing.Point(145, 95)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(241, 95)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(474, 128)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.label1, Me.txtIdentificacion, Me.label2, Me.txtCodigo,
            Me.label3, Me.txtNombre, Me.label4, Me.cboEstado, Me.btnAceptar, Me.btnCancelar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmActivaTerceroNominaRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Activar tercero a nómina"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents cboEstado As SySObjects.SySComboBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
End Class
