<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRetencionFuenteRegistro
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
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRetencionFuenteRegistro))
    Me.btnGuardar = New System.Windows.Forms.Button()
    Me.btnCancelar = New System.Windows.Forms.Button()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.txtnomniif = New SySObjects.SySTextBox()
    Me.btnartniif = New System.Windows.Forms.Button()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.txtcueniif = New SySObjects.SySTextBox()
    Me.btnArt = New System.Windows.Forms.Button()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.txtLim = New SySObjects.SySTextBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.txtCue = New SySObjects.SySTextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.txtPApl = New SySObjects.SySTextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txtPBas = New SySObjects.SySTextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.txtNom = New SySObjects.SySTextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.txtCod = New SySObjects.SySTextBox()
    Me.stb = New System.Windows.Forms.StatusStrip()
    Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
    Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.GroupBox1.SuspendLayout()
    Me.stb.SuspendLayout()
    Me.SuspendLayout()
    '
    'btnGuardar
    '
    Me.btnGuardar.Location = New System.Drawing.Point(174, 218)
    Me.btnGuardar.Name = "btnGuardar"
    Me.btnGuardar.Size = New System.Drawing.Size(88, 26)
    Me.btnGuardar.TabIndex = 1
    Me.btnGuardar.Text = "&Guardar"
    Me.btnGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.btnGuardar.UseVisualStyleBackColor = True
    '
    'btnCancelar
    '
    Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnCancelar.Location = New System.Drawing.Point(282, 218)
    Me.btnCancelar.Name = "btnCancelar"
    Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
    Me.btnCancelar.TabIndex = 2
    Me.btnCancelar.Text = "&Cancelar"
    Me.btnCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.btnCancelar.UseVisualStyleBackColor = True
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.Label8)
    Me.GroupBox1.Controls.Add(Me.txtnomniif)
    Me.GroupBox1.Controls.Add(Me.btnartniif)
    Me.GroupBox1.Controls.Add(Me.Label7)
    Me.GroupBox1.Controls.Add(Me.txtcueniif)
    Me.GroupBox1.Controls.Add(Me.btnArt)
    Me.GroupBox1.Controls.Add(Me.Label6)
    Me.GroupBox1.Controls.Add(Me.txtLim)
    Me.GroupBox1.Controls.Add(Me.Label5)
    Me.GroupBox1.Controls.Add(Me.txtCue)
    Me.GroupBox1.Controls.Add(Me.Label4)
    Me.GroupBox1.Controls.Add(Me.txtPApl)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.txtPBas)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.txtNom)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Controls.Add(Me.txtCod)
    Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(536, 208)
    Me.GroupBox1.TabIndex = 0
    Me.GroupBox1.TabStop = False
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(24, 110)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(67, 13)
    Me.Label8.TabIndex = 16
    Me.Label8.Text = "Cue&nta NIIF:"
    '
    'txtnomniif
    '
    Me.txtnomniif.BackColor = System.Drawing.SystemColors.Control
    Me.txtnomniif.Enabled = False
    Me.txtnomniif.Location = New System.Drawing.Point(124, 106)
    Me.txtnomniif.MaxLength = 255
    Me.txtnomniif.Name = "txtnomniif"
    Me.txtnomniif.Size = New System.Drawing.Size(392, 20)
    Me.txtnomniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
    Me.txtnomniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
    Me.txtnomniif.SyS.FormatText = Nothing
    Me.txtnomniif.SyS.MaxValue = 0.0R
    Me.txtnomniif.SyS.MinValue = 0.0R
    Me.txtnomniif.TabIndex = 17
    '
    'btnartniif
    '
    Me.btnartniif.BackColor = System.Drawing.Color.Transparent
    Me.btnartniif.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnartniif.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnartniif.Location = New System.Drawing.Point(487, 79)
    Me.btnartniif.Name = "btnartniif"
    Me.btnartniif.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btnartniif.Size = New System.Drawing.Size(29, 24)
    Me.btnartniif.TabIndex = 15
    Me.btnartniif.Text = "..."
    Me.btnartniif.UseVisualStyleBackColor = False
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(263, 84)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(103, 13)
    Me.Label7.TabIndex = 13
    Me.Label7.Text = "Código C&uenta NIIF:"
    '
    'txtcueniif
    '
    Me.txtcueniif.Location = New System.Drawing.Point(368, 80)
    Me.txtcueniif.MaxLength = 16
    Me.txtcueniif.Name = "txtcueniif"
    Me.txtcueniif.Size = New System.Drawing.Size(116, 20)
    Me.txtcueniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
    Me.txtcueniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
    Me.txtcueniif.SyS.FormatText = Nothing
    Me.txtcueniif.SyS.MaxValue = 0.0R
    Me.txtcueniif.SyS.MinValue = 0.0R
    Me.txtcueniif.TabIndex = 14
    '
    'btnArt
    '
    Me.btnArt.BackColor = System.Drawing.Color.Transparent
    Me.btnArt.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnArt.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnArt.Location = New System.Drawing.Point(487, 19)
    Me.btnArt.Name = "btnArt"
    Me.btnArt.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btnArt.Size = New System.Drawing.Size(29, 24)
    Me.btnArt.TabIndex = 4
    Me.btnArt.Text = "..."
    Me.btnArt.UseVisualStyleBackColor = False
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(284, 145)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(72, 13)
    Me.Label6.TabIndex = 9
    Me.Label6.Text = "&Limite Inferior:"
    '
    'txtLim
    '
    Me.txtLim.Location = New System.Drawing.Point(368, 141)
    Me.txtLim.MaxLength = 25
    Me.txtLim.Name = "txtLim"
    Me.txtLim.Size = New System.Drawing.Size(148, 20)
    Me.txtLim.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
    Me.txtLim.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
    Me.txtLim.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.dbTypeNumber
    Me.txtLim.SyS.FormatText = Nothing
    Me.txtLim.SyS.MaxValue = Double.MaxValue
    Me.txtLim.SyS.MinValue = Double.MinValue
    Me.txtLim.TabIndex = 10
    Me.txtLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(284, 24)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(80, 13)
    Me.Label5.TabIndex = 2
    Me.Label5.Text = "Código C&uenta:"
    '
    'txtCue
    '
    Me.txtCue.Location = New System.Drawing.Point(368, 20)
    Me.txtCue.MaxLength = 16
    Me.txtCue.Name = "txtCue"
    Me.txtCue.Size = New System.Drawing.Size(116, 20)
    Me.txtCue.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
    Me.txtCue.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
    Me.txtCue.SyS.FormatText = Nothing
    Me.txtCue.SyS.MaxValue = 0.0R
    Me.txtCue.SyS.MinValue = 0.0R
    Me.txtCue.TabIndex = 3
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(24, 181)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(93, 13)
    Me.Label4.TabIndex = 11
    Me.Label4.Text = "P&orcentaje Aplica:"
    '
    'txtPApl
    '
    Me.txtPApl.Location = New System.Drawing.Point(124, 177)
    Me.txtPApl.MaxLength = 6
    Me.txtPApl.Name = "txtPApl"
    Me.txtPApl.Size = New System.Drawing.Size(148, 20)
    Me.txtPApl.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
    Me.txtPApl.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
    Me.txtPApl.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.dbTypeNumber
    Me.txtPApl.SyS.FormatText = Nothing
    Me.txtPApl.SyS.MaxValue = Double.MaxValue
    Me.txtPApl.SyS.MinValue = Double.MinValue
    Me.txtPApl.TabIndex = 12
    Me.txtPApl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(24, 145)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(88, 13)
    Me.Label3.TabIndex = 7
    Me.Label3.Text = "&Porcentaje Base:"
    '
    'txtPBas
    '
    Me.txtPBas.Location = New System.Drawing.Point(124, 141)
    Me.txtPBas.MaxLength = 6
    Me.txtPBas.Name = "txtPBas"
    Me.txtPBas.Size = New System.Drawing.Size(148, 20)
    Me.txtPBas.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
    Me.txtPBas.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
    Me.txtPBas.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.dbTypeNumber
    Me.txtPBas.SyS.FormatText = Nothing
    Me.txtPBas.SyS.MaxValue = Double.MaxValue
    Me.txtPBas.SyS.MinValue = Double.MinValue
    Me.txtPBas.TabIndex = 8
    Me.txtPBas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(24, 56)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(44, 13)
    Me.Label2.TabIndex = 5
    Me.Label2.Text = "Cue&nta:"
    '
    'txtNom
    '
    Me.txtNom.BackColor = System.Drawing.SystemColors.Control
    Me.txtNom.Enabled = False
    Me.txtNom.Location = New System.Drawing.Point(124, 52)
    Me.txtNom.MaxLength = 255
    Me.txtNom.Name = "txtNom"
    Me.txtNom.Size = New System.Drawing.Size(392, 20)
    Me.txtNom.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
    Me.txtNom.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
    Me.txtNom.SyS.FormatText = Nothing
    Me.txtNom.SyS.MaxValue = 0.0R
    Me.txtNom.SyS.MinValue = 0.0R
    Me.txtNom.TabIndex = 6
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(24, 24)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(95, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Có&digo Retención:"
    '
    'txtCod
    '
    Me.txtCod.Location = New System.Drawing.Point(124, 20)
    Me.txtCod.MaxLength = 3
    Me.txtCod.Name = "txtCod"
    Me.txtCod.Size = New System.Drawing.Size(148, 20)
    Me.txtCod.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
    Me.txtCod.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
    Me.txtCod.SyS.FormatText = Nothing
    Me.txtCod.SyS.MaxValue = 0.0R
    Me.txtCod.SyS.MinValue = 0.0R
    Me.txtCod.TabIndex = 1
    '
    'stb
    '
    Me.stb.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
    Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb})
    Me.stb.Location = New System.Drawing.Point(0, 262)
    Me.stb.Name = "stb"
    Me.stb.Size = New System.Drawing.Size(545, 22)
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
    'DataGridViewTextBoxColumn1
    '
    Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
    Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
    Me.DataGridViewTextBoxColumn1.Width = 70
    '
    'DataGridViewTextBoxColumn2
    '
    Me.DataGridViewTextBoxColumn2.HeaderText = "Exámen"
    Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
    Me.DataGridViewTextBoxColumn2.Width = 250
    '
    'DataGridViewTextBoxColumn3
    '
    Me.DataGridViewTextBoxColumn3.HeaderText = "Nº"
    Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
    Me.DataGridViewTextBoxColumn3.Width = 50
    '
    'DataGridViewTextBoxColumn4
    '
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle1
    Me.DataGridViewTextBoxColumn4.HeaderText = "Código"
    Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
    Me.DataGridViewTextBoxColumn4.Width = 70
    '
    'DataGridViewTextBoxColumn5
    '
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle2
    Me.DataGridViewTextBoxColumn5.HeaderText = "Exámen"
    Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
    Me.DataGridViewTextBoxColumn5.Width = 200
    '
    'frmRetencionFuenteRegistro
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
    Me.CancelButton = Me.btnCancelar
    Me.ClientSize = New System.Drawing.Size(545, 284)
    Me.Controls.Add(Me.stb)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.btnCancelar)
    Me.Controls.Add(Me.btnGuardar)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmRetencionFuenteRegistro"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Registro Tipo de Movimiento Contable"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.stb.ResumeLayout(False)
    Me.stb.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCod As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPApl As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPBas As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNom As SySObjects.SySTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCue As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLim As SySObjects.SySTextBox
    Public WithEvents btnArt As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtnomniif As SySObjects.SySTextBox
    Public WithEvents btnartniif As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtcueniif As SySObjects.SySTextBox
End Class
