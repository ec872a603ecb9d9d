<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRangosCuenta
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
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.txtCFin = New SySObjects.SySTextBox()
        Me.txtCIni = New SySObjects.SySTextBox()
        Me.mskFecFin = New SySObjects.SySMaskedTextBox()
        Me.mskFecIni = New SySObjects.SySMaskedTextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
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
        Me.Frame1.Controls.Add(Me.txtCFin)
        Me.Frame1.Controls.Add(Me.txtCIni)
        Me.Frame1.Controls.Add(Me.mskFecFin)
        Me.Frame1.Controls.Add(Me.mskFecIni)
        Me.Frame1.Controls.Add(Me.btnCancelar)
        Me.Frame1.Controls.Add(Me.btnAceptar)
        Me.Frame1.Controls.Add(Me._Label1_3)
        Me.Frame1.Controls.Add(Me._Label1_2)
        Me.Frame1.Controls.Add(Me._Label1_1)
        Me.Frame1.Controls.Add(Me._Label1_0)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(221, 175)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(8, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(44, 19)
        Me.Panel2.TabIndex = 18
        Me.Panel2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(54, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "CONTABILIDAD NIIF"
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
        'txtCFin
        '
        Me.txtCFin.Location = New System.Drawing.Point(84, 106)
        Me.txtCFin.MaxLength = 16
        Me.txtCFin.Name = "txtCFin"
        Me.txtCFin.Size = New System.Drawing.Size(120, 20)
        Me.txtCFin.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCFin.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCFin.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtCFin.SyS.FormatText = Nothing
        Me.txtCFin.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCFin.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCFin.TabIndex = 7
        '
        'txtCIni
        '
        Me.txtCIni.Location = New System.Drawing.Point(84, 78)
        Me.txtCIni.MaxLength = 16
        Me.txtCIni.Name = "txtCIni"
        Me.txtCIni.Size = New System.Drawing.Size(120, 20)
        Me.txtCIni.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCIni.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCIni.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtCIni.SyS.FormatText = Nothing
        Me.txtCIni.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCIni.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCIni.TabIndex = 5
        '
        'mskFecFin
        '
        Me.mskFecFin.Location = New System.Drawing.Point(84, 50)
        Me.mskFecFin.Mask = "##/##/####"
        Me.mskFecFin.Name = "mskFecFin"
        Me.mskFecFin.Size = New System.Drawing.Size(120, 20)
        Me.mskFecFin.SyS.AllowNullValue = False
        Me.mskFecFin.SyS.AutoSelect = True
        Me.mskFecFin.SyS.AutoTab = True
        Me.mskFecFin.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecFin.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecFin.SyS.MaxValue = ""
        Me.mskFecFin.SyS.MinValue = ""
        Me.mskFecFin.SyS.NullValue = ""
        Me.mskFecFin.TabIndex = 3
        '
        'mskFecIni
        '
        Me.mskFecIni.Location = New System.Drawing.Point(84, 22)
        Me.mskFecIni.Mask = "##/##/####"
        Me.mskFecIni.Name = "mskFecIni"
        Me.mskFecIni.Size = New System.Drawing.Size(120, 20)
        Me.mskFecIni.SyS.AllowNullValue = False
        Me.mskFecIni.SyS.AutoSelect = True
        Me.mskFecIni.SyS.AutoTab = True
        Me.mskFecIni.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecIni.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecIni.SyS.MaxValue = ""
        Me.mskFecIni.SyS.MinValue = ""
        Me.mskFecIni.SyS.NullValue = ""
        Me.mskFecIni.TabIndex = 1
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(114, 134)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 9
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(18, 134)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 8
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(12, 110)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(69, 13)
        Me._Label1_3.TabIndex = 6
        Me._Label1_3.Text = "Cuenta Final:"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(12, 82)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(74, 13)
        Me._Label1_2.TabIndex = 4
        Me._Label1_2.Text = "Cuenta Inicial:"
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(12, 54)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(65, 13)
        Me._Label1_1.TabIndex = 2
        Me._Label1_1.Text = "Fecha Final:"
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(12, 26)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(70, 13)
        Me._Label1_0.TabIndex = 0
        Me._Label1_0.Text = "Fecha Inicial:"
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.stb.Location = New System.Drawing.Point(0, 191)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(230, 22)
        Me.stb.TabIndex = 17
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
        'frmRangosCuenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(230, 213)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRangosCuenta"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Busqueda por Fecha"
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
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Friend WithEvents txtCIni As SySObjects.SySTextBox
    Friend WithEvents mskFecFin As SySObjects.SySMaskedTextBox
    Friend WithEvents mskFecIni As SySObjects.SySMaskedTextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtCFin As SySObjects.SySTextBox
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotal As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
End Class
