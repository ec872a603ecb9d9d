<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNueCuentaPresupuesto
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
        Me.txtCla = New SySObjects.SySTextBox()
        Me.txtNom_0 = New SySObjects.SySTextBox()
        Me.txtNom_1 = New SySObjects.SySTextBox()
        Me.txtGru = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkMovimiento = New SySObjects.SySCheckBox()
        Me.txtCodigoPresupuesto = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNom_7 = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAux2 = New SySObjects.SySTextBox()
        Me.txtNom_6 = New SySObjects.SySTextBox()
        Me.txtAux3 = New SySObjects.SySTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNom_5 = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAux = New SySObjects.SySTextBox()
        Me.txtNom_4 = New SySObjects.SySTextBox()
        Me.txtAux1 = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNom_3 = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCue = New SySObjects.SySTextBox()
        Me.txtNom_2 = New SySObjects.SySTextBox()
        Me.txtSub = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.MainMenu1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(577, 24)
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
        Me.btnCancelar.Location = New System.Drawing.Point(292, 264)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(196, 264)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Clase:"
        '
        'txtCla
        '
        Me.txtCla.Location = New System.Drawing.Point(72, 33)
        Me.txtCla.MaxLength = 1
        Me.txtCla.Name = "txtCla"
        Me.txtCla.Size = New System.Drawing.Size(22, 20)
        Me.txtCla.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCla.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCla.SyS.FormatText = Nothing
        Me.txtCla.SyS.MaxValue = 0R
        Me.txtCla.SyS.MinValue = 0R
        Me.txtCla.TabIndex = 1
        '
        'txtNom_0
        '
        Me.txtNom_0.Location = New System.Drawing.Point(100, 33)
        Me.txtNom_0.MaxLength = 255
        Me.txtNom_0.Name = "txtNom_0"
        Me.txtNom_0.Size = New System.Drawing.Size(424, 20)
        Me.txtNom_0.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNom_0.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNom_0.SyS.FormatText = Nothing
        Me.txtNom_0.SyS.MaxValue = 0R
        Me.txtNom_0.SyS.MinValue = 0R
        Me.txtNom_0.TabIndex = 2
        '
        'txtNom_1
        '
        Me.txtNom_1.Location = New System.Drawing.Point(100, 58)
        Me.txtNom_1.MaxLength = 255
        Me.txtNom_1.Name = "txtNom_1"
        Me.txtNom_1.Size = New System.Drawing.Size(424, 20)
        Me.txtNom_1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNom_1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNom_1.SyS.FormatText = Nothing
        Me.txtNom_1.SyS.MaxValue = 0R
        Me.txtNom_1.SyS.MinValue = 0R
        Me.txtNom_1.TabIndex = 5
        '
        'txtGru
        '
        Me.txtGru.Location = New System.Drawing.Point(72, 58)
        Me.txtGru.MaxLength = 1
        Me.txtGru.Name = "txtGru"
        Me.txtGru.Size = New System.Drawing.Size(22, 20)
        Me.txtGru.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtGru.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtGru.SyS.FormatText = Nothing
        Me.txtGru.SyS.MaxValue = 0R
        Me.txtGru.SyS.MinValue = 0R
        Me.txtGru.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Grupo:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkMovimiento)
        Me.GroupBox3.Controls.Add(Me.txtCodigoPresupuesto)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtNom_7)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtAux2)
        Me.GroupBox3.Controls.Add(Me.txtNom_6)
        Me.GroupBox3.Controls.Add(Me.txtAux3)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtNom_5)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtAux)
        Me.GroupBox3.Controls.Add(Me.txtNom_4)
        Me.GroupBox3.Controls.Add(Me.txtAux1)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtNom_3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtCue)
        Me.GroupBox3.Controls.Add(Me.txtNom_2)
        Me.GroupBox3.Controls.Add(Me.txtSub)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txtNom_1)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtCla)
        Me.GroupBox3.Controls.Add(Me.txtNom_0)
        Me.GroupBox3.Controls.Add(Me.txtGru)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(18, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(538, 256)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'chkMovimiento
        '
        Me.chkMovimiento.AutoSize = True
        Me.chkMovimiento.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMovimiento.Location = New System.Drawing.Point(8, 232)
        Me.chkMovimiento.Name = "chkMovimiento"
        Me.chkMovimiento.Size = New System.Drawing.Size(185, 17)
        Me.chkMovimiento.TabIndex = 26
        Me.chkMovimiento.Text = "¿Asignar movimiento a la cuenta?"
        Me.chkMovimiento.UseVisualStyleBackColor = True
        '
        'txtCodigoPresupuesto
        '
        Me.txtCodigoPresupuesto.Location = New System.Drawing.Point(115, 252)
        Me.txtCodigoPresupuesto.MaxLength = 16
        Me.txtCodigoPresupuesto.Name = "txtCodigoPresupuesto"
        Me.txtCodigoPresupuesto.Size = New System.Drawing.Size(409, 20)
        Me.txtCodigoPresupuesto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoPresupuesto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoPresupuesto.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.OnlyEntireNumber
        Me.txtCodigoPresupuesto.SyS.FormatText = Nothing
        Me.txtCodigoPresupuesto.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtCodigoPresupuesto.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtCodigoPresupuesto.TabIndex = 25
        Me.txtCodigoPresupuesto.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 255)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Código presupuesto:"
        Me.Label9.Visible = False
        '
        'txtNom_7
        '
        Me.txtNom_7.Location = New System.Drawing.Point(100, 208)
        Me.txtNom_7.MaxLength = 255
        Me.txtNom_7.Name = "txtNom_7"
        Me.txtNom_7.Size = New System.Drawing.Size(424, 20)
        Me.txtNom_7.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNom_7.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNom_7.SyS.FormatText = Nothing
        Me.txtNom_7.SyS.MaxValue = 0R
        Me.txtNom_7.SyS.MinValue = 0R
        Me.txtNom_7.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Subaux_2:"
        '
        'txtAux2
        '
        Me.txtAux2.Location = New System.Drawing.Point(72, 183)
        Me.txtAux2.MaxLength = 2
        Me.txtAux2.Name = "txtAux2"
        Me.txtAux2.Size = New System.Drawing.Size(22, 20)
        Me.txtAux2.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAux2.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAux2.SyS.FormatText = Nothing
        Me.txtAux2.SyS.MaxValue = 0R
        Me.txtAux2.SyS.MinValue = 0R
        Me.txtAux2.TabIndex = 19
        '
        'txtNom_6
        '
        Me.txtNom_6.Location = New System.Drawing.Point(100, 183)
        Me.txtNom_6.MaxLength = 255
        Me.txtNom_6.Name = "txtNom_6"
        Me.txtNom_6.Size = New System.Drawing.Size(424, 20)
        Me.txtNom_6.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNom_6.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNom_6.SyS.FormatText = Nothing
        Me.txtNom_6.SyS.MaxValue = 0R
        Me.txtNom_6.SyS.MinValue = 0R
        Me.txtNom_6.TabIndex = 20
        '
        'txtAux3
        '
        Me.txtAux3.Location = New System.Drawing.Point(72, 208)
        Me.txtAux3.MaxLength = 2
        Me.txtAux3.Name = "txtAux3"
        Me.txtAux3.Size = New System.Drawing.Size(22, 20)
        Me.txtAux3.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAux3.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAux3.SyS.FormatText = Nothing
        Me.txtAux3.SyS.MaxValue = 0R
        Me.txtAux3.SyS.MinValue = 0R
        Me.txtAux3.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 211)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Subaux_3:"
        '
        'txtNom_5
        '
        Me.txtNom_5.Location = New System.Drawing.Point(100, 156)
        Me.txtNom_5.MaxLength = 255
        Me.txtNom_5.Name = "txtNom_5"
        Me.txtNom_5.Size = New System.Drawing.Size(424, 20)
        Me.txtNom_5.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNom_5.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNom_5.SyS.FormatText = Nothing
        Me.txtNom_5.SyS.MaxValue = 0R
        Me.txtNom_5.SyS.MinValue = 0R
        Me.txtNom_5.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Auxiliar:"
        '
        'txtAux
        '
        Me.txtAux.Location = New System.Drawing.Point(72, 131)
        Me.txtAux.MaxLength = 2
        Me.txtAux.Name = "txtAux"
        Me.txtAux.Size = New System.Drawing.Size(22, 20)
        Me.txtAux.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAux.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAux.SyS.FormatText = Nothing
        Me.txtAux.SyS.MaxValue = 0R
        Me.txtAux.SyS.MinValue = 0R
        Me.txtAux.TabIndex = 13
        '
        'txtNom_4
        '
        Me.txtNom_4.Location = New System.Drawing.Point(100, 131)
        Me.txtNom_4.MaxLength = 255
        Me.txtNom_4.Name = "txtNom_4"
        Me.txtNom_4.Size = New System.Drawing.Size(424, 20)
        Me.txtNom_4.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNom_4.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNom_4.SyS.FormatText = Nothing
        Me.txtNom_4.SyS.MaxValue = 0R
        Me.txtNom_4.SyS.MinValue = 0R
        Me.txtNom_4.TabIndex = 14
        '
        'txtAux1
        '
        Me.txtAux1.Location = New System.Drawing.Point(72, 156)
        Me.txtAux1.MaxLength = 2
        Me.txtAux1.Name = "txtAux1"
        Me.txtAux1.Size = New System.Drawing.Size(22, 20)
        Me.txtAux1.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAux1.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAux1.SyS.FormatText = Nothing
        Me.txtAux1.SyS.MaxValue = 0R
        Me.txtAux1.SyS.MinValue = 0R
        Me.txtAux1.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Subaux_1:"
        '
        'txtNom_3
        '
        Me.txtNom_3.Location = New System.Drawing.Point(100, 107)
        Me.txtNom_3.MaxLength = 255
        Me.txtNom_3.Name = "txtNom_3"
        Me.txtNom_3.Size = New System.Drawing.Size(424, 20)
        Me.txtNom_3.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNom_3.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNom_3.SyS.FormatText = Nothing
        Me.txtNom_3.SyS.MaxValue = 0R
        Me.txtNom_3.SyS.MinValue = 0R
        Me.txtNom_3.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Cuenta:"
        '
        'txtCue
        '
        Me.txtCue.Location = New System.Drawing.Point(72, 82)
        Me.txtCue.MaxLength = 2
        Me.txtCue.Name = "txtCue"
        Me.txtCue.Size = New System.Drawing.Size(22, 20)
        Me.txtCue.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCue.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCue.SyS.FormatText = Nothing
        Me.txtCue.SyS.MaxValue = 0R
        Me.txtCue.SyS.MinValue = 0R
        Me.txtCue.TabIndex = 7
        '
        'txtNom_2
        '
        Me.txtNom_2.Location = New System.Drawing.Point(100, 82)
        Me.txtNom_2.MaxLength = 255
        Me.txtNom_2.Name = "txtNom_2"
        Me.txtNom_2.Size = New System.Drawing.Size(424, 20)
        Me.txtNom_2.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNom_2.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNom_2.SyS.FormatText = Nothing
        Me.txtNom_2.SyS.MaxValue = 0R
        Me.txtNom_2.SyS.MinValue = 0R
        Me.txtNom_2.TabIndex = 8
        '
        'txtSub
        '
        Me.txtSub.Location = New System.Drawing.Point(72, 107)
        Me.txtSub.MaxLength = 2
        Me.txtSub.Name = "txtSub"
        Me.txtSub.Size = New System.Drawing.Size(22, 20)
        Me.txtSub.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSub.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSub.SyS.FormatText = Nothing
        Me.txtSub.SyS.MaxValue = 0R
        Me.txtSub.SyS.MinValue = 0R
        Me.txtSub.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Subcuenta:"
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb})
        Me.stb.Location = New System.Drawing.Point(0, 295)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(577, 22)
        Me.stb.TabIndex = 12
        Me.stb.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        Me.pgb.Visible = False
        '
        'frmNueCuentaPresupuesto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(577, 317)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.MainMenu1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNueCuentaPresupuesto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nueva Cuenta Presupuesto"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCla As SySObjects.SySTextBox
    Friend WithEvents txtNom_0 As SySObjects.SySTextBox
    Friend WithEvents txtNom_1 As SySObjects.SySTextBox
    Friend WithEvents txtGru As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNom_7 As SySObjects.SySTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAux2 As SySObjects.SySTextBox
    Friend WithEvents txtNom_6 As SySObjects.SySTextBox
    Friend WithEvents txtAux3 As SySObjects.SySTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNom_5 As SySObjects.SySTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAux As SySObjects.SySTextBox
    Friend WithEvents txtNom_4 As SySObjects.SySTextBox
    Friend WithEvents txtAux1 As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNom_3 As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCue As SySObjects.SySTextBox
    Friend WithEvents txtNom_2 As SySObjects.SySTextBox
    Friend WithEvents txtSub As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoPresupuesto As SySObjects.SySTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkMovimiento As SySObjects.SySCheckBox
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
End Class
