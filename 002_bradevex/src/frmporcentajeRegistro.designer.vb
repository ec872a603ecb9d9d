<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmporcentajeRegistro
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.año_porcentaje = New SySObjects.SySMaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.por_salud_empleado = New SySObjects.SySTextBox()
        Me.por_pension_empleado = New SySObjects.SySTextBox()
        Me.por_fondo_solidaridad = New SySObjects.SySTextBox()
        Me.por_cesantias = New SySObjects.SySTextBox()
        Me.por_primaservicios = New SySObjects.SySTextBox()
        Me.por_salud_empleador = New SySObjects.SySTextBox()
        Me.por_pension_empleador = New SySObjects.SySTextBox()
        Me.por_cesantias_intereces = New SySObjects.SySTextBox()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(230, 244)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 9
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(128, 244)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 8
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "% salud empleado:"
        '
        'año_porcentaje
        '
        Me.año_porcentaje.BackColor = System.Drawing.SystemColors.Window
        Me.año_porcentaje.Location = New System.Drawing.Point(128, 12)
        Me.año_porcentaje.Name = "año_porcentaje"
        Me.año_porcentaje.Size = New System.Drawing.Size(77, 20)
        Me.año_porcentaje.SyS.AllowNullValue = False
        Me.año_porcentaje.SyS.AutoSelect = True
        Me.año_porcentaje.SyS.AutoTab = True
        Me.año_porcentaje.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.año_porcentaje.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.año_porcentaje.SyS.MaxValue = Nothing
        Me.año_porcentaje.SyS.MinValue = Nothing
        Me.año_porcentaje.SyS.NullValue = ""
        Me.año_porcentaje.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(211, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "% Salud Empleador:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "%Pension Empleado:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Año:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(211, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "%Pension Empleador:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "%Fondo de solidaridad:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "%Cesantias:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(211, 170)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "%Intereces Cesantias:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 212)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "%Prima Servicios:"
        '
        'por_salud_empleado
        '
        Me.por_salud_empleado.Location = New System.Drawing.Point(128, 49)
        Me.por_salud_empleado.MaxLength = 20
        Me.por_salud_empleado.Name = "por_salud_empleado"
        Me.por_salud_empleado.Size = New System.Drawing.Size(77, 20)
        Me.por_salud_empleado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.por_salud_empleado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.por_salud_empleado.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySFloat
        Me.por_salud_empleado.SyS.FormatText = Nothing
        Me.por_salud_empleado.SyS.MaxValue = System.Double.MaxValue
        Me.por_salud_empleado.SyS.MinValue = System.Double.MinValue
        Me.por_salud_empleado.SyS.NullValue = "0"
        Me.por_salud_empleado.TabIndex = 23
        Me.por_salud_empleado.Text = "0"
        Me.por_salud_empleado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'por_pension_empleado
        '
        Me.por_pension_empleado.Location = New System.Drawing.Point(128, 86)
        Me.por_pension_empleado.MaxLength = 20
        Me.por_pension_empleado.Name = "por_pension_empleado"
        Me.por_pension_empleado.Size = New System.Drawing.Size(77, 20)
        Me.por_pension_empleado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.por_pension_empleado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.por_pension_empleado.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySFloat
        Me.por_pension_empleado.SyS.FormatText = Nothing
        Me.por_pension_empleado.SyS.MaxValue = System.Double.MaxValue
        Me.por_pension_empleado.SyS.MinValue = System.Double.MinValue
        Me.por_pension_empleado.SyS.NullValue = "0"
        Me.por_pension_empleado.TabIndex = 24
        Me.por_pension_empleado.Text = "0"
        Me.por_pension_empleado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'por_fondo_solidaridad
        '
        Me.por_fondo_solidaridad.Location = New System.Drawing.Point(128, 124)
        Me.por_fondo_solidaridad.MaxLength = 20
        Me.por_fondo_solidaridad.Name = "por_fondo_solidaridad"
        Me.por_fondo_solidaridad.Size = New System.Drawing.Size(77, 20)
        Me.por_fondo_solidaridad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.por_fondo_solidaridad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.por_fondo_solidaridad.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySFloat
        Me.por_fondo_solidaridad.SyS.FormatText = Nothing
        Me.por_fondo_solidaridad.SyS.MaxValue = System.Double.MaxValue
        Me.por_fondo_solidaridad.SyS.MinValue = System.Double.MinValue
        Me.por_fondo_solidaridad.SyS.NullValue = "0"
        Me.por_fondo_solidaridad.TabIndex = 25
        Me.por_fondo_solidaridad.Text = "0"
        Me.por_fondo_solidaridad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'por_cesantias
        '
        Me.por_cesantias.Location = New System.Drawing.Point(128, 167)
        Me.por_cesantias.MaxLength = 20
        Me.por_cesantias.Name = "por_cesantias"
        Me.por_cesantias.Size = New System.Drawing.Size(77, 20)
        Me.por_cesantias.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.por_cesantias.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.por_cesantias.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySFloat
        Me.por_cesantias.SyS.FormatText = Nothing
        Me.por_cesantias.SyS.MaxValue = System.Double.MaxValue
        Me.por_cesantias.SyS.MinValue = System.Double.MinValue
        Me.por_cesantias.SyS.NullValue = "0"
        Me.por_cesantias.TabIndex = 26
        Me.por_cesantias.Text = "0"
        Me.por_cesantias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'por_primaservicios
        '
        Me.por_primaservicios.Location = New System.Drawing.Point(128, 205)
        Me.por_primaservicios.MaxLength = 20
        Me.por_primaservicios.Name = "por_primaservicios"
        Me.por_primaservicios.Size = New System.Drawing.Size(77, 20)
        Me.por_primaservicios.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.por_primaservicios.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.por_primaservicios.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySFloat
        Me.por_primaservicios.SyS.FormatText = Nothing
        Me.por_primaservicios.SyS.MaxValue = System.Double.MaxValue
        Me.por_primaservicios.SyS.MinValue = System.Double.MinValue
        Me.por_primaservicios.SyS.NullValue = "0"
        Me.por_primaservicios.TabIndex = 27
        Me.por_primaservicios.Text = "0"
        Me.por_primaservicios.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'por_salud_empleador
        '
        Me.por_salud_empleador.Location = New System.Drawing.Point(318, 52)
        Me.por_salud_empleador.MaxLength = 20
        Me.por_salud_empleador.Name = "por_salud_empleador"
        Me.por_salud_empleador.Size = New System.Drawing.Size(77, 20)
        Me.por_salud_empleador.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.por_salud_empleador.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.por_salud_empleador.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySFloat
        Me.por_salud_empleador.SyS.FormatText = Nothing
        Me.por_salud_empleador.SyS.MaxValue = System.Double.MaxValue
        Me.por_salud_empleador.SyS.MinValue = System.Double.MinValue
        Me.por_salud_empleador.SyS.NullValue = "0"
        Me.por_salud_empleador.TabIndex = 28
        Me.por_salud_empleador.Text = "0"
        Me.por_salud_empleador.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'por_pension_empleador
        '
        Me.por_pension_empleador.Location = New System.Drawing.Point(318, 90)
        Me.por_pension_empleador.MaxLength = 20
        Me.por_pension_empleador.Name = "por_pension_empleador"
        Me.por_pension_empleador.Size = New System.Drawing.Size(77, 20)
        Me.por_pension_empleador.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.por_pension_empleador.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.por_pension_empleador.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySFloat
        Me.por_pension_empleador.SyS.FormatText = Nothing
        Me.por_pension_empleador.SyS.MaxValue = System.Double.MaxValue
        Me.por_pension_empleador.SyS.MinValue = System.Double.MinValue
        Me.por_pension_empleador.SyS.NullValue = "0"
        Me.por_pension_empleador.TabIndex = 29
        Me.por_pension_empleador.Text = "0"
        Me.por_pension_empleador.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'por_cesantias_intereces
        '
        Me.por_cesantias_intereces.Location = New System.Drawing.Point(319, 164)
        Me.por_cesantias_intereces.MaxLength = 20
        Me.por_cesantias_intereces.Name = "por_cesantias_intereces"
        Me.por_cesantias_intereces.Size = New System.Drawing.Size(77, 20)
        Me.por_cesantias_intereces.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.por_cesantias_intereces.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.por_cesantias_intereces.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySFloat
        Me.por_cesantias_intereces.SyS.FormatText = Nothing
        Me.por_cesantias_intereces.SyS.MaxValue = System.Double.MaxValue
        Me.por_cesantias_intereces.SyS.MinValue = System.Double.MinValue
        Me.por_cesantias_intereces.SyS.NullValue = "0"
        Me.por_cesantias_intereces.TabIndex = 30
        Me.por_cesantias_intereces.Text = "0"
        Me.por_cesantias_intereces.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmporcentajeRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(417, 284)
        Me.Controls.Add(Me.por_cesantias_intereces)
        Me.Controls.Add(Me.por_pension_empleador)
        Me.Controls.Add(Me.por_salud_empleador)
        Me.Controls.Add(Me.por_primaservicios)
        Me.Controls.Add(Me.por_cesantias)
        Me.Controls.Add(Me.por_fondo_solidaridad)
        Me.Controls.Add(Me.por_pension_empleado)
        Me.Controls.Add(Me.por_salud_empleado)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.año_porcentaje)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmporcentajeRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de porcentajes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents año_porcentaje As SySObjects.SySMaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents por_salud_empleado As SySObjects.SySTextBox
    Friend WithEvents por_pension_empleado As SySObjects.SySTextBox
    Friend WithEvents por_fondo_solidaridad As SySObjects.SySTextBox
    Friend WithEvents por_cesantias As SySObjects.SySTextBox
    Friend WithEvents por_primaservicios As SySObjects.SySTextBox
    Friend WithEvents por_salud_empleador As SySObjects.SySTextBox
    Friend WithEvents por_pension_empleador As SySObjects.SySTextBox
    Friend WithEvents por_cesantias_intereces As SySObjects.SySTextBox
End Class
