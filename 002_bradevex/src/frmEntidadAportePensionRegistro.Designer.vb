<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntidadAportePensionRegistro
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
    Friend WithEvents btnCancelar As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.txtCodigo = New SySObjects.SySTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnSeleccionarEntidad = New System.Windows.Forms.Button
        Me.txtIdentificacion = New SySObjects.SySTextBox
        Me.txtEntidad = New SySObjects.SySTextBox
        Me._Label1_14 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(215, 72)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 8
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(111, 72)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 7
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.SyS.AdditionalChar = ""
        Me.txtCodigo.SyS.AllowNullValue = True
        Me.txtCodigo.SyS.AutoSelect = True
        Me.txtCodigo.SyS.AutoTab = True
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.TextString
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.SyS.FormatText = CType(Nothing, String)
        Me.txtCodigo.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.General
        Me.txtCodigo.Location = New System.Drawing.Point(312, 12)
        Me.txtCodigo.MaxLength = 5
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.SyS.NullValue = ""
        Me.txtCodigo.SyS.OmitChar = ""
        Me.txtCodigo.SyS.PadLeft = ""
        Me.txtCodigo.SyS.PadRight = ""
        Me.txtCodigo.Size = New System.Drawing.Size(96, 20)
        Me.txtCodigo.TabIndex = 4
        Me.txtCodigo.SyS.TotalWidthLeft = 0
        Me.txtCodigo.SyS.TotalWidthLeft = 0
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(264, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Código:"
        '
        'btnSeleccionarEntidad
        '
        Me.btnSeleccionarEntidad.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarEntidad.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarEntidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarEntidad.Location = New System.Drawing.Point(228, 12)
        Me.btnSeleccionarEntidad.Name = "btnSeleccionarEntidad"
        Me.btnSeleccionarEntidad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarEntidad.Size = New System.Drawing.Size(29, 22)
        Me.btnSeleccionarEntidad.TabIndex = 2
        Me.btnSeleccionarEntidad.Text = "..."
        Me.btnSeleccionarEntidad.UseVisualStyleBackColor = False
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.SyS.AdditionalChar = ""
        Me.txtIdentificacion.SyS.AllowNullValue = True
        Me.txtIdentificacion.SyS.AutoSelect = True
        Me.txtIdentificacion.SyS.AutoTab = True
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.TextString
        Me.txtIdentificacion.SyS.FormatText = CType(Nothing, String)
        Me.txtIdentificacion.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.General
        Me.txtIdentificacion.Location = New System.Drawing.Point(88, 12)
        Me.txtIdentificacion.MaxLength = 20
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.SyS.NullValue = ""
        Me.txtIdentificacion.SyS.OmitChar = ""
        Me.txtIdentificacion.SyS.PadLeft = ""
        Me.txtIdentificacion.SyS.PadRight = ""
        Me.txtIdentificacion.Size = New System.Drawing.Size(132, 20)
        Me.txtIdentificacion.TabIndex = 1
        Me.txtIdentificacion.SyS.TotalWidthLeft = 0
        Me.txtIdentificacion.SyS.TotalWidthLeft = 0
        Me.txtIdentificacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        '
        'txtEntidad
        '
        Me.txtEntidad.SyS.AdditionalChar = ""
        Me.txtEntidad.SyS.AllowNullValue = True
        Me.txtEntidad.SyS.AutoSelect = True
        Me.txtEntidad.SyS.AutoTab = True
        Me.txtEntidad.BackColor = System.Drawing.SystemColors.Control
        Me.txtEntidad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtEntidad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtEntidad.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.TextString
        Me.txtEntidad.Enabled = False
        Me.txtEntidad.SyS.FormatText = CType(Nothing, String)
        Me.txtEntidad.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.General
        Me.txtEntidad.Location = New System.Drawing.Point(88, 40)
        Me.txtEntidad.MaxLength = 0
        Me.txtEntidad.Name = "txtEntidad"
        Me.txtEntidad.SyS.NullValue = ""
        Me.txtEntidad.SyS.OmitChar = ""
        Me.txtEntidad.SyS.PadLeft = ""
        Me.txtEntidad.SyS.PadRight = ""
        Me.txtEntidad.Size = New System.Drawing.Size(320, 20)
        Me.txtEntidad.TabIndex = 6
        Me.txtEntidad.SyS.TotalWidthLeft = 0
        Me.txtEntidad.SyS.TotalWidthLeft = 0
        Me.txtEntidad.SyS.Trim = SySObjects.SySTextBox.TrimChars.Yes
        '
        '_Label1_14
        '
        Me._Label1_14.AutoSize = True
        Me._Label1_14.BackColor = System.Drawing.Color.Transparent
        Me._Label1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_14.Location = New System.Drawing.Point(8, 16)
        Me._Label1_14.Name = "_Label1_14"
        Me._Label1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_14.Size = New System.Drawing.Size(73, 13)
        Me._Label1_14.TabIndex = 0
        Me._Label1_14.Text = "Identificación:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Nombre:"
        '
        'frmEntidadAportePensionRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(417, 113)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnSeleccionarEntidad)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtIdentificacion)
        Me.Controls.Add(Me.txtEntidad)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me._Label1_14)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEntidadAportePensionRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de entidad aporte pension"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents btnSeleccionarEntidad As System.Windows.Forms.Button
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents txtEntidad As SySObjects.SySTextBox
    Public WithEvents _Label1_14 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
End Class
