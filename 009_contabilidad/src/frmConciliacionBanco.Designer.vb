<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConciliacionBanco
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
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.txtExtracto = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mskFec = New SySObjects.SySMaskedTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(111, 119)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(7, 119)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtExtracto
        '
        Me.txtExtracto.Location = New System.Drawing.Point(84, 55)
        Me.txtExtracto.MaxLength = 15
        Me.txtExtracto.Name = "txtExtracto"
        Me.txtExtracto.Size = New System.Drawing.Size(113, 20)
        Me.txtExtracto.SyS.AllowNegative = True
        Me.txtExtracto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtExtracto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtExtracto.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.N
        Me.txtExtracto.SyS.FormatText = Nothing
        Me.txtExtracto.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtExtracto.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtExtracto.TabIndex = 1
        Me.txtExtracto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Saldo extracto:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Fecha inicial:"
        '
        'mskFec
        '
        Me.mskFec.Location = New System.Drawing.Point(84, 83)
        Me.mskFec.Mask = "##/##/####"
        Me.mskFec.Name = "mskFec"
        Me.mskFec.Size = New System.Drawing.Size(113, 20)
        Me.mskFec.SyS.AllowNullValue = False
        Me.mskFec.SyS.AutoSelect = True
        Me.mskFec.SyS.AutoTab = True
        Me.mskFec.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFec.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFec.SyS.MaxValue = ""
        Me.mskFec.SyS.MinValue = ""
        Me.mskFec.SyS.NullValue = ""
        Me.mskFec.TabIndex = 3
        Me.mskFec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFec.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(7, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(206, 42)
        Me.Panel2.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(54, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "CONTABILIDAD NIIF"
        '
        'rbtno
        '
        Me.rbtno.AutoSize = True
        Me.rbtno.Checked = True
        Me.rbtno.Location = New System.Drawing.Point(15, 21)
        Me.rbtno.Name = "rbtno"
        Me.rbtno.Size = New System.Drawing.Size(41, 17)
        Me.rbtno.SyS.AutoTab = True
        Me.rbtno.TabIndex = 1
        Me.rbtno.TabStop = True
        Me.rbtno.Text = "NO"
        Me.rbtno.UseVisualStyleBackColor = True
        '
        'rbtsi
        '
        Me.rbtsi.AutoSize = True
        Me.rbtsi.Location = New System.Drawing.Point(15, 2)
        Me.rbtsi.Name = "rbtsi"
        Me.rbtsi.Size = New System.Drawing.Size(35, 17)
        Me.rbtsi.SyS.AutoTab = True
        Me.rbtsi.TabIndex = 0
        Me.rbtsi.Text = "SI"
        Me.rbtsi.UseVisualStyleBackColor = True
        '
        'frmConciliacionBanco
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(208, 166)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.mskFec)
        Me.Controls.Add(Me.txtExtracto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConciliacionBanco"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Concialiación bancaria"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtExtracto As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskFec As SySObjects.SySMaskedTextBox
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
End Class
