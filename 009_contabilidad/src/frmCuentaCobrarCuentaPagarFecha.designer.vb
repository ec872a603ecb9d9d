<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCuentaCobrarCuentaPagarFecha
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.mskHasta = New SySObjects.SySMaskedTextBox()
        Me.mskDesde = New SySObjects.SySMaskedTextBox()
        Me.lblHasta = New System.Windows.Forms.Label()
        Me.lblDesde = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.stb.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.SuspendLayout
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.stb.Location = New System.Drawing.Point(0, 132)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(221, 22)
        Me.stb.TabIndex = 3
        Me.stb.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = false
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        Me.pgb.Visible = false
        '
        'stbTotal
        '
        Me.stbTotal.Name = "stbTotal"
        Me.stbTotal.Size = New System.Drawing.Size(10, 17)
        Me.stbTotal.Text = " "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.mskHasta)
        Me.GroupBox1.Controls.Add(Me.mskDesde)
        Me.GroupBox1.Controls.Add(Me.lblHasta)
        Me.GroupBox1.Controls.Add(Me.lblDesde)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(212, 84)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        '
        'mskHasta
        '
        Me.mskHasta.Location = New System.Drawing.Point(116, 56)
        Me.mskHasta.Mask = "##/##/####"
        Me.mskHasta.Name = "mskHasta"
        Me.mskHasta.Size = New System.Drawing.Size(88, 20)
        Me.mskHasta.SyS.AllowNullValue = false
        Me.mskHasta.SyS.AutoSelect = true
        Me.mskHasta.SyS.AutoTab = true
        Me.mskHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskHasta.SyS.MaxValue = ""
        Me.mskHasta.SyS.MinValue = ""
        Me.mskHasta.SyS.NullValue = ""
        Me.mskHasta.TabIndex = 3
        Me.mskHasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskHasta.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskDesde
        '
        Me.mskDesde.Location = New System.Drawing.Point(116, 28)
        Me.mskDesde.Mask = "##/##/####"
        Me.mskDesde.Name = "mskDesde"
        Me.mskDesde.Size = New System.Drawing.Size(88, 20)
        Me.mskDesde.SyS.AllowNullValue = false
        Me.mskDesde.SyS.AutoSelect = true
        Me.mskDesde.SyS.AutoTab = true
        Me.mskDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskDesde.SyS.MaxValue = ""
        Me.mskDesde.SyS.MinValue = ""
        Me.mskDesde.SyS.NullValue = ""
        Me.mskDesde.TabIndex = 1
        Me.mskDesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskDesde.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'lblHasta
        '
        Me.lblHasta.AutoSize = true
        Me.lblHasta.Location = New System.Drawing.Point(11, 59)
        Me.lblHasta.Name = "lblHasta"
        Me.lblHasta.Size = New System.Drawing.Size(68, 13)
        Me.lblHasta.TabIndex = 2
        Me.lblHasta.Text = "Fecha Corte:"
        '
        'lblDesde
        '
        Me.lblDesde.AutoSize = true
        Me.lblDesde.Location = New System.Drawing.Point(11, 31)
        Me.lblDesde.Name = "lblDesde"
        Me.lblDesde.Size = New System.Drawing.Size(69, 13)
        Me.lblDesde.TabIndex = 0
        Me.lblDesde.Text = "Fecha inicial:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(114, 98)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = true
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(18, 98)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = true
        '
        'frmCuentaCobrarCuentaPagarFecha
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(221, 154)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmCuentaCobrarCuentaPagarFecha"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fechas"
        Me.stb.ResumeLayout(false)
        Me.stb.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents mskHasta As SySObjects.SySMaskedTextBox
    Friend WithEvents mskDesde As SySObjects.SySMaskedTextBox
    Friend WithEvents lblHasta As System.Windows.Forms.Label
    Friend WithEvents lblDesde As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
End Class
