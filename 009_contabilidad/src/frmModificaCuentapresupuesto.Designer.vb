<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModificaCuentapresupuesto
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
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodTer = New SySObjects.SySTextBox()
        Me.txtTercero = New SySObjects.SySTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cboNat = New SySObjects.SySComboBox()
        Me.cboAuxT = New SySObjects.SySComboBox()
        Me.cboMov = New SySObjects.SySComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCodPre = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSaldo = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCre = New SySObjects.SySTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDeb = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodCue = New SySObjects.SySTextBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(748, 24)
        Me.MainMenu1.TabIndex = 11
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep2, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmImprimir, Me.tsmSep4, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmNuevo.Size = New System.Drawing.Size(170, 22)
        Me.tsmNuevo.Text = "&Nuevo"
        '
        'tsmSep2
        '
        Me.tsmSep2.Name = "tsmSep2"
        Me.tsmSep2.Size = New System.Drawing.Size(167, 6)
        '
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmModificar.Size = New System.Drawing.Size(170, 22)
        Me.tsmModificar.Text = "&Modificar"
        '
        'tsmEliminar
        '
        Me.tsmEliminar.Name = "tsmEliminar"
        Me.tsmEliminar.Size = New System.Drawing.Size(170, 22)
        Me.tsmEliminar.Text = "&Eliminar"
        '
        'tsmSep3
        '
        Me.tsmSep3.Name = "tsmSep3"
        Me.tsmSep3.Size = New System.Drawing.Size(167, 6)
        '
        'tsmImprimir
        '
        Me.tsmImprimir.Name = "tsmImprimir"
        Me.tsmImprimir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmImprimir.Size = New System.Drawing.Size(170, 22)
        Me.tsmImprimir.Text = "Im&primir"
        '
        'tsmSep4
        '
        Me.tsmSep4.Name = "tsmSep4"
        Me.tsmSep4.Size = New System.Drawing.Size(167, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(292, 254)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(196, 254)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cód. Tercero:"
        '
        'txtCodTer
        '
        Me.txtCodTer.Enabled = False
        Me.txtCodTer.Location = New System.Drawing.Point(92, 33)
        Me.txtCodTer.Name = "txtCodTer"
        Me.txtCodTer.Size = New System.Drawing.Size(172, 20)
        Me.txtCodTer.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodTer.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodTer.SyS.FormatText = Nothing
        Me.txtCodTer.SyS.MaxValue = 0.0R
        Me.txtCodTer.SyS.MinValue = 0.0R
        Me.txtCodTer.TabIndex = 1
        '
        'txtTercero
        '
        Me.txtTercero.Enabled = False
        Me.txtTercero.Location = New System.Drawing.Point(92, 60)
        Me.txtTercero.MaxLength = 255
        Me.txtTercero.Name = "txtTercero"
        Me.txtTercero.Size = New System.Drawing.Size(424, 20)
        Me.txtTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTercero.SyS.FormatText = Nothing
        Me.txtTercero.SyS.MaxValue = 0.0R
        Me.txtTercero.SyS.MinValue = 0.0R
        Me.txtTercero.TabIndex = 3
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboNat)
        Me.GroupBox3.Controls.Add(Me.cboAuxT)
        Me.GroupBox3.Controls.Add(Me.cboMov)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txtCodPre)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtSaldo)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtCre)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtDeb)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txtCodCue)
        Me.GroupBox3.Controls.Add(Me.txtNombre)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtCodTer)
        Me.GroupBox3.Controls.Add(Me.txtTercero)
        Me.GroupBox3.Location = New System.Drawing.Point(18, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(538, 244)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'cboNat
        '
        Me.cboNat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNat.FormattingEnabled = True
        Me.cboNat.Items.AddRange(New Object() {"C", "D"})
        Me.cboNat.Location = New System.Drawing.Point(456, 145)
        Me.cboNat.Name = "cboNat"
        Me.cboNat.Size = New System.Drawing.Size(60, 21)
        Me.cboNat.SyS.AllowNullValue = False
        Me.cboNat.SyS.AutoTab = True
        Me.cboNat.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboNat.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboNat.TabIndex = 23
        '
        'cboAuxT
        '
        Me.cboAuxT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAuxT.Enabled = False
        Me.cboAuxT.FormattingEnabled = True
        Me.cboAuxT.Items.AddRange(New Object() {"S", "N"})
        Me.cboAuxT.Location = New System.Drawing.Point(276, 145)
        Me.cboAuxT.Name = "cboAuxT"
        Me.cboAuxT.Size = New System.Drawing.Size(60, 21)
        Me.cboAuxT.SyS.AllowNullValue = False
        Me.cboAuxT.SyS.AutoTab = True
        Me.cboAuxT.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboAuxT.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboAuxT.TabIndex = 22
        '
        'cboMov
        '
        Me.cboMov.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMov.FormattingEnabled = True
        Me.cboMov.Items.AddRange(New Object() {"S", "N"})
        Me.cboMov.Location = New System.Drawing.Point(92, 145)
        Me.cboMov.Name = "cboMov"
        Me.cboMov.Size = New System.Drawing.Size(60, 21)
        Me.cboMov.SyS.AllowNullValue = False
        Me.cboMov.SyS.AutoTab = True
        Me.cboMov.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMov.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMov.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(273, 203)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Cód. Presup:"
        Me.Label10.Visible = False
        '
        'txtCodPre
        '
        Me.txtCodPre.Location = New System.Drawing.Point(344, 200)
        Me.txtCodPre.MaxLength = 16
        Me.txtCodPre.Name = "txtCodPre"
        Me.txtCodPre.Size = New System.Drawing.Size(172, 20)
        Me.txtCodPre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodPre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodPre.SyS.FormatText = Nothing
        Me.txtCodPre.SyS.MaxValue = 0.0R
        Me.txtCodPre.SyS.MinValue = 0.0R
        Me.txtCodPre.TabIndex = 21
        Me.txtCodPre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCodPre.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 203)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Saldo:"
        '
        'txtSaldo
        '
        Me.txtSaldo.Enabled = False
        Me.txtSaldo.Location = New System.Drawing.Point(92, 200)
        Me.txtSaldo.MaxLength = 25
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.Size = New System.Drawing.Size(172, 20)
        Me.txtSaldo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSaldo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSaldo.SyS.FormatText = Nothing
        Me.txtSaldo.SyS.MaxValue = 0.0R
        Me.txtSaldo.SyS.MinValue = 0.0R
        Me.txtSaldo.TabIndex = 19
        Me.txtSaldo.Text = "0"
        Me.txtSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(296, 176)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Crédito:"
        '
        'txtCre
        '
        Me.txtCre.Enabled = False
        Me.txtCre.Location = New System.Drawing.Point(344, 173)
        Me.txtCre.MaxLength = 25
        Me.txtCre.Name = "txtCre"
        Me.txtCre.Size = New System.Drawing.Size(172, 20)
        Me.txtCre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCre.SyS.FormatText = Nothing
        Me.txtCre.SyS.MaxValue = 0.0R
        Me.txtCre.SyS.MinValue = 0.0R
        Me.txtCre.TabIndex = 17
        Me.txtCre.Text = "0"
        Me.txtCre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 176)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Débito:"
        '
        'txtDeb
        '
        Me.txtDeb.Enabled = False
        Me.txtDeb.Location = New System.Drawing.Point(92, 173)
        Me.txtDeb.MaxLength = 25
        Me.txtDeb.Name = "txtDeb"
        Me.txtDeb.Size = New System.Drawing.Size(172, 20)
        Me.txtDeb.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDeb.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDeb.SyS.FormatText = Nothing
        Me.txtDeb.SyS.MaxValue = 0.0R
        Me.txtDeb.SyS.MinValue = 0.0R
        Me.txtDeb.TabIndex = 15
        Me.txtDeb.Text = "0"
        Me.txtDeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(391, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Naturaleza:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(189, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Auxiliar Tercero:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Movimiento:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Cuenta:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Código:"
        '
        'txtCodCue
        '
        Me.txtCodCue.Enabled = False
        Me.txtCodCue.Location = New System.Drawing.Point(92, 91)
        Me.txtCodCue.Name = "txtCodCue"
        Me.txtCodCue.Size = New System.Drawing.Size(172, 20)
        Me.txtCodCue.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodCue.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodCue.SyS.FormatText = Nothing
        Me.txtCodCue.SyS.MaxValue = 0.0R
        Me.txtCodCue.SyS.MinValue = 0.0R
        Me.txtCodCue.TabIndex = 5
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(92, 118)
        Me.txtNombre.MaxLength = 255
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(424, 20)
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0.0R
        Me.txtNombre.SyS.MinValue = 0.0R
        Me.txtNombre.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Tercero:"
        '
        'frmModificaCuentapresupuesto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(577, 287)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.MainMenu1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModificaCuentapresupuesto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica Cuenta Presupuesto"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As ToolStripMenuItem
    Friend WithEvents tsmNuevo As ToolStripMenuItem
    Public WithEvents tsmSep2 As ToolStripSeparator
    Public WithEvents tsmModificar As ToolStripMenuItem
    Public WithEvents tsmEliminar As ToolStripMenuItem
    Public WithEvents tsmSep3 As ToolStripSeparator
    Public WithEvents tsmSalir As ToolStripMenuItem
    Friend WithEvents tsmSep4 As ToolStripSeparator
    Friend WithEvents tsmImprimir As ToolStripMenuItem
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodTer As SySObjects.SySTextBox
    Friend WithEvents txtTercero As SySObjects.SySTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodCue As SySObjects.SySTextBox
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDeb As SySObjects.SySTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCre As SySObjects.SySTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCodPre As SySObjects.SySTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSaldo As SySObjects.SySTextBox
    Friend WithEvents cboMov As SySObjects.SySComboBox
    Friend WithEvents cboNat As SySObjects.SySComboBox
    Friend WithEvents cboAuxT As SySObjects.SySComboBox
End Class
