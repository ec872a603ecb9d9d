<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExistenciaGrupoImprimir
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkSaldoCero = New SySObjects.SySCheckBox()
        Me.chkDetalles = New SySObjects.SySCheckBox()
        Me.rbtResumenMovimiento = New SySObjects.SySRadioButton()
        Me.tabImprimir = New System.Windows.Forms.TabControl()
        Me.tabFecha = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.mskFechaHasta = New SySObjects.SySMaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskFechaDesde = New SySObjects.SySMaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFecha = New SySObjects.SySCheckBox()
        Me.tabGrupo = New System.Windows.Forms.TabPage()
        Me.chkGrupo = New SySObjects.SySCheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboSubgrupo = New SySObjects.SySComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboGrupo = New SySObjects.SySComboBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.tabImprimir.SuspendLayout()
        Me.tabFecha.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabGrupo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkSaldoCero)
        Me.GroupBox1.Controls.Add(Me.chkDetalles)
        Me.GroupBox1.Controls.Add(Me.rbtResumenMovimiento)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(580, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'chkSaldoCero
        '
        Me.chkSaldoCero.AutoSize = True
        Me.chkSaldoCero.SyS.AutoTab = True
        Me.chkSaldoCero.Location = New System.Drawing.Point(408, 34)
        Me.chkSaldoCero.Name = "chkSaldoCero"
        Me.chkSaldoCero.Size = New System.Drawing.Size(77, 17)
        Me.chkSaldoCero.TabIndex = 2
        Me.chkSaldoCero.Text = "Saldo cero"
        Me.chkSaldoCero.UseVisualStyleBackColor = True
        '
        'chkDetalles
        '
        Me.chkDetalles.AutoSize = True
        Me.chkDetalles.SyS.AutoTab = True
        Me.chkDetalles.Location = New System.Drawing.Point(321, 34)
        Me.chkDetalles.Name = "chkDetalles"
        Me.chkDetalles.Size = New System.Drawing.Size(64, 17)
        Me.chkDetalles.TabIndex = 1
        Me.chkDetalles.Text = "Detalles"
        Me.chkDetalles.UseVisualStyleBackColor = True
        '
        'rbtResumenMovimiento
        '
        Me.rbtResumenMovimiento.AutoSize = True
        Me.rbtResumenMovimiento.SyS.AutoTab = True
        Me.rbtResumenMovimiento.Checked = True
        Me.rbtResumenMovimiento.Location = New System.Drawing.Point(118, 34)
        Me.rbtResumenMovimiento.Name = "rbtResumenMovimiento"
        Me.rbtResumenMovimiento.Size = New System.Drawing.Size(167, 17)
        Me.rbtResumenMovimiento.TabIndex = 0
        Me.rbtResumenMovimiento.TabStop = True
        Me.rbtResumenMovimiento.Text = "Existencias grupos/subgrupos"
        Me.rbtResumenMovimiento.UseVisualStyleBackColor = True
        '
        'tabImprimir
        '
        Me.tabImprimir.Controls.Add(Me.tabFecha)
        Me.tabImprimir.Controls.Add(Me.tabGrupo)
        Me.tabImprimir.Location = New System.Drawing.Point(8, 88)
        Me.tabImprimir.Name = "tabImprimir"
        Me.tabImprimir.SelectedIndex = 0
        Me.tabImprimir.Size = New System.Drawing.Size(580, 144)
        Me.tabImprimir.TabIndex = 1
        '
        'tabFecha
        '
        Me.tabFecha.Controls.Add(Me.GroupBox3)
        Me.tabFecha.Location = New System.Drawing.Point(4, 22)
        Me.tabFecha.Name = "tabFecha"
        Me.tabFecha.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFecha.Size = New System.Drawing.Size(572, 118)
        Me.tabFecha.TabIndex = 0
        Me.tabFecha.Text = "Fecha"
        Me.tabFecha.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.mskFechaHasta)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.mskFechaDesde)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.chkFecha)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(559, 108)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'mskFechaHasta
        '
        Me.mskFechaHasta.SyS.AllowNullValue = False
        Me.mskFechaHasta.SyS.AutoSelect = True
        Me.mskFechaHasta.SyS.AutoTab = True
        Me.mskFechaHasta.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaHasta.Enabled = False
        Me.mskFechaHasta.Location = New System.Drawing.Point(320, 41)
        Me.mskFechaHasta.Mask = "##/##/####"
        Me.mskFechaHasta.SyS.MaxValue = ""
        Me.mskFechaHasta.SyS.MaxValue = ""
        Me.mskFechaHasta.Name = "mskFechaHasta"
        Me.mskFechaHasta.SyS.NullValue = ""
        Me.mskFechaHasta.Size = New System.Drawing.Size(100, 20)
        Me.mskFechaHasta.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(276, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hasta"
        '
        'mskFechaDesde
        '
        Me.mskFechaDesde.SyS.AllowNullValue = False
        Me.mskFechaDesde.SyS.AutoSelect = True
        Me.mskFechaDesde.SyS.AutoTab = True
        Me.mskFechaDesde.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaDesde.Enabled = False
        Me.mskFechaDesde.Location = New System.Drawing.Point(168, 41)
        Me.mskFechaDesde.Mask = "##/##/####"
        Me.mskFechaDesde.SyS.MaxValue = ""
        Me.mskFechaDesde.SyS.MaxValue = ""
        Me.mskFechaDesde.Name = "mskFechaDesde"
        Me.mskFechaDesde.SyS.NullValue = ""
        Me.mskFechaDesde.Size = New System.Drawing.Size(100, 20)
        Me.mskFechaDesde.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(124, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Desde"
        '
        'chkFecha
        '
        Me.chkFecha.AutoSize = True
        Me.chkFecha.SyS.AutoTab = True
        Me.chkFecha.Location = New System.Drawing.Point(12, 45)
        Me.chkFecha.Name = "chkFecha"
        Me.chkFecha.Size = New System.Drawing.Size(59, 17)
        Me.chkFecha.TabIndex = 0
        Me.chkFecha.Text = "Fecha:"
        Me.chkFecha.UseVisualStyleBackColor = True
        '
        'tabGrupo
        '
        Me.tabGrupo.Controls.Add(Me.chkGrupo)
        Me.tabGrupo.Controls.Add(Me.Label4)
        Me.tabGrupo.Controls.Add(Me.cboSubgrupo)
        Me.tabGrupo.Controls.Add(Me.Label3)
        Me.tabGrupo.Controls.Add(Me.cboGrupo)
        Me.tabGrupo.Location = New System.Drawing.Point(4, 22)
        Me.tabGrupo.Name = "tabGrupo"
        Me.tabGrupo.Size = New System.Drawing.Size(572, 118)
        Me.tabGrupo.TabIndex = 1
        Me.tabGrupo.Text = "Grupo/Subgrupo"
        Me.tabGrupo.UseVisualStyleBackColor = True
        '
        'chkGrupo
        '
        Me.chkGrupo.AutoSize = True
        Me.chkGrupo.SyS.AutoTab = True
        Me.chkGrupo.Location = New System.Drawing.Point(10, 15)
        Me.chkGrupo.Name = "chkGrupo"
        Me.chkGrupo.Size = New System.Drawing.Size(110, 17)
        Me.chkGrupo.TabIndex = 4
        Me.chkGrupo.Text = "Grupo - Subgrupo"
        Me.chkGrupo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Subgrupo:"
        '
        'cboSubgrupo
        '
        Me.cboSubgrupo.SyS.AllowNullValue = False
        Me.cboSubgrupo.SyS.AutoTab = True
        Me.cboSubgrupo.BackColor = System.Drawing.SystemColors.Control
        Me.cboSubgrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSubgrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSubgrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubgrupo.Enabled = False
        Me.cboSubgrupo.FormattingEnabled = True
        Me.cboSubgrupo.Location = New System.Drawing.Point(64, 73)
        Me.cboSubgrupo.Name = "cboSubgrupo"
        Me.cboSubgrupo.Size = New System.Drawing.Size(496, 21)
        Me.cboSubgrupo.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Grupo:"
        '
        'cboGrupo
        '
        Me.cboGrupo.SyS.AllowNullValue = False
        Me.cboGrupo.SyS.AutoTab = True
        Me.cboGrupo.BackColor = System.Drawing.SystemColors.Control
        Me.cboGrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboGrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrupo.Enabled = False
        Me.cboGrupo.FormattingEnabled = True
        Me.cboGrupo.Location = New System.Drawing.Point(64, 46)
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.Size = New System.Drawing.Size(496, 21)
        Me.cboGrupo.TabIndex = 1
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(303, 245)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(207, 245)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 2
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmExistenciaGrupoImprimir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(597, 285)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tabImprimir)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExistenciaGrupoImprimir"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir existencias grupos/subgrupos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabImprimir.ResumeLayout(False)
        Me.tabFecha.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabGrupo.ResumeLayout(False)
        Me.tabGrupo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tabImprimir As System.Windows.Forms.TabControl
    Friend WithEvents tabFecha As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents mskFechaHasta As SySObjects.SySMaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskFechaDesde As SySObjects.SySMaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkFecha As SySObjects.SySCheckBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents rbtResumenMovimiento As SySObjects.SySRadioButton
    Friend WithEvents chkSaldoCero As SySObjects.SySCheckBox
    Friend WithEvents chkDetalles As SySObjects.SySCheckBox
    Friend WithEvents tabGrupo As System.Windows.Forms.TabPage
    Friend WithEvents cboGrupo As SySObjects.SySComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboSubgrupo As SySObjects.SySComboBox
    Friend WithEvents chkGrupo As SySObjects.SySCheckBox
End Class
