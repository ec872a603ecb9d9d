<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaisRegistro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPaisRegistro))
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me._Label2_12 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnGuardar
        '
        Me.btnGuardar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(154, 68)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(98, 28)
        Me.btnGuardar.TabIndex = 6
        Me.btnGuardar.Text = "&Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(258, 68)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Text = "&Cancelar"
        '
        'txtNombre
        '
        Me.txtNombre.SyS.AdditionalChar = ""
        Me.txtNombre.SyS.AllowNegative = False
        Me.txtNombre.SyS.AllowNullValue = False
        Me.txtNombre.SyS.AutoSelect = True
        Me.txtNombre.SyS.AutoTab = True
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombre.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.String
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtNombre.Location = New System.Drawing.Point(67, 40)
        Me.txtNombre.MaxLength = 200
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.SyS.NullValue = ""
        Me.txtNombre.SyS.OmitChar = ""
        Me.txtNombre.SyS.PadLeft = ""
        Me.txtNombre.SyS.PadRight = ""
        Me.txtNombre.Size = New System.Drawing.Size(432, 20)
        Me.txtNombre.TabIndex = 5
        Me.txtNombre.SyS.TotalWidthLeft = 0
        Me.txtNombre.SyS.TotalWidthRight = 0
        Me.txtNombre.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "&Nombre:"
        '
        'txtCodigo
        '
        Me.txtCodigo.AcceptsReturn = True
        Me.txtCodigo.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtCodigo.SyS.AllowNegative = False
        Me.txtCodigo.SyS.AllowNullValue = False
        Me.txtCodigo.SyS.AutoSelect = True
        Me.txtCodigo.SyS.AutoTab = True
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodigo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtCodigo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtCodigo.Location = New System.Drawing.Point(67, 11)
        Me.txtCodigo.MaxLength = 10
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.SyS.NullValue = ""
        Me.txtCodigo.SyS.OmitChar = ""
        Me.txtCodigo.SyS.PadLeft = ""
        Me.txtCodigo.SyS.PadRight = ""
        Me.txtCodigo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodigo.Size = New System.Drawing.Size(164, 20)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.SyS.TotalWidthLeft = 0
        Me.txtCodigo.SyS.TotalWidthRight = 0
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        '_Label2_12
        '
        Me._Label2_12.AutoSize = True
        Me._Label2_12.BackColor = System.Drawing.Color.Transparent
        Me._Label2_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_12.Location = New System.Drawing.Point(12, 14)
        Me._Label2_12.Name = "_Label2_12"
        Me._Label2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_12.Size = New System.Drawing.Size(43, 13)
        Me._Label2_12.TabIndex = 0
        Me._Label2_12.Text = "&Código:"
        '
        'frmPaisRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(511, 101)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me._Label2_12)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPaisRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "País"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Public WithEvents _Label2_12 As System.Windows.Forms.Label
    Public WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
