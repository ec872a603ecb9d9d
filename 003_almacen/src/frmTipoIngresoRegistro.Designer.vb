<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTipoIngresoRegistro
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
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.txtTipoIngreso = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtExterno = New SySObjects.SySRadioButton()
        Me.rbtInterno = New SySObjects.SySRadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtNo = New SySObjects.SySRadioButton()
        Me.rbtSi = New SySObjects.SySRadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(210, 172)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(114, 172)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtTipoIngreso
        '
        Me.txtTipoIngreso.Location = New System.Drawing.Point(6, 28)
        Me.txtTipoIngreso.MaxLength = 50
        Me.txtTipoIngreso.Name = "txtTipoIngreso"
        Me.txtTipoIngreso.Size = New System.Drawing.Size(396, 20)
        Me.txtTipoIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTipoIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTipoIngreso.SyS.FormatText = Nothing
        Me.txtTipoIngreso.SyS.MaxValue = 0R
        Me.txtTipoIngreso.SyS.MinValue = 0R
        Me.txtTipoIngreso.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Tipo de ingreso"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtExterno)
        Me.GroupBox1.Controls.Add(Me.rbtInterno)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(396, 48)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "  Tipo de movimiento"
        '
        'rbtExterno
        '
        Me.rbtExterno.AutoSize = True
        Me.rbtExterno.Location = New System.Drawing.Point(206, 20)
        Me.rbtExterno.Name = "rbtExterno"
        Me.rbtExterno.Size = New System.Drawing.Size(61, 17)
        Me.rbtExterno.SyS.AutoTab = True
        Me.rbtExterno.TabIndex = 1
        Me.rbtExterno.TabStop = True
        Me.rbtExterno.Text = "Externo"
        Me.rbtExterno.UseVisualStyleBackColor = True
        '
        'rbtInterno
        '
        Me.rbtInterno.AutoSize = True
        Me.rbtInterno.Location = New System.Drawing.Point(130, 20)
        Me.rbtInterno.Name = "rbtInterno"
        Me.rbtInterno.Size = New System.Drawing.Size(58, 17)
        Me.rbtInterno.SyS.AutoTab = True
        Me.rbtInterno.TabIndex = 0
        Me.rbtInterno.TabStop = True
        Me.rbtInterno.Text = "Interno"
        Me.rbtInterno.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtNo)
        Me.GroupBox2.Controls.Add(Me.rbtSi)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 113)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(396, 48)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "  Afecta contablemente"
        '
        'rbtNo
        '
        Me.rbtNo.AutoSize = True
        Me.rbtNo.Location = New System.Drawing.Point(203, 20)
        Me.rbtNo.Name = "rbtNo"
        Me.rbtNo.Size = New System.Drawing.Size(39, 17)
        Me.rbtNo.SyS.AutoTab = True
        Me.rbtNo.TabIndex = 1
        Me.rbtNo.TabStop = True
        Me.rbtNo.Text = "No"
        Me.rbtNo.UseVisualStyleBackColor = True
        '
        'rbtSi
        '
        Me.rbtSi.AutoSize = True
        Me.rbtSi.Location = New System.Drawing.Point(155, 20)
        Me.rbtSi.Name = "rbtSi"
        Me.rbtSi.Size = New System.Drawing.Size(36, 17)
        Me.rbtSi.SyS.AutoTab = True
        Me.rbtSi.TabIndex = 0
        Me.rbtSi.TabStop = True
        Me.rbtSi.Text = "Sí"
        Me.rbtSi.UseVisualStyleBackColor = True
        '
        'frmTipoIngresoRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(410, 211)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtTipoIngreso)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTipoIngresoRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tipos de ingreso"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtTipoIngreso As SySObjects.SySTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtExterno As SySObjects.SySRadioButton
    Friend WithEvents rbtInterno As SySObjects.SySRadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtNo As SySObjects.SySRadioButton
    Friend WithEvents rbtSi As SySObjects.SySRadioButton
End Class
