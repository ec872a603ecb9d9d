<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdenEgresoActualizar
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
        Me.txtNumeroOrdenIngreso = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNumeroEgreso = New SySObjects.SySTextBox()
        Me.mskFechaEgreso = New SySObjects.SySMaskedTextBox()
        Me.grpTercero = New System.Windows.Forms.GroupBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtTercero = New SySObjects.SySTextBox()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.txtIdentificacionTercero = New SySObjects.SySTextBox()
        Me.lblIdentificacion = New System.Windows.Forms.Label()
        Me.cboTipoEgreso = New SySObjects.SySComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtObservacion = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grpTercero.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(319, 235)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 12
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(223, 235)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 11
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtNumeroOrdenIngreso
        '
        Me.txtNumeroOrdenIngreso.SyS.AdditionalChar = ""
        Me.txtNumeroOrdenIngreso.SyS.AllowNullValue = False
        Me.txtNumeroOrdenIngreso.SyS.AutoSelect = True
        Me.txtNumeroOrdenIngreso.SyS.AutoTab = True
        Me.txtNumeroOrdenIngreso.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumeroOrdenIngreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroOrdenIngreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroOrdenIngreso.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySString
        Me.txtNumeroOrdenIngreso.Enabled = False
        Me.txtNumeroOrdenIngreso.SyS.FormatText = Nothing
        Me.txtNumeroOrdenIngreso.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtNumeroOrdenIngreso.Location = New System.Drawing.Point(542, 64)
        Me.txtNumeroOrdenIngreso.Name = "txtNumeroOrdenIngreso"
        Me.txtNumeroOrdenIngreso.SyS.NullValue = ""
        Me.txtNumeroOrdenIngreso.SyS.OmitChar = ""
        Me.txtNumeroOrdenIngreso.SyS.PadLeft = ""
        Me.txtNumeroOrdenIngreso.SyS.PadRight = ""
        Me.txtNumeroOrdenIngreso.Size = New System.Drawing.Size(160, 20)
        Me.txtNumeroOrdenIngreso.TabIndex = 7
        Me.txtNumeroOrdenIngreso.SyS.TotalWidthLeft = 0
        Me.txtNumeroOrdenIngreso.SyS.TotalWidthRight = 0
        Me.txtNumeroOrdenIngreso.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        Me.txtNumeroOrdenIngreso.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(430, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "No. Orden ingreso"
        Me.Label7.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(96, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Tipo Egreso"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(430, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fec. Egreso"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(96, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "No. Egreso"
        '
        'txtNumeroEgreso
        '
        Me.txtNumeroEgreso.SyS.AdditionalChar = ""
        Me.txtNumeroEgreso.SyS.AllowNullValue = False
        Me.txtNumeroEgreso.SyS.AutoSelect = True
        Me.txtNumeroEgreso.SyS.AutoTab = True
        Me.txtNumeroEgreso.BackColor = System.Drawing.Color.White
        Me.txtNumeroEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumeroEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumeroEgreso.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySString
        Me.txtNumeroEgreso.SyS.FormatText = Nothing
        Me.txtNumeroEgreso.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtNumeroEgreso.Location = New System.Drawing.Point(80, 12)
        Me.txtNumeroEgreso.Name = "txtNumeroEgreso"
        Me.txtNumeroEgreso.SyS.NullValue = ""
        Me.txtNumeroEgreso.SyS.OmitChar = ""
        Me.txtNumeroEgreso.SyS.PadLeft = ""
        Me.txtNumeroEgreso.SyS.PadRight = ""
        Me.txtNumeroEgreso.Size = New System.Drawing.Size(260, 20)
        Me.txtNumeroEgreso.TabIndex = 1
        Me.txtNumeroEgreso.SyS.TotalWidthLeft = 0
        Me.txtNumeroEgreso.SyS.TotalWidthRight = 0
        Me.txtNumeroEgreso.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'mskFechaEgreso
        '
        Me.mskFechaEgreso.SyS.AllowNullValue = False
        Me.mskFechaEgreso.SyS.AutoSelect = True
        Me.mskFechaEgreso.SyS.AutoTab = True
        Me.mskFechaEgreso.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechaEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaEgreso.Location = New System.Drawing.Point(458, 12)
        Me.mskFechaEgreso.Mask = "##/##/####"
        Me.mskFechaEgreso.SyS.MaxValue = ""
        Me.mskFechaEgreso.SyS.MaxValue = ""
        Me.mskFechaEgreso.Name = "mskFechaEgreso"
        Me.mskFechaEgreso.SyS.NullValue = ""
        Me.mskFechaEgreso.Size = New System.Drawing.Size(160, 20)
        Me.mskFechaEgreso.TabIndex = 3
        Me.mskFechaEgreso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaEgreso.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'grpTercero
        '
        Me.grpTercero.Controls.Add(Me.lblNombre)
        Me.grpTercero.Controls.Add(Me.txtTercero)
        Me.grpTercero.Controls.Add(Me.btnSeleccionar)
        Me.grpTercero.Controls.Add(Me.txtIdentificacionTercero)
        Me.grpTercero.Controls.Add(Me.lblIdentificacion)
        Me.grpTercero.Location = New System.Drawing.Point(9, 71)
        Me.grpTercero.Name = "grpTercero"
        Me.grpTercero.Size = New System.Drawing.Size(608, 77)
        Me.grpTercero.TabIndex = 8
        Me.grpTercero.TabStop = False
        Me.grpTercero.Text = "Proveedor"
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Location = New System.Drawing.Point(8, 50)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(59, 13)
        Me.lblNombre.TabIndex = 3
        Me.lblNombre.Text = "Proveedor:"
        '
        'txtTercero
        '
        Me.txtTercero.SyS.AdditionalChar = ""
        Me.txtTercero.SyS.AllowNullValue = False
        Me.txtTercero.SyS.AutoSelect = True
        Me.txtTercero.SyS.AutoTab = True
        Me.txtTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTercero.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySString
        Me.txtTercero.Enabled = False
        Me.txtTercero.SyS.FormatText = Nothing
        Me.txtTercero.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtTercero.Location = New System.Drawing.Point(109, 46)
        Me.txtTercero.Name = "txtTercero"
        Me.txtTercero.SyS.NullValue = ""
        Me.txtTercero.SyS.OmitChar = ""
        Me.txtTercero.SyS.PadLeft = ""
        Me.txtTercero.SyS.PadRight = ""
        Me.txtTercero.Size = New System.Drawing.Size(487, 20)
        Me.txtTercero.TabIndex = 4
        Me.txtTercero.SyS.TotalWidthLeft = 0
        Me.txtTercero.SyS.TotalWidthRight = 0
        Me.txtTercero.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionar.Location = New System.Drawing.Point(217, 16)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionar.TabIndex = 2
        Me.btnSeleccionar.Text = "..."
        Me.btnSeleccionar.UseVisualStyleBackColor = True
        '
        'txtIdentificacionTercero
        '
        Me.txtIdentificacionTercero.SyS.AdditionalChar = ""
        Me.txtIdentificacionTercero.SyS.AllowNullValue = False
        Me.txtIdentificacionTercero.SyS.AutoSelect = True
        Me.txtIdentificacionTercero.SyS.AutoTab = False
        Me.txtIdentificacionTercero.BackColor = System.Drawing.Color.White
        Me.txtIdentificacionTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacionTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacionTercero.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySString
        Me.txtIdentificacionTercero.SyS.FormatText = Nothing
        Me.txtIdentificacionTercero.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtIdentificacionTercero.Location = New System.Drawing.Point(109, 20)
        Me.txtIdentificacionTercero.MaxLength = 15
        Me.txtIdentificacionTercero.Name = "txtIdentificacionTercero"
        Me.txtIdentificacionTercero.SyS.NullValue = ""
        Me.txtIdentificacionTercero.SyS.OmitChar = ""
        Me.txtIdentificacionTercero.SyS.PadLeft = ""
        Me.txtIdentificacionTercero.SyS.PadRight = ""
        Me.txtIdentificacionTercero.Size = New System.Drawing.Size(100, 20)
        Me.txtIdentificacionTercero.TabIndex = 1
        Me.txtIdentificacionTercero.SyS.TotalWidthLeft = 0
        Me.txtIdentificacionTercero.SyS.TotalWidthRight = 0
        Me.txtIdentificacionTercero.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'lblIdentificacion
        '
        Me.lblIdentificacion.AutoSize = True
        Me.lblIdentificacion.Location = New System.Drawing.Point(8, 24)
        Me.lblIdentificacion.Name = "lblIdentificacion"
        Me.lblIdentificacion.Size = New System.Drawing.Size(73, 13)
        Me.lblIdentificacion.TabIndex = 0
        Me.lblIdentificacion.Text = "Identificación:"
        '
        'cboTipoEgreso
        '
        Me.cboTipoEgreso.SyS.AllowNullValue = False
        Me.cboTipoEgreso.SyS.AutoTab = True
        Me.cboTipoEgreso.BackColor = System.Drawing.Color.White
        Me.cboTipoEgreso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboTipoEgreso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboTipoEgreso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoEgreso.FormattingEnabled = True
        Me.cboTipoEgreso.Location = New System.Drawing.Point(80, 40)
        Me.cboTipoEgreso.Name = "cboTipoEgreso"
        Me.cboTipoEgreso.Size = New System.Drawing.Size(260, 21)
        Me.cboTipoEgreso.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Tipo Egreso"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(383, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Fec. Egreso"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "No. Egreso"
        '
        'txtObservacion
        '
        Me.txtObservacion.SyS.AdditionalChar = ""
        Me.txtObservacion.SyS.AllowNullValue = False
        Me.txtObservacion.SyS.AutoSelect = True
        Me.txtObservacion.SyS.AutoTab = False
        Me.txtObservacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtObservacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtObservacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtObservacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySString
        Me.txtObservacion.SyS.FormatText = Nothing
        Me.txtObservacion.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtObservacion.Location = New System.Drawing.Point(16, 179)
        Me.txtObservacion.MaxLength = 500
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.SyS.NullValue = ""
        Me.txtObservacion.SyS.OmitChar = ""
        Me.txtObservacion.SyS.PadLeft = ""
        Me.txtObservacion.SyS.PadRight = ""
        Me.txtObservacion.Size = New System.Drawing.Size(600, 45)
        Me.txtObservacion.TabIndex = 10
        Me.txtObservacion.SyS.TotalWidthLeft = 0
        Me.txtObservacion.SyS.TotalWidthRight = 0
        Me.txtObservacion.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 157)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Detalles:"
        '
        'frmOrdenEgresoActualizar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(629, 272)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtObservacion)
        Me.Controls.Add(Me.txtNumeroEgreso)
        Me.Controls.Add(Me.mskFechaEgreso)
        Me.Controls.Add(Me.grpTercero)
        Me.Controls.Add(Me.cboTipoEgreso)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrdenEgresoActualizar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Actualizar encabezado orden de egreso"
        Me.grpTercero.ResumeLayout(False)
        Me.grpTercero.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents txtNumeroOrdenIngreso As SySObjects.SySTextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtNumeroEgreso As SySObjects.SySTextBox
    Friend WithEvents mskFechaEgreso As SySObjects.SySMaskedTextBox
    Friend WithEvents grpTercero As GroupBox
    Friend WithEvents lblNombre As Label
    Friend WithEvents txtTercero As SySObjects.SySTextBox
    Friend WithEvents btnSeleccionar As Button
    Friend WithEvents txtIdentificacionTercero As SySObjects.SySTextBox
    Friend WithEvents lblIdentificacion As Label
    Friend WithEvents cboTipoEgreso As SySObjects.SySComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtObservacion As SySObjects.SySTextBox
    Friend WithEvents Label11 As Label
End Class
