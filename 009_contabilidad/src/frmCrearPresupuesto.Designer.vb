<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCrearpresupuesto
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtAñoNuevo = New SySObjects.SySTextBox()
        Me.txtAñoAnterior = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.stb.SuspendLayout()
        Me.grp.SuspendLayout()
        Me.SuspendLayout()
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.stb.Location = New System.Drawing.Point(0, 181)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(314, 22)
        Me.stb.TabIndex = 3
        Me.stb.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        Me.pgb.Visible = False
        '
        'stbTotal
        '
        Me.stbTotal.Name = "stbTotal"
        Me.stbTotal.Size = New System.Drawing.Size(10, 17)
        Me.stbTotal.Text = " "
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(161, 148)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(65, 148)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'grp
        '
        Me.grp.Controls.Add(Me.txtAñoNuevo)
        Me.grp.Controls.Add(Me.txtAñoAnterior)
        Me.grp.Controls.Add(Me.Label2)
        Me.grp.Controls.Add(Me.Label1)
        Me.grp.Location = New System.Drawing.Point(8, 12)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(296, 128)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtAñoNuevo
        '
        Me.txtAñoNuevo.SyS.AdditionalChar = ""
        Me.txtAñoNuevo.SyS.AllowNullValue = False
        Me.txtAñoNuevo.SyS.AutoSelect = True
        Me.txtAñoNuevo.SyS.AutoTab = True
        Me.txtAñoNuevo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAñoNuevo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAñoNuevo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtAñoNuevo.SyS.FormatText = Nothing
        Me.txtAñoNuevo.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtAñoNuevo.Location = New System.Drawing.Point(16, 96)
        Me.txtAñoNuevo.MaxLength = 4
        Me.txtAñoNuevo.Name = "txtAñoNuevo"
        Me.txtAñoNuevo.SyS.NullValue = ""
        Me.txtAñoNuevo.SyS.OmitChar = ""
        Me.txtAñoNuevo.SyS.PadLeft = ""
        Me.txtAñoNuevo.SyS.PadRight = ""
        Me.txtAñoNuevo.Size = New System.Drawing.Size(264, 20)
        Me.txtAñoNuevo.TabIndex = 3
        Me.txtAñoNuevo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAñoNuevo.SyS.TotalWidthLeft = 0
        Me.txtAñoNuevo.SyS.TotalWidthRight = 0
        Me.txtAñoNuevo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'txtAñoAnterior
        '
        Me.txtAñoAnterior.SyS.AdditionalChar = ""
        Me.txtAñoAnterior.SyS.AllowNullValue = False
        Me.txtAñoAnterior.SyS.AutoSelect = True
        Me.txtAñoAnterior.SyS.AutoTab = True
        Me.txtAñoAnterior.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAñoAnterior.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAñoAnterior.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtAñoAnterior.SyS.FormatText = Nothing
        Me.txtAñoAnterior.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtAñoAnterior.Location = New System.Drawing.Point(16, 40)
        Me.txtAñoAnterior.MaxLength = 4
        Me.txtAñoAnterior.Name = "txtAñoAnterior"
        Me.txtAñoAnterior.SyS.NullValue = ""
        Me.txtAñoAnterior.SyS.OmitChar = ""
        Me.txtAñoAnterior.SyS.PadLeft = ""
        Me.txtAñoAnterior.SyS.PadRight = ""
        Me.txtAñoAnterior.Size = New System.Drawing.Size(264, 20)
        Me.txtAñoAnterior.TabIndex = 1
        Me.txtAñoAnterior.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAñoAnterior.SyS.TotalWidthLeft = 0
        Me.txtAñoAnterior.SyS.TotalWidthRight = 0
        Me.txtAñoAnterior.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Digite el nuevo &año a donde serán copiados los datos:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Digite el año de donde se copiaran los datos:"
        '
        'frmCrearPlanContable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(314, 203)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCrearPlanContable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Crear Plan Contable"
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents grp As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAñoAnterior As SySObjects.SySTextBox
    Friend WithEvents txtAñoNuevo As SySObjects.SySTextBox
End Class
