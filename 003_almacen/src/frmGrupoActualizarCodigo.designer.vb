<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrupoActualizarCodigo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGrupoActualizarCodigo))
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.txtCodigoAnterior = New SySObjects.SySTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.txtCodigoActual = New SySObjects.SySTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNuevoNombre = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(14, 82)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(73, 13)
        Me._Label1_1.TabIndex = 2
        Me._Label1_1.Text = "Código grupo:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(283, 186)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 11
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(187, 186)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 10
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtCodigoAnterior
        '
        Me.txtCodigoAnterior.SyS.AdditionalChar = ""
        Me.txtCodigoAnterior.SyS.AllowNullValue = False
        Me.txtCodigoAnterior.SyS.AutoSelect = True
        Me.txtCodigoAnterior.SyS.AutoTab = True
        Me.txtCodigoAnterior.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigoAnterior.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoAnterior.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoAnterior.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.[String]
        Me.txtCodigoAnterior.SyS.FormatText = Nothing
        Me.txtCodigoAnterior.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtCodigoAnterior.Location = New System.Drawing.Point(96, 78)
        Me.txtCodigoAnterior.MaxLength = 20
        Me.txtCodigoAnterior.Name = "txtCodigoAnterior"
        Me.txtCodigoAnterior.SyS.NullValue = ""
        Me.txtCodigoAnterior.SyS.OmitChar = ""
        Me.txtCodigoAnterior.SyS.PadLeft = ""
        Me.txtCodigoAnterior.SyS.PadRight = ""
        Me.txtCodigoAnterior.Size = New System.Drawing.Size(446, 20)
        Me.txtCodigoAnterior.TabIndex = 3
        Me.txtCodigoAnterior.SyS.TotalWidthLeft = 0
        Me.txtCodigoAnterior.SyS.TotalWidthRight = 0
        Me.txtCodigoAnterior.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(14, 107)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(39, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Grupo:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(14, 156)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(77, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Nuevo código:"
        '
        'txtNombre
        '
        Me.txtNombre.SyS.AdditionalChar = ""
        Me.txtNombre.SyS.AllowNullValue = False
        Me.txtNombre.SyS.AutoSelect = True
        Me.txtNombre.SyS.AutoTab = True
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.[String]
        Me.txtNombre.Enabled = False
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtNombre.Location = New System.Drawing.Point(96, 104)
        Me.txtNombre.MaxLength = 150
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.SyS.NullValue = ""
        Me.txtNombre.SyS.OmitChar = ""
        Me.txtNombre.SyS.PadLeft = ""
        Me.txtNombre.SyS.PadRight = ""
        Me.txtNombre.Size = New System.Drawing.Size(446, 20)
        Me.txtNombre.TabIndex = 5
        Me.txtNombre.SyS.TotalWidthLeft = 0
        Me.txtNombre.SyS.TotalWidthRight = 0
        Me.txtNombre.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'txtCodigoActual
        '
        Me.txtCodigoActual.SyS.AdditionalChar = ""
        Me.txtCodigoActual.SyS.AllowNullValue = False
        Me.txtCodigoActual.SyS.AutoSelect = True
        Me.txtCodigoActual.SyS.AutoTab = True
        Me.txtCodigoActual.BackColor = System.Drawing.Color.White
        Me.txtCodigoActual.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoActual.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoActual.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.[String]
        Me.txtCodigoActual.SyS.FormatText = Nothing
        Me.txtCodigoActual.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtCodigoActual.Location = New System.Drawing.Point(96, 153)
        Me.txtCodigoActual.MaxLength = 20
        Me.txtCodigoActual.Name = "txtCodigoActual"
        Me.txtCodigoActual.SyS.NullValue = ""
        Me.txtCodigoActual.SyS.OmitChar = ""
        Me.txtCodigoActual.SyS.PadLeft = ""
        Me.txtCodigoActual.SyS.PadRight = ""
        Me.txtCodigoActual.Size = New System.Drawing.Size(446, 20)
        Me.txtCodigoActual.TabIndex = 9
        Me.txtCodigoActual.SyS.TotalWidthLeft = 0
        Me.txtCodigoActual.SyS.TotalWidthRight = 0
        Me.txtCodigoActual.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(102, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FloralWhite
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(146, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(340, 40)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Tenga en cuenta que para realizar este proceso es necesario que no se manipule el" &
    " sistema desde ninguna estación de trabajo."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(146, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "IMPORTANTE:"
        '
        'txtNuevoNombre
        '
        Me.txtNuevoNombre.SyS.AdditionalChar = ""
        Me.txtNuevoNombre.SyS.AllowNullValue = False
        Me.txtNuevoNombre.SyS.AutoSelect = True
        Me.txtNuevoNombre.SyS.AutoTab = True
        Me.txtNuevoNombre.BackColor = System.Drawing.Color.White
        Me.txtNuevoNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNuevoNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNuevoNombre.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.[String]
        Me.txtNuevoNombre.SyS.FormatText = Nothing
        Me.txtNuevoNombre.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtNuevoNombre.Location = New System.Drawing.Point(96, 128)
        Me.txtNuevoNombre.MaxLength = 255
        Me.txtNuevoNombre.Name = "txtNuevoNombre"
        Me.txtNuevoNombre.SyS.NullValue = ""
        Me.txtNuevoNombre.SyS.OmitChar = ""
        Me.txtNuevoNombre.SyS.PadLeft = ""
        Me.txtNuevoNombre.SyS.PadRight = ""
        Me.txtNuevoNombre.Size = New System.Drawing.Size(446, 20)
        Me.txtNuevoNombre.TabIndex = 7
        Me.txtNuevoNombre.SyS.TotalWidthLeft = 0
        Me.txtNuevoNombre.SyS.TotalWidthRight = 0
        Me.txtNuevoNombre.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Grupo:"
        '
        'frmGrupoActualizarCodigo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(556, 224)
        Me.Controls.Add(Me.txtNuevoNombre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodigoActual)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtCodigoAnterior)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me._Label1_1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGrupoActualizarCodigo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Actualizar código a grupos"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtCodigoAnterior As SySObjects.SySTextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents txtCodigoActual As SySObjects.SySTextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNuevoNombre As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
End Class
