<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRangosMovCuenta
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
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTFin = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTIni = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCFin = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCIni = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboCom = New SySObjects.SySComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mskFecFin = New SySObjects.SySMaskedTextBox()
        Me.mskFecIni = New SySObjects.SySMaskedTextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.grp.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.Controls.Add(Me.Label6)
        Me.grp.Controls.Add(Me.txtTFin)
        Me.grp.Controls.Add(Me.Label7)
        Me.grp.Controls.Add(Me.txtTIni)
        Me.grp.Controls.Add(Me.Label5)
        Me.grp.Controls.Add(Me.txtCFin)
        Me.grp.Controls.Add(Me.Label4)
        Me.grp.Controls.Add(Me.txtCIni)
        Me.grp.Controls.Add(Me.Label3)
        Me.grp.Controls.Add(Me.cboCom)
        Me.grp.Controls.Add(Me.Label2)
        Me.grp.Controls.Add(Me.Label1)
        Me.grp.Controls.Add(Me.mskFecFin)
        Me.grp.Controls.Add(Me.mskFecIni)
        Me.grp.Location = New System.Drawing.Point(5, 9)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(288, 220)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(156, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Tercero Final:"
        '
        'txtTFin
        '
        Me.txtTFin.Location = New System.Drawing.Point(156, 132)
        Me.txtTFin.MaxLength = 5
        Me.txtTFin.Name = "txtTFin"
        Me.txtTFin.Size = New System.Drawing.Size(116, 20)
        Me.txtTFin.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTFin.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTFin.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.WholeNumber
        Me.txtTFin.SyS.FormatText = Nothing
        Me.txtTFin.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTFin.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTFin.TabIndex = 11
        Me.txtTFin.Text = "99999"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 115)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Tercero Inicial:"
        '
        'txtTIni
        '
        Me.txtTIni.Location = New System.Drawing.Point(12, 132)
        Me.txtTIni.MaxLength = 5
        Me.txtTIni.Name = "txtTIni"
        Me.txtTIni.Size = New System.Drawing.Size(116, 20)
        Me.txtTIni.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTIni.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTIni.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.WholeNumber
        Me.txtTIni.SyS.FormatText = Nothing
        Me.txtTIni.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTIni.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTIni.TabIndex = 9
        Me.txtTIni.Text = "00000"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(156, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Cuenta Final:"
        '
        'txtCFin
        '
        Me.txtCFin.Location = New System.Drawing.Point(156, 85)
        Me.txtCFin.MaxLength = 16
        Me.txtCFin.Name = "txtCFin"
        Me.txtCFin.Size = New System.Drawing.Size(116, 20)
        Me.txtCFin.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCFin.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCFin.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.WholeNumber
        Me.txtCFin.SyS.FormatText = Nothing
        Me.txtCFin.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCFin.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCFin.TabIndex = 7
        Me.txtCFin.Text = "799"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Cuenta Inicio:"
        '
        'txtCIni
        '
        Me.txtCIni.Location = New System.Drawing.Point(12, 85)
        Me.txtCIni.MaxLength = 16
        Me.txtCIni.Name = "txtCIni"
        Me.txtCIni.Size = New System.Drawing.Size(116, 20)
        Me.txtCIni.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCIni.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCIni.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.WholeNumber
        Me.txtCIni.SyS.FormatText = Nothing
        Me.txtCIni.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCIni.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCIni.TabIndex = 5
        Me.txtCIni.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Tipo  Comprobante:"
        '
        'cboCom
        '
        Me.cboCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCom.FormattingEnabled = True
        Me.cboCom.Location = New System.Drawing.Point(12, 182)
        Me.cboCom.Name = "cboCom"
        Me.cboCom.Size = New System.Drawing.Size(260, 21)
        Me.cboCom.SyS.AllowNullValue = False
        Me.cboCom.SyS.AutoTab = True
        Me.cboCom.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboCom.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboCom.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(156, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fecha Final:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fecha Inicial:"
        '
        'mskFecFin
        '
        Me.mskFecFin.Location = New System.Drawing.Point(156, 37)
        Me.mskFecFin.Mask = "##/##/####"
        Me.mskFecFin.Name = "mskFecFin"
        Me.mskFecFin.Size = New System.Drawing.Size(116, 20)
        Me.mskFecFin.SyS.AllowNullValue = False
        Me.mskFecFin.SyS.AutoSelect = True
        Me.mskFecFin.SyS.AutoTab = True
        Me.mskFecFin.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecFin.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecFin.SyS.MaxValue = ""
        Me.mskFecFin.SyS.MinValue = ""
        Me.mskFecFin.SyS.NullValue = ""
        Me.mskFecFin.TabIndex = 3
        Me.mskFecFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFecFin.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskFecIni
        '
        Me.mskFecIni.Location = New System.Drawing.Point(12, 37)
        Me.mskFecIni.Mask = "##/##/####"
        Me.mskFecIni.Name = "mskFecIni"
        Me.mskFecIni.Size = New System.Drawing.Size(116, 20)
        Me.mskFecIni.SyS.AllowNullValue = False
        Me.mskFecIni.SyS.AutoSelect = True
        Me.mskFecIni.SyS.AutoTab = True
        Me.mskFecIni.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecIni.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecIni.SyS.MaxValue = ""
        Me.mskFecIni.SyS.MinValue = ""
        Me.mskFecIni.SyS.NullValue = ""
        Me.mskFecIni.TabIndex = 1
        Me.mskFecIni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFecIni.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(145, 244)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(49, 244)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.stb.Location = New System.Drawing.Point(0, 280)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(305, 22)
        Me.stb.TabIndex = 3
        Me.stb.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        Me.pgb.Visible = False
        '
        'stbTotal
        '
        Me.stbTotal.Name = "stbTotal"
        Me.stbTotal.Size = New System.Drawing.Size(10, 17)
        Me.stbTotal.Text = " "
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(50, 9)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(47, 24)
        Me.Panel2.TabIndex = 20
        Me.Panel2.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(54, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "CONTABILIDAD NIIF"
        '
        'rbtno
        '
        Me.rbtno.AutoSize = True
        Me.rbtno.Checked = True
        Me.rbtno.Location = New System.Drawing.Point(15, 21)
        Me.rbtno.Name = "rbtno"
        Me.rbtno.Size = New System.Drawing.Size(41, 17)
        Me.rbtno.SyS.AutoTab = True
        Me.rbtno.TabIndex = 1
        Me.rbtno.TabStop = True
        Me.rbtno.Text = "NO"
        Me.rbtno.UseVisualStyleBackColor = True
        '
        'rbtsi
        '
        Me.rbtsi.AutoSize = True
        Me.rbtsi.Location = New System.Drawing.Point(15, 2)
        Me.rbtsi.Name = "rbtsi"
        Me.rbtsi.Size = New System.Drawing.Size(35, 17)
        Me.rbtsi.SyS.AutoTab = True
        Me.rbtsi.TabIndex = 0
        Me.rbtsi.Text = "SI"
        Me.rbtsi.UseVisualStyleBackColor = True
        '
        'frmRangosMovCuenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(305, 302)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.grp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRangosMovCuenta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Búsqueda por Fecha"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grp As System.Windows.Forms.GroupBox
    Friend WithEvents mskFecIni As SySObjects.SySMaskedTextBox
    Friend WithEvents mskFecFin As SySObjects.SySMaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboCom As SySObjects.SySComboBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCFin As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCIni As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTFin As SySObjects.SySTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTIni As SySObjects.SySTextBox
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
End Class
