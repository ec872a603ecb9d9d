<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPresentacionRegistro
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtPresentacion = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(221, 65)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(125, 65)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'txtCodigo
        '
        Me.txtCodigo.SyS.AdditionalChar = ""
        Me.txtCodigo.SyS.AllowNullValue = False
        Me.txtCodigo.SyS.AutoSelect = True
        Me.txtCodigo.SyS.AutoTab = True
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Int
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Normal
        Me.txtCodigo.Location = New System.Drawing.Point(84, 8)
        Me.txtCodigo.MaxLength = 3
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.SyS.NullValue = ""
        Me.txtCodigo.SyS.OmitChar = ""
        Me.txtCodigo.SyS.PadLeft = ""
        Me.txtCodigo.SyS.PadRight = ""
        Me.txtCodigo.Size = New System.Drawing.Size(340, 20)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.SyS.TotalWidthLeft = 0
        Me.txtCodigo.SyS.TotalWidthRight = 0
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Left_Right
        '
        'txtPresentacion
        '
        Me.txtPresentacion.SyS.AdditionalChar = ""
        Me.txtPresentacion.SyS.AllowNullValue = False
        Me.txtPresentacion.SyS.AutoSelect = True
        Me.txtPresentacion.SyS.AutoTab = True
        Me.txtPresentacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPresentacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPresentacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.String
        Me.txtPresentacion.SyS.FormatText = Nothing
        Me.txtPresentacion.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Normal
        Me.txtPresentacion.Location = New System.Drawing.Point(84, 33)
        Me.txtPresentacion.MaxLength = 255
        Me.txtPresentacion.Name = "txtPresentacion"
        Me.txtPresentacion.SyS.NullValue = ""
        Me.txtPresentacion.SyS.OmitChar = ""
        Me.txtPresentacion.SyS.PadLeft = ""
        Me.txtPresentacion.SyS.PadRight = ""
        Me.txtPresentacion.Size = New System.Drawing.Size(340, 20)
        Me.txtPresentacion.TabIndex = 3
        Me.txtPresentacion.SyS.TotalWidthLeft = 0
        Me.txtPresentacion.SyS.TotalWidthRight = 0
        Me.txtPresentacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Left_Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Presentación:"
        '
        'frmPresentacionRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(433, 103)
        Me.Controls.Add(Me.txtPresentacion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPresentacionRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Presentaciones"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents txtPresentacion As SySObjects.SySTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
End Class
