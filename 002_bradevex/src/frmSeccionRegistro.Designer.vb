<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeccionRegistro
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
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboClaseNomina = New SySObjects.SySComboBox
        Me.txtNombreSeccion = New SySObjects.SySTextBox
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
        Me.cboClaseNomina.SyS.AllowNullValue = False
        Me.cboClaseNomina.SyS.AutoTab = True
        Me.cboClaseNomina.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboClaseNomina.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboClaseNomina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClaseNomina.FormattingEnabled = True
        Me.cboClaseNomina.Location = New System.Drawing.Point(116, 16)
        Me.cboClaseNomina.Name = "cboClaseNomina"
        Me.cboClaseNomina.Size = New System.Drawing.Size(244, 21)
        Me.cboClaseNomina.TabIndex = 1
        '
        'txtNombreSeccion
        '
        Me.txtNombreSeccion.SyS.AdditionalChar = ""
        Me.txtNombreSeccion.SyS.AllowNegative = False
        Me.txtNombreSeccion.SyS.AllowNullValue = False
        Me.txtNombreSeccion.SyS.AutoSelect = True
        Me.txtNombreSeccion.SyS.AutoTab = True
        Me.txtNombreSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreSeccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreSeccion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.sCaracter
        Me.txtNombreSeccion.SyS.FormatText = Nothing
        Me.txtNombreSeccion.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Ninguno
        Me.txtNombreSeccion.Location = New System.Drawing.Point(116, 52)
        Me.txtNombreSeccion.MaxLength = 255
        Me.txtNombreSeccion.Name = "txtNombreSeccion"
        Me.txtNombreSeccion.SyS.NullValue = ""
        Me.txtNombreSeccion.SyS.OmitChar = ""
        Me.txtNombreSeccion.SyS.PadLeft = ""
        Me.txtNombreSeccion.SyS.PadRight = ""
        Me.txtNombreSeccion.Size = New System.Drawing.Size(244, 20)
        Me.txtNombreSeccion.TabIndex = 3
        Me.txtNombreSeccion.SyS.TotalWidthLeft = 0
        Me.txtNombreSeccion.SyS.TotalWidthLeft = 0
        Me.txtNombreSeccion.SyS.Trim = SySObjects.SySTextBox.TrimChars.sTrim
        '
        'frmSeccionRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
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
