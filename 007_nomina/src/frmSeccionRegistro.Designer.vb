<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeccionRegistro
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboClaseNomina = New SySObjects.SySComboBox()
        Me.txtNombreSeccion = New SySObjects.SySTextBox()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(192, 88)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(88, 88)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sección de nomina:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Clase de nómina:"
        '
        'cboClaseNomina
        '
        Me.cboClaseNomina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClaseNomina.FormattingEnabled = True
        Me.cboClaseNomina.Location = New System.Drawing.Point(116, 16)
        Me.cboClaseNomina.Name = "cboClaseNomina"
        Me.cboClaseNomina.Size = New System.Drawing.Size(244, 21)
        Me.cboClaseNomina.SyS.AllowNullValue = False
        Me.cboClaseNomina.SyS.AutoTab = True
        Me.cboClaseNomina.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboClaseNomina.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboClaseNomina.TabIndex = 1
        '
        'txtNombreSeccion
        '
        Me.txtNombreSeccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreSeccion.Location = New System.Drawing.Point(116, 52)
        Me.txtNombreSeccion.MaxLength = 255
        Me.txtNombreSeccion.Name = "txtNombreSeccion"
        Me.txtNombreSeccion.Size = New System.Drawing.Size(244, 20)
        Me.txtNombreSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreSeccion.SyS.FormatText = Nothing
        Me.txtNombreSeccion.SyS.MaxValue = 0.0R
        Me.txtNombreSeccion.SyS.MinValue = 0.0R
        Me.txtNombreSeccion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtNombreSeccion.TabIndex = 3
        '
        'frmSeccionRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(370, 130)
        Me.Controls.Add(Me.txtNombreSeccion)
        Me.Controls.Add(Me.cboClaseNomina)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSeccionRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de sección de nómina"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboClaseNomina As SySObjects.SySComboBox
    Friend WithEvents txtNombreSeccion As SySObjects.SySTextBox
End Class
