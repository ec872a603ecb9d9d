<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmresolucion
#Region "Código generado por el Diseñador de Windows Forms "
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form reemplaza a Dispose para limpiar la lista de componentes.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents lblTitle As System.Windows.Forms.Label
	'NOTE: El Diseñador de Windows Forms necesita el siguiente procedimiento
	'Se puede modificar usando el Diseñador de Windows Forms.
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmresolucion))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnInformacion = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.dgvsoporte = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtdetalle = New SySObjects.SySTextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.fa = New SySObjects.SySTextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.pos = New SySObjects.SySTextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dsp = New SySObjects.SySTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dgvsoporte.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(5, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(334, 20)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Consultar y actualizar Resoluciones de Numeracion"
        '
        'btnInformacion
        '
        Me.btnInformacion.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnInformacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInformacion.Location = New System.Drawing.Point(218, 195)
        Me.btnInformacion.Name = "btnInformacion"
        Me.btnInformacion.Size = New System.Drawing.Size(90, 28)
        Me.btnInformacion.TabIndex = 21
        Me.btnInformacion.Text = "&Información"
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(65, 195)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 20
        Me.btnAceptar.Text = "&Aceptar"
        '
        'dgvsoporte
        '
        Me.dgvsoporte.Controls.Add(Me.TabPage1)
        Me.dgvsoporte.Controls.Add(Me.TabPage2)
        Me.dgvsoporte.Controls.Add(Me.TabPage3)
        Me.dgvsoporte.Controls.Add(Me.TabPage4)
        Me.dgvsoporte.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvsoporte.Location = New System.Drawing.Point(0, 42)
        Me.dgvsoporte.Name = "dgvsoporte"
        Me.dgvsoporte.SelectedIndex = 0
        Me.dgvsoporte.Size = New System.Drawing.Size(530, 325)
        Me.dgvsoporte.TabIndex = 22
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtdetalle)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(522, 299)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Consular Resoluciones dian"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtdetalle
        '
        Me.txtdetalle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtdetalle.Location = New System.Drawing.Point(8, 40)
        Me.txtdetalle.MaxLength = 2000
        Me.txtdetalle.Multiline = True
        Me.txtdetalle.Name = "txtdetalle"
        Me.txtdetalle.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtdetalle.Size = New System.Drawing.Size(496, 242)
        Me.txtdetalle.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtdetalle.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtdetalle.SyS.FormatText = Nothing
        Me.txtdetalle.SyS.MaxValue = 0.0R
        Me.txtdetalle.SyS.MinValue = 0.0R
        Me.txtdetalle.TabIndex = 16
        '
        'Button2
        '
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(8, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 28)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "&Buscar"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.fa)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(522, 299)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Actulizar ResolucionFA"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'fa
        '
        Me.fa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fa.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fa.Location = New System.Drawing.Point(8, 40)
        Me.fa.MaxLength = 2000
        Me.fa.Multiline = True
        Me.fa.Name = "fa"
        Me.fa.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.fa.Size = New System.Drawing.Size(496, 242)
        Me.fa.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.fa.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.fa.SyS.FormatText = Nothing
        Me.fa.SyS.MaxValue = 0.0R
        Me.fa.SyS.MinValue = 0.0R
        Me.fa.TabIndex = 17
        Me.fa.Text = resources.GetString("fa.Text")
        '
        'Button3
        '
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(8, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 28)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "&Actualizar"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.pos)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(522, 299)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Actulizar resolucionPOS"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'pos
        '
        Me.pos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pos.Location = New System.Drawing.Point(11, 40)
        Me.pos.MaxLength = 2000
        Me.pos.Multiline = True
        Me.pos.Name = "pos"
        Me.pos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.pos.Size = New System.Drawing.Size(496, 242)
        Me.pos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.pos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.pos.SyS.FormatText = Nothing
        Me.pos.SyS.MaxValue = 0.0R
        Me.pos.SyS.MinValue = 0.0R
        Me.pos.TabIndex = 17
        Me.pos.Text = resources.GetString("pos.Text")
        '
        'Button4
        '
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(6, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 28)
        Me.Button4.TabIndex = 14
        Me.Button4.Text = "&Actualizar"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dsp)
        Me.TabPage4.Controls.Add(Me.Button1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(522, 299)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Actualizar resolucion DSP"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dsp
        '
        Me.dsp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dsp.Location = New System.Drawing.Point(11, 46)
        Me.dsp.MaxLength = 2000
        Me.dsp.Multiline = True
        Me.dsp.Name = "dsp"
        Me.dsp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dsp.Size = New System.Drawing.Size(496, 242)
        Me.dsp.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.dsp.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.dsp.SyS.FormatText = Nothing
        Me.dsp.SyS.MaxValue = 0.0R
        Me.dsp.SyS.MinValue = 0.0R
        Me.dsp.TabIndex = 18
        Me.dsp.Text = resources.GetString("dsp.Text")
        '
        'Button1
        '
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(8, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 28)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "&Actualizar"
        '
        'frmresolucion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(530, 367)
        Me.Controls.Add(Me.dgvsoporte)
        Me.Controls.Add(Me.btnInformacion)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lblTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(156, 129)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmresolucion"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Resoluciones Dian"
        Me.dgvsoporte.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnInformacion As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents dgvsoporte As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Button2 As Button
    Friend WithEvents txtdetalle As SySObjects.SySTextBox
    Friend WithEvents fa As SySObjects.SySTextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents pos As SySObjects.SySTextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As Button
    Friend WithEvents dsp As SySObjects.SySTextBox
#End Region
End Class
