<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuxiliarTercero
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
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.cboMesFin = New SySObjects.SySComboBox()
        Me.cboMesInicio = New SySObjects.SySComboBox()
        Me.txtTerceroFinal = New SySObjects.SySTextBox()
        Me.txtTerceroInicial = New SySObjects.SySTextBox()
        Me.txtAño = New SySObjects.SySTextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Frame1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Frame1.Controls.Add(Me.Panel2)
        Me.Frame1.Controls.Add(Me.cboMesFin)
        Me.Frame1.Controls.Add(Me.cboMesInicio)
        Me.Frame1.Controls.Add(Me.txtTerceroFinal)
        Me.Frame1.Controls.Add(Me.txtTerceroInicial)
        Me.Frame1.Controls.Add(Me.txtAño)
        Me.Frame1.Controls.Add(Me.btnCancelar)
        Me.Frame1.Controls.Add(Me.btnAceptar)
        Me.Frame1.Controls.Add(Me._Label1_4)
        Me.Frame1.Controls.Add(Me._Label1_3)
        Me.Frame1.Controls.Add(Me._Label1_0)
        Me.Frame1.Controls.Add(Me._Label1_1)
        Me.Frame1.Controls.Add(Me._Label1_2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(225, 229)
        Me.Frame1.TabIndex = 8
        Me.Frame1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(38, 11)
        Me.Panel2.TabIndex = 20
        Me.Panel2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(64, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "CONTABILIDAD NIIF"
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
        'cboMesFin
        '
        Me.cboMesFin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMesFin.FormattingEnabled = True
        Me.cboMesFin.Location = New System.Drawing.Point(84, 142)
        Me.cboMesFin.Name = "cboMesFin"
        Me.cboMesFin.Size = New System.Drawing.Size(128, 21)
        Me.cboMesFin.SyS.AllowNullValue = False
        Me.cboMesFin.SyS.AutoTab = True
        Me.cboMesFin.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMesFin.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMesFin.TabIndex = 19
        '
        'cboMesInicio
        '
        Me.cboMesInicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMesInicio.FormattingEnabled = True
        Me.cboMesInicio.Location = New System.Drawing.Point(84, 110)
        Me.cboMesInicio.Name = "cboMesInicio"
        Me.cboMesInicio.Size = New System.Drawing.Size(128, 21)
        Me.cboMesInicio.SyS.AllowNullValue = False
        Me.cboMesInicio.SyS.AutoTab = True
        Me.cboMesInicio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMesInicio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMesInicio.TabIndex = 18
        '
        'txtTerceroFinal
        '
        Me.txtTerceroFinal.Location = New System.Drawing.Point(84, 78)
        Me.txtTerceroFinal.MaxLength = 5
        Me.txtTerceroFinal.Name = "txtTerceroFinal"
        Me.txtTerceroFinal.Size = New System.Drawing.Size(128, 20)
        Me.txtTerceroFinal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTerceroFinal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTerceroFinal.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.tdtInteger
        Me.txtTerceroFinal.SyS.FormatText = Nothing
        Me.txtTerceroFinal.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTerceroFinal.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTerceroFinal.TabIndex = 17
        '
        'txtTerceroInicial
        '
        Me.txtTerceroInicial.Location = New System.Drawing.Point(84, 46)
        Me.txtTerceroInicial.MaxLength = 5
        Me.txtTerceroInicial.Name = "txtTerceroInicial"
        Me.txtTerceroInicial.Size = New System.Drawing.Size(128, 20)
        Me.txtTerceroInicial.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTerceroInicial.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTerceroInicial.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.tdtInteger
        Me.txtTerceroInicial.SyS.FormatText = Nothing
        Me.txtTerceroInicial.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtTerceroInicial.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtTerceroInicial.TabIndex = 16
        '
        'txtAño
        '
        Me.txtAño.Location = New System.Drawing.Point(84, 14)
        Me.txtAño.MaxLength = 4
        Me.txtAño.Name = "txtAño"
        Me.txtAño.Size = New System.Drawing.Size(128, 20)
        Me.txtAño.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAño.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAño.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.tdtInteger
        Me.txtAño.SyS.FormatText = Nothing
        Me.txtAño.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtAño.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtAño.TabIndex = 15
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(116, 178)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 14
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(20, 178)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 13
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        '_Label1_4
        '
        Me._Label1_4.AutoSize = True
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(12, 18)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(29, 13)
        Me._Label1_4.TabIndex = 12
        Me._Label1_4.Text = "Año:"
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(12, 82)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(72, 13)
        Me._Label1_3.TabIndex = 11
        Me._Label1_3.Text = "Tercero Final:"
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(12, 114)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(60, 13)
        Me._Label1_0.TabIndex = 10
        Me._Label1_0.Text = "Mes Inicial:"
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(12, 146)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(55, 13)
        Me._Label1_1.TabIndex = 9
        Me._Label1_1.Text = "Mes Final:"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(12, 50)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(77, 13)
        Me._Label1_2.TabIndex = 8
        Me._Label1_2.Text = "Tercero Inicial:"
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.stb.Location = New System.Drawing.Point(0, 241)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(239, 22)
        Me.stb.TabIndex = 18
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
        'frmAuxiliarTercero
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(239, 263)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAuxiliarTercero"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auxiliar de Terceros"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Friend WithEvents txtAño As SySObjects.SySTextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtTerceroInicial As SySObjects.SySTextBox
    Friend WithEvents cboMesFin As SySObjects.SySComboBox
    Friend WithEvents cboMesInicio As SySObjects.SySComboBox
    Friend WithEvents txtTerceroFinal As SySObjects.SySTextBox
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotal As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
End Class
