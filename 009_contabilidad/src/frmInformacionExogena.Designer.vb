<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInformacionExogena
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
        Me.rbt_1 = New SySObjects.SySRadioButton()
        Me.rbt_0 = New SySObjects.SySRadioButton()
        Me.txtAño = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.rbt1005 = New SySObjects.SySRadioButton()
        Me.rbt1006 = New SySObjects.SySRadioButton()
        Me.rbt1007 = New SySObjects.SySRadioButton()
        Me.rbt1001 = New SySObjects.SySRadioButton()
        Me.stb.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbt_1
        '
        Me.rbt_1.AutoSize = True
        Me.rbt_1.Location = New System.Drawing.Point(3, 200)
        Me.rbt_1.Name = "rbt_1"
        Me.rbt_1.Size = New System.Drawing.Size(33, 17)
        Me.rbt_1.SyS.AutoTab = True
        Me.rbt_1.TabIndex = 3
        Me.rbt_1.Text = "R"
        Me.rbt_1.UseVisualStyleBackColor = True
        Me.rbt_1.Visible = False
        '
        'rbt_0
        '
        Me.rbt_0.AutoSize = True
        Me.rbt_0.Checked = True
        Me.rbt_0.Location = New System.Drawing.Point(8, 53)
        Me.rbt_0.Name = "rbt_0"
        Me.rbt_0.Size = New System.Drawing.Size(370, 17)
        Me.rbt_0.SyS.AutoTab = True
        Me.rbt_0.TabIndex = 2
        Me.rbt_0.TabStop = True
        Me.rbt_0.Text = "Formato 1001 (V-8) Pagos o abonos en cuenta y retenciones practicadas"
        Me.rbt_0.UseVisualStyleBackColor = True
        '
        'txtAño
        '
        Me.txtAño.BackColor = System.Drawing.SystemColors.Control
        Me.txtAño.Enabled = False
        Me.txtAño.Location = New System.Drawing.Point(48, 23)
        Me.txtAño.MaxLength = 4
        Me.txtAño.Name = "txtAño"
        Me.txtAño.Size = New System.Drawing.Size(332, 20)
        Me.txtAño.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAño.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAño.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Entero
        Me.txtAño.SyS.FormatText = Nothing
        Me.txtAño.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtAño.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtAño.TabIndex = 1
        Me.txtAño.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Año:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(188, 216)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(77, 216)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.stb.Location = New System.Drawing.Point(0, 247)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(385, 22)
        Me.stb.TabIndex = 6
        Me.stb.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Maximum = 1000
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
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(85, -23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(51, 19)
        Me.Panel2.TabIndex = 9
        Me.Panel2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(74, 8)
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
        'rbt1005
        '
        Me.rbt1005.AutoSize = True
        Me.rbt1005.Location = New System.Drawing.Point(10, 104)
        Me.rbt1005.Name = "rbt1005"
        Me.rbt1005.Size = New System.Drawing.Size(90, 17)
        Me.rbt1005.SyS.AutoTab = True
        Me.rbt1005.TabIndex = 10
        Me.rbt1005.Text = "Formato 1005"
        Me.rbt1005.UseVisualStyleBackColor = True
        '
        'rbt1006
        '
        Me.rbt1006.AutoSize = True
        Me.rbt1006.Location = New System.Drawing.Point(10, 136)
        Me.rbt1006.Name = "rbt1006"
        Me.rbt1006.Size = New System.Drawing.Size(90, 17)
        Me.rbt1006.SyS.AutoTab = True
        Me.rbt1006.TabIndex = 11
        Me.rbt1006.Text = "Formato 1006"
        Me.rbt1006.UseVisualStyleBackColor = True
        '
        'rbt1007
        '
        Me.rbt1007.AutoSize = True
        Me.rbt1007.Location = New System.Drawing.Point(10, 172)
        Me.rbt1007.Name = "rbt1007"
        Me.rbt1007.Size = New System.Drawing.Size(90, 17)
        Me.rbt1007.SyS.AutoTab = True
        Me.rbt1007.TabIndex = 12
        Me.rbt1007.Text = "Formato 1007"
        Me.rbt1007.UseVisualStyleBackColor = True
        '
        'rbt1001
        '
        Me.rbt1001.AutoSize = True
        Me.rbt1001.Location = New System.Drawing.Point(9, 76)
        Me.rbt1001.Name = "rbt1001"
        Me.rbt1001.Size = New System.Drawing.Size(134, 17)
        Me.rbt1001.SyS.AutoTab = True
        Me.rbt1001.TabIndex = 13
        Me.rbt1001.Text = "Formato 1001 Compras"
        Me.rbt1001.UseVisualStyleBackColor = True
        '
        'frmInformacionExogena
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(385, 269)
        Me.Controls.Add(Me.rbt1001)
        Me.Controls.Add(Me.rbt1007)
        Me.Controls.Add(Me.rbt1006)
        Me.Controls.Add(Me.rbt1005)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.rbt_1)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.rbt_0)
        Me.Controls.Add(Me.txtAño)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInformacionExogena"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Información exógena"
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAño As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents rbt_1 As SySObjects.SySRadioButton
    Friend WithEvents rbt_0 As SySObjects.SySRadioButton
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
    Friend WithEvents rbt1005 As SySObjects.SySRadioButton
    Friend WithEvents rbt1006 As SySObjects.SySRadioButton
    Friend WithEvents rbt1007 As SySObjects.SySRadioButton
    Friend WithEvents rbt1001 As SySObjects.SySRadioButton
End Class
