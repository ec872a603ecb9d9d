<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCambiarCuentaContable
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
        Me.txtNombreCuentaNueva = New SySObjects.SySTextBox()
        Me.btnSeleccionarCuentaNueva = New System.Windows.Forms.Button()
        Me.txtNombreCuentaAnterior = New SySObjects.SySTextBox()
        Me.btnSeleccionarCuentaAnterior = New System.Windows.Forms.Button()
        Me.txtCuentaNueva = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCuentaAnterior = New SySObjects.SySTextBox()
        Me.txtAno = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtNombreCuentaNueva
        '
        Me.txtNombreCuentaNueva.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreCuentaNueva.Location = New System.Drawing.Point(233, 61)
        Me.txtNombreCuentaNueva.MaxLength = 4
        Me.txtNombreCuentaNueva.Name = "txtNombreCuentaNueva"
        Me.txtNombreCuentaNueva.ReadOnly = True
        Me.txtNombreCuentaNueva.Size = New System.Drawing.Size(356, 20)
        Me.txtNombreCuentaNueva.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtNombreCuentaNueva.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtNombreCuentaNueva.SyS.FormatText = Nothing
        Me.txtNombreCuentaNueva.SyS.MaxValue = 0.0R
        Me.txtNombreCuentaNueva.SyS.MinValue = 0.0R
        Me.txtNombreCuentaNueva.TabIndex = 9
        '
        'btnSeleccionarCuentaNueva
        '
        Me.btnSeleccionarCuentaNueva.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCuentaNueva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCuentaNueva.Location = New System.Drawing.Point(202, 61)
        Me.btnSeleccionarCuentaNueva.Name = "btnSeleccionarCuentaNueva"
        Me.btnSeleccionarCuentaNueva.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCuentaNueva.TabIndex = 8
        Me.btnSeleccionarCuentaNueva.Text = "..."
        '
        'txtNombreCuentaAnterior
        '
        Me.txtNombreCuentaAnterior.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreCuentaAnterior.Location = New System.Drawing.Point(233, 33)
        Me.txtNombreCuentaAnterior.MaxLength = 4
        Me.txtNombreCuentaAnterior.Name = "txtNombreCuentaAnterior"
        Me.txtNombreCuentaAnterior.ReadOnly = True
        Me.txtNombreCuentaAnterior.Size = New System.Drawing.Size(356, 20)
        Me.txtNombreCuentaAnterior.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtNombreCuentaAnterior.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtNombreCuentaAnterior.SyS.FormatText = Nothing
        Me.txtNombreCuentaAnterior.SyS.MaxValue = 0.0R
        Me.txtNombreCuentaAnterior.SyS.MinValue = 0.0R
        Me.txtNombreCuentaAnterior.TabIndex = 5
        '
        'btnSeleccionarCuentaAnterior
        '
        Me.btnSeleccionarCuentaAnterior.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarCuentaAnterior.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarCuentaAnterior.Location = New System.Drawing.Point(202, 33)
        Me.btnSeleccionarCuentaAnterior.Name = "btnSeleccionarCuentaAnterior"
        Me.btnSeleccionarCuentaAnterior.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarCuentaAnterior.TabIndex = 4
        Me.btnSeleccionarCuentaAnterior.Text = "..."
        '
        'txtCuentaNueva
        '
        Me.txtCuentaNueva.Location = New System.Drawing.Point(92, 61)
        Me.txtCuentaNueva.MaxLength = 16
        Me.txtCuentaNueva.Name = "txtCuentaNueva"
        Me.txtCuentaNueva.Size = New System.Drawing.Size(108, 20)
        Me.txtCuentaNueva.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaNueva.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaNueva.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SyS_FLOAT
        Me.txtCuentaNueva.SyS.FormatText = Nothing
        Me.txtCuentaNueva.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCuentaNueva.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCuentaNueva.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Cuenta nueva:"
        '
        'txtCuentaAnterior
        '
        Me.txtCuentaAnterior.Location = New System.Drawing.Point(92, 33)
        Me.txtCuentaAnterior.MaxLength = 16
        Me.txtCuentaAnterior.Name = "txtCuentaAnterior"
        Me.txtCuentaAnterior.Size = New System.Drawing.Size(108, 20)
        Me.txtCuentaAnterior.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaAnterior.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaAnterior.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SyS_FLOAT
        Me.txtCuentaAnterior.SyS.FormatText = Nothing
        Me.txtCuentaAnterior.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCuentaAnterior.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCuentaAnterior.TabIndex = 3
        '
        'txtAno
        '
        Me.txtAno.Enabled = False
        Me.txtAno.Location = New System.Drawing.Point(92, 8)
        Me.txtAno.MaxLength = 4
        Me.txtAno.Name = "txtAno"
        Me.txtAno.Size = New System.Drawing.Size(108, 20)
        Me.txtAno.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAno.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAno.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SyS_FLOAT
        Me.txtAno.SyS.FormatText = Nothing
        Me.txtAno.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtAno.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtAno.TabIndex = 1
        Me.txtAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cuenta anterior:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Año:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(305, 96)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 11
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(203, 96)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 10
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmCambiarCuentaContable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(598, 136)
        Me.Controls.Add(Me.txtNombreCuentaNueva)
        Me.Controls.Add(Me.btnSeleccionarCuentaNueva)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.txtNombreCuentaAnterior)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnSeleccionarCuentaAnterior)
        Me.Controls.Add(Me.txtAno)
        Me.Controls.Add(Me.txtCuentaNueva)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCuentaAnterior)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCambiarCuentaContable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambiar cuenta contable"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtAno As SySObjects.SySTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents txtCuentaNueva As SySObjects.SySTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtCuentaAnterior As SySObjects.SySTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtNombreCuentaAnterior As SySObjects.SySTextBox
    Friend WithEvents btnSeleccionarCuentaAnterior As Button
    Friend WithEvents txtNombreCuentaNueva As SySObjects.SySTextBox
    Friend WithEvents btnSeleccionarCuentaNueva As Button
End Class
