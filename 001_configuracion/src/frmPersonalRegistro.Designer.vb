<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonalRegistro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersonalRegistro))
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.cboCargo = New System.Windows.Forms.ComboBox()
        Me.cboCentro = New System.Windows.Forms.ComboBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.rbtFemenino = New System.Windows.Forms.RadioButton()
        Me.rbtMasculino = New System.Windows.Forms.RadioButton()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me.txtPersonal = New SySObjects.SySTextBox()
        Me.txtDireccion = New SySObjects.SySTextBox()
        Me.txtTelefono = New SySObjects.SySTextBox()
        Me.txtEmail = New SySObjects.SySTextBox()
        Me.cboEstado = New System.Windows.Forms.ComboBox()
        Me.mskFechaNacimiento = New System.Windows.Forms.MaskedTextBox()
        Me.mskFechaIngreso = New System.Windows.Forms.MaskedTextBox()
        Me._lblLabels_1 = New System.Windows.Forms.Label()
        Me._lblLabels_11 = New System.Windows.Forms.Label()
        Me._lblLabels_4 = New System.Windows.Forms.Label()
        Me._lblLabels_0 = New System.Windows.Forms.Label()
        Me._lblLabels_2 = New System.Windows.Forms.Label()
        Me._lblLabels_6 = New System.Windows.Forms.Label()
        Me._lblLabels_7 = New System.Windows.Forms.Label()
        Me._lblLabels_10 = New System.Windows.Forms.Label()
        Me._lblLabels_8 = New System.Windows.Forms.Label()
        Me._lblLabels_9 = New System.Windows.Forms.Label()
        Me.txtTipo = New SySObjects.SySTextBox()
        Me.Frame1.SuspendLayout
        Me.SuspendLayout
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(282, 296)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 22
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseCompatibleTextRendering = true
        Me.btnCancelar.UseVisualStyleBackColor = true
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(179, 296)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 21
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = true
        Me.btnAceptar.UseVisualStyleBackColor = true
        '
        'cboCargo
        '
        Me.cboCargo.BackColor = System.Drawing.SystemColors.Window
        Me.cboCargo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCargo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCargo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCargo.Location = New System.Drawing.Point(100, 204)
        Me.cboCargo.Name = "cboCargo"
        Me.cboCargo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCargo.Size = New System.Drawing.Size(441, 21)
        Me.cboCargo.TabIndex = 16
        '
        'cboCentro
        '
        Me.cboCentro.BackColor = System.Drawing.SystemColors.Window
        Me.cboCentro.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCentro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCentro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCentro.Location = New System.Drawing.Point(100, 232)
        Me.cboCentro.Name = "cboCentro"
        Me.cboCentro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCentro.Size = New System.Drawing.Size(441, 21)
        Me.cboCentro.TabIndex = 18
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.rbtFemenino)
        Me.Frame1.Controls.Add(Me.rbtMasculino)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(172, 148)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(217, 45)
        Me.Frame1.TabIndex = 12
        Me.Frame1.TabStop = false
        Me.Frame1.Text = " Sexo "
        '
        'rbtFemenino
        '
        Me.rbtFemenino.BackColor = System.Drawing.SystemColors.Control
        Me.rbtFemenino.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtFemenino.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtFemenino.Location = New System.Drawing.Point(134, 14)
        Me.rbtFemenino.Name = "rbtFemenino"
        Me.rbtFemenino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtFemenino.Size = New System.Drawing.Size(77, 25)
        Me.rbtFemenino.TabIndex = 1
        Me.rbtFemenino.TabStop = true
        Me.rbtFemenino.Text = "&Femenino"
        Me.rbtFemenino.UseVisualStyleBackColor = false
        '
        'rbtMasculino
        '
        Me.rbtMasculino.BackColor = System.Drawing.SystemColors.Control
        Me.rbtMasculino.Checked = true
        Me.rbtMasculino.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtMasculino.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtMasculino.Location = New System.Drawing.Point(42, 14)
        Me.rbtMasculino.Name = "rbtMasculino"
        Me.rbtMasculino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbtMasculino.Size = New System.Drawing.Size(77, 25)
        Me.rbtMasculino.TabIndex = 0
        Me.rbtMasculino.TabStop = true
        Me.rbtMasculino.Text = "&Masculino"
        Me.rbtMasculino.UseVisualStyleBackColor = false
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.AcceptsReturn = true
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtIdentificacion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIdentificacion.Enabled = false
        Me.txtIdentificacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdentificacion.HideSelection = false
        Me.txtIdentificacion.Location = New System.Drawing.Point(84, 9)
        Me.txtIdentificacion.MaxLength = 15
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdentificacion.Size = New System.Drawing.Size(458, 20)
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0R
        Me.txtIdentificacion.SyS.MinValue = 0R
        Me.txtIdentificacion.TabIndex = 1
        '
        'txtPersonal
        '
        Me.txtPersonal.AcceptsReturn = true
        Me.txtPersonal.BackColor = System.Drawing.SystemColors.Control
        Me.txtPersonal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPersonal.Enabled = false
        Me.txtPersonal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPersonal.Location = New System.Drawing.Point(84, 37)
        Me.txtPersonal.MaxLength = 60
        Me.txtPersonal.Name = "txtPersonal"
        Me.txtPersonal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPersonal.Size = New System.Drawing.Size(458, 20)
        Me.txtPersonal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPersonal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPersonal.SyS.FormatText = Nothing
        Me.txtPersonal.SyS.MaxValue = 0R
        Me.txtPersonal.SyS.MinValue = 0R
        Me.txtPersonal.TabIndex = 3
        '
        'txtDireccion
        '
        Me.txtDireccion.AcceptsReturn = true
        Me.txtDireccion.BackColor = System.Drawing.SystemColors.Control
        Me.txtDireccion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDireccion.Enabled = false
        Me.txtDireccion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDireccion.Location = New System.Drawing.Point(8, 88)
        Me.txtDireccion.MaxLength = 40
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDireccion.Size = New System.Drawing.Size(261, 20)
        Me.txtDireccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDireccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDireccion.SyS.FormatText = Nothing
        Me.txtDireccion.SyS.MaxValue = 0R
        Me.txtDireccion.SyS.MinValue = 0R
        Me.txtDireccion.TabIndex = 5
        '
        'txtTelefono
        '
        Me.txtTelefono.AcceptsReturn = true
        Me.txtTelefono.BackColor = System.Drawing.SystemColors.Control
        Me.txtTelefono.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTelefono.Enabled = false
        Me.txtTelefono.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTelefono.Location = New System.Drawing.Point(280, 88)
        Me.txtTelefono.MaxLength = 15
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTelefono.Size = New System.Drawing.Size(261, 20)
        Me.txtTelefono.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTelefono.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTelefono.SyS.FormatText = Nothing
        Me.txtTelefono.SyS.MaxValue = 0R
        Me.txtTelefono.SyS.MinValue = 0R
        Me.txtTelefono.TabIndex = 7
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = true
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Control
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Enabled = false
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(100, 117)
        Me.txtEmail.MaxLength = 30
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(440, 20)
        Me.txtEmail.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtEmail.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtEmail.SyS.FormatText = Nothing
        Me.txtEmail.SyS.MaxValue = 0R
        Me.txtEmail.SyS.MinValue = 0R
        Me.txtEmail.TabIndex = 9
        '
        'cboEstado
        '
        Me.cboEstado.BackColor = System.Drawing.SystemColors.Window
        Me.cboEstado.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEstado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEstado.Items.AddRange(New Object() {"1. Activo", "2. Retirado", "3. Momentáneamente retirado", "4. Otro"})
        Me.cboEstado.Location = New System.Drawing.Point(100, 260)
        Me.cboEstado.Name = "cboEstado"
        Me.cboEstado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEstado.Size = New System.Drawing.Size(441, 21)
        Me.cboEstado.TabIndex = 20
        '
        'mskFechaNacimiento
        '
        Me.mskFechaNacimiento.AllowPromptAsInput = false
        Me.mskFechaNacimiento.Location = New System.Drawing.Point(8, 168)
        Me.mskFechaNacimiento.Mask = "##/##/####"
        Me.mskFechaNacimiento.Name = "mskFechaNacimiento"
        Me.mskFechaNacimiento.Size = New System.Drawing.Size(129, 20)
        Me.mskFechaNacimiento.TabIndex = 11
        '
        'mskFechaIngreso
        '
        Me.mskFechaIngreso.AllowPromptAsInput = false
        Me.mskFechaIngreso.Location = New System.Drawing.Point(412, 168)
        Me.mskFechaIngreso.Mask = "##/##/####"
        Me.mskFechaIngreso.Name = "mskFechaIngreso"
        Me.mskFechaIngreso.Size = New System.Drawing.Size(129, 20)
        Me.mskFechaIngreso.TabIndex = 14
        '
        '_lblLabels_1
        '
        Me._lblLabels_1.AutoSize = true
        Me._lblLabels_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_1.Location = New System.Drawing.Point(412, 148)
        Me._lblLabels_1.Name = "_lblLabels_1"
        Me._lblLabels_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_1.Size = New System.Drawing.Size(77, 13)
        Me._lblLabels_1.TabIndex = 13
        Me._lblLabels_1.Text = "Fecha ingreso:"
        '
        '_lblLabels_11
        '
        Me._lblLabels_11.AutoSize = true
        Me._lblLabels_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_11.Location = New System.Drawing.Point(8, 236)
        Me._lblLabels_11.Name = "_lblLabels_11"
        Me._lblLabels_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_11.Size = New System.Drawing.Size(70, 13)
        Me._lblLabels_11.TabIndex = 17
        Me._lblLabels_11.Text = "Centro costo:"
        '
        '_lblLabels_4
        '
        Me._lblLabels_4.AutoSize = true
        Me._lblLabels_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_4.Location = New System.Drawing.Point(8, 208)
        Me._lblLabels_4.Name = "_lblLabels_4"
        Me._lblLabels_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_4.Size = New System.Drawing.Size(38, 13)
        Me._lblLabels_4.TabIndex = 15
        Me._lblLabels_4.Text = "Cargo:"
        '
        '_lblLabels_0
        '
        Me._lblLabels_0.AutoSize = true
        Me._lblLabels_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_0.Location = New System.Drawing.Point(8, 13)
        Me._lblLabels_0.Name = "_lblLabels_0"
        Me._lblLabels_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_0.Size = New System.Drawing.Size(73, 13)
        Me._lblLabels_0.TabIndex = 0
        Me._lblLabels_0.Text = "Identificación:"
        '
        '_lblLabels_2
        '
        Me._lblLabels_2.AutoSize = true
        Me._lblLabels_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_2.Location = New System.Drawing.Point(8, 41)
        Me._lblLabels_2.Name = "_lblLabels_2"
        Me._lblLabels_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_2.Size = New System.Drawing.Size(52, 13)
        Me._lblLabels_2.TabIndex = 2
        Me._lblLabels_2.Text = "Nombres:"
        '
        '_lblLabels_6
        '
        Me._lblLabels_6.AutoSize = true
        Me._lblLabels_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_6.Location = New System.Drawing.Point(8, 148)
        Me._lblLabels_6.Name = "_lblLabels_6"
        Me._lblLabels_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_6.Size = New System.Drawing.Size(94, 13)
        Me._lblLabels_6.TabIndex = 10
        Me._lblLabels_6.Text = "Fecha nacimiento:"
        '
        '_lblLabels_7
        '
        Me._lblLabels_7.AutoSize = true
        Me._lblLabels_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_7.Location = New System.Drawing.Point(8, 68)
        Me._lblLabels_7.Name = "_lblLabels_7"
        Me._lblLabels_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_7.Size = New System.Drawing.Size(52, 13)
        Me._lblLabels_7.TabIndex = 4
        Me._lblLabels_7.Text = "Dirección"
        '
        '_lblLabels_10
        '
        Me._lblLabels_10.AutoSize = true
        Me._lblLabels_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_10.Location = New System.Drawing.Point(8, 264)
        Me._lblLabels_10.Name = "_lblLabels_10"
        Me._lblLabels_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_10.Size = New System.Drawing.Size(75, 13)
        Me._lblLabels_10.TabIndex = 19
        Me._lblLabels_10.Text = "Estado actual:"
        '
        '_lblLabels_8
        '
        Me._lblLabels_8.AutoSize = true
        Me._lblLabels_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_8.Location = New System.Drawing.Point(280, 68)
        Me._lblLabels_8.Name = "_lblLabels_8"
        Me._lblLabels_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_8.Size = New System.Drawing.Size(54, 13)
        Me._lblLabels_8.TabIndex = 6
        Me._lblLabels_8.Text = "Teléfonos"
        '
        '_lblLabels_9
        '
        Me._lblLabels_9.AutoSize = true
        Me._lblLabels_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_9.Location = New System.Drawing.Point(8, 121)
        Me._lblLabels_9.Name = "_lblLabels_9"
        Me._lblLabels_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_9.Size = New System.Drawing.Size(70, 13)
        Me._lblLabels_9.TabIndex = 8
        Me._lblLabels_9.Text = "Correo elect.:"
        '
        'txtTipo
        '
        Me.txtTipo.AcceptsReturn = true
        Me.txtTipo.BackColor = System.Drawing.SystemColors.Control
        Me.txtTipo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTipo.Enabled = false
        Me.txtTipo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTipo.Location = New System.Drawing.Point(400, 296)
        Me.txtTipo.MaxLength = 40
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTipo.Size = New System.Drawing.Size(89, 20)
        Me.txtTipo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTipo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTipo.SyS.FormatText = Nothing
        Me.txtTipo.SyS.MaxValue = 0R
        Me.txtTipo.SyS.MinValue = 0R
        Me.txtTipo.TabIndex = 23
        Me.txtTipo.Visible = false
        '
        'frmPersonalRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(550, 339)
        Me.Controls.Add(Me.txtTipo)
        Me.Controls.Add(Me.cboCargo)
        Me.Controls.Add(Me.cboCentro)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.txtIdentificacion)
        Me.Controls.Add(Me.txtPersonal)
        Me.Controls.Add(Me.txtDireccion)
        Me.Controls.Add(Me.txtTelefono)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.cboEstado)
        Me.Controls.Add(Me.mskFechaNacimiento)
        Me.Controls.Add(Me.mskFechaIngreso)
        Me.Controls.Add(Me._lblLabels_1)
        Me.Controls.Add(Me._lblLabels_11)
        Me.Controls.Add(Me._lblLabels_4)
        Me.Controls.Add(Me._lblLabels_0)
        Me.Controls.Add(Me._lblLabels_2)
        Me.Controls.Add(Me._lblLabels_6)
        Me.Controls.Add(Me._lblLabels_7)
        Me.Controls.Add(Me._lblLabels_10)
        Me.Controls.Add(Me._lblLabels_8)
        Me.Controls.Add(Me._lblLabels_9)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmPersonalRegistro"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de personal"
        Me.Frame1.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Public WithEvents cboCargo As System.Windows.Forms.ComboBox
    Public WithEvents cboCentro As System.Windows.Forms.ComboBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents rbtFemenino As System.Windows.Forms.RadioButton
    Public WithEvents rbtMasculino As System.Windows.Forms.RadioButton
    Public WithEvents txtIdentificacion As SySObjects.SySTextBox
    Public WithEvents txtPersonal As SySObjects.SySTextBox
    Public WithEvents txtDireccion As SySObjects.SySTextBox
    Public WithEvents txtTelefono As SySObjects.SySTextBox
    Public WithEvents txtEmail As SySObjects.SySTextBox
    Public WithEvents cboEstado As System.Windows.Forms.ComboBox
    Public WithEvents mskFechaNacimiento As System.Windows.Forms.MaskedTextBox
    Public WithEvents mskFechaIngreso As System.Windows.Forms.MaskedTextBox
    Public WithEvents _lblLabels_1 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_11 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_4 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_0 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_2 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_6 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_7 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_10 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_8 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_9 As System.Windows.Forms.Label
    Public WithEvents txtTipo As SySObjects.SySTextBox
End Class
