<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteListaPrecio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReporteListaPrecio))
        Me.rbtNombre = New SySObjects.SySRadioButton()
        Me.rbtCodigo = New SySObjects.SySRadioButton()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpArticulo = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtArticulo = New SySObjects.SySTextBox()
        Me.btnRefrescarMarcas = New System.Windows.Forms.Button()
        Me.cboMarca = New SySObjects.SySComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCodigoArticulo = New SySObjects.SySTextBox()
        Me.chkArticulo = New SySObjects.SySCheckBox()
        Me.tbpSubGrupo = New System.Windows.Forms.TabPage()
        Me.btnRefrescarSubGrupos = New System.Windows.Forms.Button()
        Me.cboSubGrupo = New SySObjects.SySComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkSubGrupo = New SySObjects.SySCheckBox()
        Me.chkSaldoCero = New SySObjects.SySCheckBox()
        Me.tbc.SuspendLayout()
        Me.tbpArticulo.SuspendLayout()
        Me.tbpSubGrupo.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbtNombre
        '
        Me.rbtNombre.AutoSize = True
        Me.rbtNombre.Location = New System.Drawing.Point(369, 33)
        Me.rbtNombre.Name = "rbtNombre"
        Me.rbtNombre.Size = New System.Drawing.Size(62, 17)
        Me.rbtNombre.SyS.AutoTab = True
        Me.rbtNombre.TabIndex = 1
        Me.rbtNombre.Text = "&Nombre"
        Me.rbtNombre.UseVisualStyleBackColor = True
        '
        'rbtCodigo
        '
        Me.rbtCodigo.AutoSize = True
        Me.rbtCodigo.Checked = True
        Me.rbtCodigo.Location = New System.Drawing.Point(305, 33)
        Me.rbtCodigo.Name = "rbtCodigo"
        Me.rbtCodigo.Size = New System.Drawing.Size(58, 17)
        Me.rbtCodigo.SyS.AutoTab = True
        Me.rbtCodigo.TabIndex = 0
        Me.rbtCodigo.TabStop = True
        Me.rbtCodigo.Text = "Có&digo"
        Me.rbtCodigo.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(240, 227)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cancelar"
        '
        'btnImprimir
        '
        Me.btnImprimir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.Location = New System.Drawing.Point(136, 227)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(98, 28)
        Me.btnImprimir.TabIndex = 2
        Me.btnImprimir.Text = "&Imprimir"
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbpArticulo)
        Me.tbc.Controls.Add(Me.tbpSubGrupo)
        Me.tbc.Location = New System.Drawing.Point(12, 33)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(451, 182)
        Me.tbc.TabIndex = 1
        '
        'tbpArticulo
        '
        Me.tbpArticulo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpArticulo.Controls.Add(Me.Label2)
        Me.tbpArticulo.Controls.Add(Me.txtArticulo)
        Me.tbpArticulo.Controls.Add(Me.btnRefrescarMarcas)
        Me.tbpArticulo.Controls.Add(Me.cboMarca)
        Me.tbpArticulo.Controls.Add(Me.Label8)
        Me.tbpArticulo.Controls.Add(Me.rbtNombre)
        Me.tbpArticulo.Controls.Add(Me.rbtCodigo)
        Me.tbpArticulo.Controls.Add(Me.Label5)
        Me.tbpArticulo.Controls.Add(Me.txtCodigoArticulo)
        Me.tbpArticulo.Controls.Add(Me.chkArticulo)
        Me.tbpArticulo.Location = New System.Drawing.Point(4, 22)
        Me.tbpArticulo.Name = "tbpArticulo"
        Me.tbpArticulo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpArticulo.Size = New System.Drawing.Size(443, 156)
        Me.tbpArticulo.TabIndex = 1
        Me.tbpArticulo.Text = "Artículo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(228, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Artículo:"
        '
        'txtArticulo
        '
        Me.txtArticulo.Enabled = False
        Me.txtArticulo.Location = New System.Drawing.Point(228, 72)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(209, 20)
        Me.txtArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtArticulo.SyS.FormatText = Nothing
        Me.txtArticulo.SyS.MaxValue = 0R
        Me.txtArticulo.SyS.MinValue = 0R
        Me.txtArticulo.TabIndex = 8
        '
        'btnRefrescarMarcas
        '
        Me.btnRefrescarMarcas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefrescarMarcas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefrescarMarcas.Image = CType(resources.GetObject("btnRefrescarMarcas.Image"), System.Drawing.Image)
        Me.btnRefrescarMarcas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefrescarMarcas.Location = New System.Drawing.Point(413, 118)
        Me.btnRefrescarMarcas.Name = "btnRefrescarMarcas"
        Me.btnRefrescarMarcas.Size = New System.Drawing.Size(24, 25)
        Me.btnRefrescarMarcas.TabIndex = 7
        Me.btnRefrescarMarcas.TabStop = False
        '
        'cboMarca
        '
        Me.cboMarca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarca.FormattingEnabled = True
        Me.cboMarca.Location = New System.Drawing.Point(9, 120)
        Me.cboMarca.Name = "cboMarca"
        Me.cboMarca.Size = New System.Drawing.Size(401, 21)
        Me.cboMarca.SyS.AllowNullValue = False
        Me.cboMarca.SyS.AutoTab = True
        Me.cboMarca.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMarca.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMarca.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Marca:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Código:"
        '
        'txtCodigoArticulo
        '
        Me.txtCodigoArticulo.AcceptsReturn = True
        Me.txtCodigoArticulo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigoArticulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoArticulo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodigoArticulo.Enabled = False
        Me.txtCodigoArticulo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigoArticulo.Location = New System.Drawing.Point(9, 72)
        Me.txtCodigoArticulo.MaxLength = 15
        Me.txtCodigoArticulo.Name = "txtCodigoArticulo"
        Me.txtCodigoArticulo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodigoArticulo.Size = New System.Drawing.Size(209, 20)
        Me.txtCodigoArticulo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoArticulo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoArticulo.SyS.FormatText = Nothing
        Me.txtCodigoArticulo.SyS.MaxValue = 0R
        Me.txtCodigoArticulo.SyS.MinValue = 0R
        Me.txtCodigoArticulo.TabIndex = 2
        '
        'chkArticulo
        '
        Me.chkArticulo.AutoSize = True
        Me.chkArticulo.Location = New System.Drawing.Point(9, 25)
        Me.chkArticulo.Name = "chkArticulo"
        Me.chkArticulo.Size = New System.Drawing.Size(63, 17)
        Me.chkArticulo.TabIndex = 0
        Me.chkArticulo.Text = "Artícul&o"
        Me.chkArticulo.UseVisualStyleBackColor = True
        '
        'tbpSubGrupo
        '
        Me.tbpSubGrupo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpSubGrupo.Controls.Add(Me.btnRefrescarSubGrupos)
        Me.tbpSubGrupo.Controls.Add(Me.cboSubGrupo)
        Me.tbpSubGrupo.Controls.Add(Me.Label1)
        Me.tbpSubGrupo.Controls.Add(Me.chkSubGrupo)
        Me.tbpSubGrupo.Location = New System.Drawing.Point(4, 22)
        Me.tbpSubGrupo.Name = "tbpSubGrupo"
        Me.tbpSubGrupo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSubGrupo.Size = New System.Drawing.Size(443, 156)
        Me.tbpSubGrupo.TabIndex = 2
        Me.tbpSubGrupo.Text = "Subgrupo"
        '
        'btnRefrescarSubGrupos
        '
        Me.btnRefrescarSubGrupos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefrescarSubGrupos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefrescarSubGrupos.Image = CType(resources.GetObject("btnRefrescarSubGrupos.Image"), System.Drawing.Image)
        Me.btnRefrescarSubGrupos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefrescarSubGrupos.Location = New System.Drawing.Point(413, 70)
        Me.btnRefrescarSubGrupos.Name = "btnRefrescarSubGrupos"
        Me.btnRefrescarSubGrupos.Size = New System.Drawing.Size(24, 25)
        Me.btnRefrescarSubGrupos.TabIndex = 10
        Me.btnRefrescarSubGrupos.TabStop = False
        '
        'cboSubGrupo
        '
        Me.cboSubGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSubGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubGrupo.FormattingEnabled = True
        Me.cboSubGrupo.Location = New System.Drawing.Point(9, 72)
        Me.cboSubGrupo.Name = "cboSubGrupo"
        Me.cboSubGrupo.Size = New System.Drawing.Size(401, 21)
        Me.cboSubGrupo.SyS.AllowNullValue = False
        Me.cboSubGrupo.SyS.AutoTab = True
        Me.cboSubGrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSubGrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSubGrupo.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Subgrupo:"
        '
        'chkSubGrupo
        '
        Me.chkSubGrupo.AutoSize = True
        Me.chkSubGrupo.Location = New System.Drawing.Point(9, 25)
        Me.chkSubGrupo.Name = "chkSubGrupo"
        Me.chkSubGrupo.Size = New System.Drawing.Size(72, 17)
        Me.chkSubGrupo.TabIndex = 0
        Me.chkSubGrupo.Text = "&Subgrupo"
        Me.chkSubGrupo.UseVisualStyleBackColor = True
        '
        'chkSaldoCero
        '
        Me.chkSaldoCero.AutoSize = True
        Me.chkSaldoCero.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkSaldoCero.Location = New System.Drawing.Point(25, 10)
        Me.chkSaldoCero.Name = "chkSaldoCero"
        Me.chkSaldoCero.Size = New System.Drawing.Size(146, 17)
        Me.chkSaldoCero.TabIndex = 11
        Me.chkSaldoCero.Text = "Existencias Saldo Cero(ø)"
        Me.chkSaldoCero.UseVisualStyleBackColor = True
        '
        'frmReporteListaPrecio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(475, 265)
        Me.Controls.Add(Me.chkSaldoCero)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnImprimir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReporteListaPrecio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir - Lista de Precios"
        Me.tbc.ResumeLayout(False)
        Me.tbpArticulo.ResumeLayout(False)
        Me.tbpArticulo.PerformLayout()
        Me.tbpSubGrupo.ResumeLayout(False)
        Me.tbpSubGrupo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbtNombre As SySObjects.SySRadioButton
    Friend WithEvents rbtCodigo As SySObjects.SySRadioButton
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents tbpArticulo As System.Windows.Forms.TabPage
    Friend WithEvents tbpSubGrupo As System.Windows.Forms.TabPage
    Friend WithEvents chkArticulo As SySObjects.SySCheckBox
    Friend WithEvents chkSubGrupo As SySObjects.SySCheckBox
    Public WithEvents txtCodigoArticulo As SySObjects.SySTextBox
    Friend WithEvents btnRefrescarMarcas As System.Windows.Forms.Button
    Friend WithEvents cboMarca As SySObjects.SySComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnRefrescarSubGrupos As System.Windows.Forms.Button
    Friend WithEvents cboSubGrupo As SySObjects.SySComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSaldoCero As SySObjects.SySCheckBox
    Friend WithEvents txtArticulo As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
