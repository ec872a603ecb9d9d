<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmparqueaderoregistro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmparqueaderoregistro))
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.txthora = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me._Label2_12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcodigo = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mskFec = New SySObjects.SySMaskedTextBox()
        Me.SuspendLayout()
        '
        'btnGuardar
        '
        Me.btnGuardar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(210, 95)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(98, 28)
        Me.btnGuardar.TabIndex = 15
        Me.btnGuardar.Text = "&Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(324, 95)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
        Me.btnCancelar.TabIndex = 16
        Me.btnCancelar.Text = "&Cancelar"
        '
        'txthora
        '
        Me.txthora.BackColor = System.Drawing.SystemColors.Window
        Me.txthora.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txthora.Enabled = False
        Me.txthora.Location = New System.Drawing.Point(118, 42)
        Me.txthora.MaxLength = 50
        Me.txthora.Name = "txthora"
        Me.txthora.Size = New System.Drawing.Size(156, 20)
        Me.txthora.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txthora.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txthora.SyS.FormatText = Nothing
        Me.txthora.SyS.MaxValue = 0R
        Me.txthora.SyS.MinValue = 0R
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
        Me.txtIdentificacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdentificacion.Location = New System.Drawing.Point(118, 14)
        Me.txtIdentificacion.MaxLength = 20
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdentificacion.Size = New System.Drawing.Size(156, 20)
        Me.txtIdentificacion.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.[String]
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtIdentificacion.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtIdentificacion.TabIndex = 1
        '
        '_Label2_12
        '
        Me._Label2_12.AutoSize = True
        Me._Label2_12.BackColor = System.Drawing.Color.Transparent
        Me._Label2_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_12.Location = New System.Drawing.Point(12, 17)
        Me._Label2_12.Name = "_Label2_12"
        Me._Label2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_12.Size = New System.Drawing.Size(51, 13)
        Me._Label2_12.TabIndex = 0
        Me._Label2_12.Text = "&Nº placa:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(304, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Codigo Registro:"
        '
        'txtcodigo
        '
        Me.txtcodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtcodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtcodigo.Enabled = False
        Me.txtcodigo.Location = New System.Drawing.Point(384, 14)
        Me.txtcodigo.MaxLength = 50
        Me.txtcodigo.Name = "txtcodigo"
        Me.txtcodigo.Size = New System.Drawing.Size(228, 20)
        Me.txtcodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcodigo.SyS.FormatText = Nothing
        Me.txtcodigo.SyS.MaxValue = 0R
        Me.txtcodigo.SyS.MinValue = 0R
        Me.txtcodigo.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(307, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "fecha ingreso:"
        '
        'mskFec
        '
        Me.mskFec.Location = New System.Drawing.Point(384, 38)
        Me.mskFec.Mask = "00/00/0000"
        Me.mskFec.Name = "mskFec"
        Me.mskFec.Size = New System.Drawing.Size(72, 20)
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
        '
        'frmparqueaderoregistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(626, 159)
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
        Me.Name = "frmparqueaderoregistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro parqueaderos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnGuardar As Button
    Friend WithEvents btnCancelar As Button
    Public WithEvents _Label2_12 As Label
    Public WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents txthora As SySObjects.SySTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtcodigo As SySObjects.SySTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents mskFec As SySObjects.SySMaskedTextBox
End Class
