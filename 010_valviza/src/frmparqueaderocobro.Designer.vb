<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmparqueaderocobro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmparqueaderocobro))
        Me.btnGuardar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.txthora = New SySObjects.SySTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtIdentificacion = New SySObjects.SySTextBox
        Me._Label2_12 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtcodigo = New SySObjects.SySTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.mskFec = New SySObjects.SySMaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txthorasalida = New SySObjects.SySTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.mskfecsalida = New SySObjects.SySMaskedTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtvalor = New SySObjects.SySTextBox
        Me.txttiempo = New SySObjects.SySTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblvalor = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnGuardar
        '
        Me.btnGuardar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(212, 220)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(98, 28)
        Me.btnGuardar.TabIndex = 11
        Me.btnGuardar.Text = "&Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(316, 220)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
        Me.btnCancelar.TabIndex = 12
        Me.btnCancelar.Text = "&Cancelar"
        '
        'txthora
        '
        Me.txthora.BackColor = System.Drawing.SystemColors.Window
        Me.txthora.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txthora.Enabled = False
        Me.txthora.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthora.Location = New System.Drawing.Point(118, 42)
        Me.txthora.MaxLength = 50
        Me.txthora.Name = "txthora"
        Me.txthora.Size = New System.Drawing.Size(92, 21)
        Me.txthora.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txthora.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txthora.SyS.FormatText = Nothing
        Me.txthora.SyS.MaxValue = 0
        Me.txthora.SyS.MinValue = 0
        Me.txthora.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "&Hora de ingreso:"
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.AcceptsReturn = True
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdentificacion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIdentificacion.Enabled = False
        Me.txtIdentificacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentificacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdentificacion.Location = New System.Drawing.Point(438, 11)
        Me.txtIdentificacion.MaxLength = 20
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdentificacion.Size = New System.Drawing.Size(156, 22)
        Me.txtIdentificacion.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Text_Numerico
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 9.2233720368547758E+18
        Me.txtIdentificacion.SyS.MinValue = -9.2233720368547758E+18
        Me.txtIdentificacion.TabIndex = 2
        '
        '_Label2_12
        '
        Me._Label2_12.AutoSize = True
        Me._Label2_12.BackColor = System.Drawing.Color.Transparent
        Me._Label2_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_12.Location = New System.Drawing.Point(381, 14)
        Me._Label2_12.Name = "_Label2_12"
        Me._Label2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_12.Size = New System.Drawing.Size(51, 13)
        Me._Label2_12.TabIndex = 0
        Me._Label2_12.Text = "&Nº placa:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Codigo Registro:"
        '
        'txtcodigo
        '
        Me.txtcodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtcodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtcodigo.Location = New System.Drawing.Point(118, 14)
        Me.txtcodigo.MaxLength = 50
        Me.txtcodigo.Name = "txtcodigo"
        Me.txtcodigo.Size = New System.Drawing.Size(228, 20)
        Me.txtcodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcodigo.SyS.FormatText = Nothing
        Me.txtcodigo.SyS.MaxValue = 0
        Me.txtcodigo.SyS.MinValue = 0
        Me.txtcodigo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(358, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "fecha ingreso:"
        '
        'mskFec
        '
        Me.mskFec.Enabled = False
        Me.mskFec.Location = New System.Drawing.Point(438, 38)
        Me.mskFec.Mask = "00/00/0000 00:00"
        Me.mskFec.Name = "mskFec"
        Me.mskFec.Size = New System.Drawing.Size(156, 20)
        Me.mskFec.SyS.AllowNullValue = False
        Me.mskFec.SyS.AutoSelect = True
        Me.mskFec.SyS.AutoTab = True
        Me.mskFec.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFec.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFec.SyS.MaxValue = ""
        Me.mskFec.SyS.MinValue = ""
        Me.mskFec.SyS.NullValue = ""
        Me.mskFec.TabIndex = 27
        Me.mskFec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFec.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskFec.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "&Hora de Salida:"
        '
        'txthorasalida
        '
        Me.txthorasalida.BackColor = System.Drawing.SystemColors.Window
        Me.txthorasalida.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txthorasalida.Enabled = False
        Me.txthorasalida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthorasalida.Location = New System.Drawing.Point(118, 80)
        Me.txthorasalida.MaxLength = 50
        Me.txthorasalida.Name = "txthorasalida"
        Me.txthorasalida.Size = New System.Drawing.Size(92, 21)
        Me.txthorasalida.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txthorasalida.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txthorasalida.SyS.FormatText = Nothing
        Me.txthorasalida.SyS.MaxValue = 0
        Me.txthorasalida.SyS.MinValue = 0
        Me.txthorasalida.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(363, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "fecha Salida:"
        '
        'mskfecsalida
        '
        Me.mskfecsalida.Location = New System.Drawing.Point(438, 78)
        Me.mskfecsalida.Mask = "00/00/0000 00:00"
        Me.mskfecsalida.Name = "mskfecsalida"
        Me.mskfecsalida.Size = New System.Drawing.Size(156, 20)
        Me.mskfecsalida.SyS.AllowNullValue = False
        Me.mskfecsalida.SyS.AutoSelect = True
        Me.mskfecsalida.SyS.AutoTab = True
        Me.mskfecsalida.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskfecsalida.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskfecsalida.SyS.MaxValue = ""
        Me.mskfecsalida.SyS.MinValue = ""
        Me.mskfecsalida.SyS.NullValue = ""
        Me.mskfecsalida.TabIndex = 31
        Me.mskfecsalida.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskfecsalida.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskfecsalida.ValidatingType = GetType(Date)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(173, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "&VALOR A PAGAR:"
        '
        'txtvalor
        '
        Me.txtvalor.BackColor = System.Drawing.SystemColors.Window
        Me.txtvalor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtvalor.Enabled = False
        Me.txtvalor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvalor.Location = New System.Drawing.Point(275, 152)
        Me.txtvalor.MaxLength = 50
        Me.txtvalor.Name = "txtvalor"
        Me.txtvalor.Size = New System.Drawing.Size(157, 26)
        Me.txtvalor.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor.SyS.FormatText = Nothing
        Me.txtvalor.SyS.MaxValue = 0
        Me.txtvalor.SyS.MinValue = 0
        Me.txtvalor.TabIndex = 33
        Me.txtvalor.Text = "0"
        '
        'txttiempo
        '
        Me.txttiempo.BackColor = System.Drawing.SystemColors.Window
        Me.txttiempo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttiempo.Enabled = False
        Me.txttiempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttiempo.Location = New System.Drawing.Point(275, 109)
        Me.txttiempo.MaxLength = 50
        Me.txttiempo.Name = "txttiempo"
        Me.txttiempo.Size = New System.Drawing.Size(157, 26)
        Me.txttiempo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txttiempo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txttiempo.SyS.FormatText = Nothing
        Me.txttiempo.SyS.MaxValue = 0
        Me.txttiempo.SyS.MinValue = 0
        Me.txttiempo.TabIndex = 34
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(167, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "&TIEMPO COBRADO:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(75, 195)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "&Son:"
        '
        'lblvalor
        '
        Me.lblvalor.AutoSize = True
        Me.lblvalor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalor.ForeColor = System.Drawing.Color.Red
        Me.lblvalor.Location = New System.Drawing.Point(115, 195)
        Me.lblvalor.Name = "lblvalor"
        Me.lblvalor.Size = New System.Drawing.Size(0, 15)
        Me.lblvalor.TabIndex = 37
        '
        'frmparqueaderocobro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(626, 260)
        Me.Controls.Add(Me.lblvalor)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txttiempo)
        Me.Controls.Add(Me.txtvalor)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.mskfecsalida)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txthorasalida)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.mskFec)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtcodigo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me._Label2_12)
        Me.Controls.Add(Me.txtIdentificacion)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txthora)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmparqueaderocobro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cobro parqueaderos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Public WithEvents _Label2_12 As System.Windows.Forms.Label
    Public WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents txthora As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtcodigo As SySObjects.SySTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskFec As SySObjects.SySMaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txthorasalida As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskfecsalida As SySObjects.SySMaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtvalor As SySObjects.SySTextBox
    Friend WithEvents txttiempo As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblvalor As System.Windows.Forms.Label
End Class
