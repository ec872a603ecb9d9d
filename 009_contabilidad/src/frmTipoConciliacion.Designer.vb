<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTipoConciliacion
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
        Me.optOpcion_1 = New SySObjects.SySRadioButton()
        Me.optOpcion_0 = New SySObjects.SySRadioButton()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'optOpcion_1
        '
        Me.optOpcion_1.AutoSize = True
        Me.optOpcion_1.Location = New System.Drawing.Point(8, 41)
        Me.optOpcion_1.Name = "optOpcion_1"
        Me.optOpcion_1.Size = New System.Drawing.Size(119, 17)
        Me.optOpcion_1.SyS.AutoTab = True
        Me.optOpcion_1.TabIndex = 1
        Me.optOpcion_1.Text = "Imprimir conciliación"
        Me.optOpcion_1.UseVisualStyleBackColor = True
        '
        'optOpcion_0
        '
        Me.optOpcion_0.AutoSize = True
        Me.optOpcion_0.Checked = True
        Me.optOpcion_0.Location = New System.Drawing.Point(8, 12)
        Me.optOpcion_0.Name = "optOpcion_0"
        Me.optOpcion_0.Size = New System.Drawing.Size(243, 17)
        Me.optOpcion_0.SyS.AutoTab = True
        Me.optOpcion_0.TabIndex = 0
        Me.optOpcion_0.TabStop = True
        Me.optOpcion_0.Text = "Cheques pagados, consignaciones en tránsito"
        Me.optOpcion_0.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(136, 80)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(32, 80)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 2
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmTipoConciliacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(259, 120)
        Me.Controls.Add(Me.optOpcion_1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.optOpcion_0)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTipoConciliacion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conciliación bancaria"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optOpcion_0 As SySObjects.SySRadioButton
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents optOpcion_1 As SySObjects.SySRadioButton
End Class
