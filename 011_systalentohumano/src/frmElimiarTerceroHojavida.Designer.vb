<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmElimiarTerceroHojavida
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmElimiarTerceroHojavida))
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.rbtTerceroHojaVida = New SySObjects.SySRadioButton()
        Me.rbtHojaVida = New SySObjects.SySRadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(130, 88)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(26, 88)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'rbtTerceroHojaVida
        '
        Me.rbtTerceroHojaVida.AutoSize = True
        Me.rbtTerceroHojaVida.Location = New System.Drawing.Point(28, 16)
        Me.rbtTerceroHojaVida.Name = "rbtTerceroHojaVida"
        Me.rbtTerceroHojaVida.Size = New System.Drawing.Size(131, 17)
        Me.rbtTerceroHojaVida.SyS.AutoTab = True
        Me.rbtTerceroHojaVida.TabIndex = 0
        Me.rbtTerceroHojaVida.TabStop = True
        Me.rbtTerceroHojaVida.Text = "Tercero y hoja de vida"
        Me.rbtTerceroHojaVida.UseVisualStyleBackColor = True
        '
        'rbtHojaVida
        '
        Me.rbtHojaVida.AutoSize = True
        Me.rbtHojaVida.Location = New System.Drawing.Point(28, 40)
        Me.rbtHojaVida.Name = "rbtHojaVida"
        Me.rbtHojaVida.Size = New System.Drawing.Size(143, 17)
        Me.rbtHojaVida.SyS.AutoTab = True
        Me.rbtHojaVida.TabIndex = 1
        Me.rbtHojaVida.TabStop = True
        Me.rbtHojaVida.Text = "Únicamente hoja de vida"
        Me.rbtHojaVida.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtHojaVida)
        Me.GroupBox1.Controls.Add(Me.rbtTerceroHojaVida)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Eliminar"
        '
        'frmElimiarTerceroHojavida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(247, 122)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmElimiarTerceroHojavida"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Eliminar Tercero/Hoja de Vida"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents rbtTerceroHojaVida As SySObjects.SySRadioButton
    Friend WithEvents rbtHojaVida As SySObjects.SySRadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
