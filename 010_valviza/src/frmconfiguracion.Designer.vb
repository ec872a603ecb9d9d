<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmconfiguracion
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
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.txthorario = New SySObjects.SySTextBox()
        Me.txtCodigoContable = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoContable = New System.Windows.Forms.Button()
        Me.txtNombreCuentaContable = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoContablei = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoContablei = New System.Windows.Forms.Button()
        Me.txtNombreCuentaContablei = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtvalor = New SySObjects.SySTextBox()
        Me.txtObservacion = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtvalorhora = New SySObjects.SySTextBox()
        Me.txtCodigoContableniif = New SySObjects.SySTextBox()
        Me.btnSeleccionarCodigoContableniif = New System.Windows.Forms.Button()
        Me.txtNombreCuentaContableniif = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNombreCuentaContableiniif = New System.Windows.Forms.TextBox()
        Me.btnSeleccionarCodigoContableiniif = New System.Windows.Forms.Button()
        Me.txtCodigoContableiniif = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(1, 11)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(104, 13)
        Me._Label1_1.TabIndex = 0
        Me._Label1_1.Text = "&Horario de Atencion:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(281, 239)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseCompatibleTextRendering = True
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(175, 239)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txthorario
        '
        Me.txthorario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txthorario.Location = New System.Drawing.Point(99, 8)
        Me.txthorario.MaxLength = 50
        Me.txthorario.Name = "txthorario"
        Me.txthorario.Size = New System.Drawing.Size(403, 20)
        Me.txthorario.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txthorario.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txthorario.SyS.FormatText = Nothing
        Me.txthorario.SyS.MaxValue = 0R
        Me.txthorario.SyS.MinValue = 0R
        Me.txthorario.TabIndex = 1
        '
        'txtCodigoContable
        '
        Me.txtCodigoContable.BackColor = System.Drawing.Color.White
        Me.txtCodigoContable.Location = New System.Drawing.Point(99, 35)
        Me.txtCodigoContable.MaxLength = 20
        Me.txtCodigoContable.Name = "txtCodigoContable"
        Me.txtCodigoContable.Size = New System.Drawing.Size(117, 20)
        Me.txtCodigoContable.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoContable.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoContable.SyS.FormatText = Nothing
        Me.txtCodigoContable.SyS.MaxValue = 0R
        Me.txtCodigoContable.SyS.MinValue = 0R
        Me.txtCodigoContable.TabIndex = 3
        '
        'btnSeleccionarCodigoContable
        '
        Me.btnSeleccionarCodigoContable.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoContable.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoContable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoContable.Location = New System.Drawing.Point(220, 34)
        Me.btnSeleccionarCodigoContable.Name = "btnSeleccionarCodigoContable"
        Me.btnSeleccionarCodigoContable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoContable.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoContable.TabIndex = 4
        Me.btnSeleccionarCodigoContable.Text = "..."
        Me.btnSeleccionarCodigoContable.UseVisualStyleBackColor = False
        '
        'txtNombreCuentaContable
        '
        Me.txtNombreCuentaContable.AcceptsReturn = True
        Me.txtNombreCuentaContable.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreCuentaContable.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombreCuentaContable.Enabled = False
        Me.txtNombreCuentaContable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNombreCuentaContable.Location = New System.Drawing.Point(254, 38)
        Me.txtNombreCuentaContable.Name = "txtNombreCuentaContable"
        Me.txtNombreCuentaContable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombreCuentaContable.Size = New System.Drawing.Size(248, 20)
        Me.txtNombreCuentaContable.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(2, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(78, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Cuenta Debito:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(1, 204)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(88, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Mensaje de tiket:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(2, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Cuenta credito:"
        '
        'txtCodigoContablei
        '
        Me.txtCodigoContablei.BackColor = System.Drawing.Color.White
        Me.txtCodigoContablei.Location = New System.Drawing.Point(99, 98)
        Me.txtCodigoContablei.MaxLength = 20
        Me.txtCodigoContablei.Name = "txtCodigoContablei"
        Me.txtCodigoContablei.Size = New System.Drawing.Size(117, 20)
        Me.txtCodigoContablei.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoContablei.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoContablei.SyS.FormatText = Nothing
        Me.txtCodigoContablei.SyS.MaxValue = 0R
        Me.txtCodigoContablei.SyS.MinValue = 0R
        Me.txtCodigoContablei.TabIndex = 30
        '
        'btnSeleccionarCodigoContablei
        '
        Me.btnSeleccionarCodigoContablei.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoContablei.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoContablei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoContablei.Location = New System.Drawing.Point(220, 98)
        Me.btnSeleccionarCodigoContablei.Name = "btnSeleccionarCodigoContablei"
        Me.btnSeleccionarCodigoContablei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoContablei.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoContablei.TabIndex = 31
        Me.btnSeleccionarCodigoContablei.Text = "..."
        Me.btnSeleccionarCodigoContablei.UseVisualStyleBackColor = False
        '
        'txtNombreCuentaContablei
        '
        Me.txtNombreCuentaContablei.AcceptsReturn = True
        Me.txtNombreCuentaContablei.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreCuentaContablei.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombreCuentaContablei.Enabled = False
        Me.txtNombreCuentaContablei.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNombreCuentaContablei.Location = New System.Drawing.Point(254, 101)
        Me.txtNombreCuentaContablei.Name = "txtNombreCuentaContablei"
        Me.txtNombreCuentaContablei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombreCuentaContablei.Size = New System.Drawing.Size(248, 20)
        Me.txtNombreCuentaContablei.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(2, 159)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Valor Hora:"
        '
        'txtvalor
        '
        Me.txtvalor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtvalor.Location = New System.Drawing.Point(99, 156)
        Me.txtvalor.MaxLength = 50
        Me.txtvalor.Name = "txtvalor"
        Me.txtvalor.Size = New System.Drawing.Size(116, 20)
        Me.txtvalor.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NoNegativos
        Me.txtvalor.SyS.FormatText = Nothing
        Me.txtvalor.SyS.MaxValue = 10000.0R
        Me.txtvalor.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtvalor.TabIndex = 34
        '
        'txtObservacion
        '
        Me.txtObservacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObservacion.Location = New System.Drawing.Point(99, 182)
        Me.txtObservacion.MaxLength = 300
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacion.Size = New System.Drawing.Size(403, 50)
        Me.txtObservacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtObservacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtObservacion.SyS.FormatText = Nothing
        Me.txtObservacion.SyS.MaxValue = 0R
        Me.txtObservacion.SyS.MinValue = 0R
        Me.txtObservacion.TabIndex = 35
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(235, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(106, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Valor Hora Adicional:"
        '
        'txtvalorhora
        '
        Me.txtvalorhora.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtvalorhora.Location = New System.Drawing.Point(347, 157)
        Me.txtvalorhora.MaxLength = 50
        Me.txtvalorhora.Name = "txtvalorhora"
        Me.txtvalorhora.Size = New System.Drawing.Size(116, 20)
        Me.txtvalorhora.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalorhora.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalorhora.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NoNegativos
        Me.txtvalorhora.SyS.FormatText = Nothing
        Me.txtvalorhora.SyS.MaxValue = 10000.0R
        Me.txtvalorhora.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtvalorhora.TabIndex = 37
        '
        'txtCodigoContableniif
        '
        Me.txtCodigoContableniif.BackColor = System.Drawing.Color.White
        Me.txtCodigoContableniif.Location = New System.Drawing.Point(99, 67)
        Me.txtCodigoContableniif.MaxLength = 20
        Me.txtCodigoContableniif.Name = "txtCodigoContableniif"
        Me.txtCodigoContableniif.Size = New System.Drawing.Size(117, 20)
        Me.txtCodigoContableniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoContableniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoContableniif.SyS.FormatText = Nothing
        Me.txtCodigoContableniif.SyS.MaxValue = 0R
        Me.txtCodigoContableniif.SyS.MinValue = 0R
        Me.txtCodigoContableniif.TabIndex = 39
        '
        'btnSeleccionarCodigoContableniif
        '
        Me.btnSeleccionarCodigoContableniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoContableniif.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoContableniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoContableniif.Location = New System.Drawing.Point(220, 66)
        Me.btnSeleccionarCodigoContableniif.Name = "btnSeleccionarCodigoContableniif"
        Me.btnSeleccionarCodigoContableniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoContableniif.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoContableniif.TabIndex = 40
        Me.btnSeleccionarCodigoContableniif.Text = "..."
        Me.btnSeleccionarCodigoContableniif.UseVisualStyleBackColor = False
        '
        'txtNombreCuentaContableniif
        '
        Me.txtNombreCuentaContableniif.AcceptsReturn = True
        Me.txtNombreCuentaContableniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreCuentaContableniif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombreCuentaContableniif.Enabled = False
        Me.txtNombreCuentaContableniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNombreCuentaContableniif.Location = New System.Drawing.Point(254, 70)
        Me.txtNombreCuentaContableniif.Name = "txtNombreCuentaContableniif"
        Me.txtNombreCuentaContableniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombreCuentaContableniif.Size = New System.Drawing.Size(248, 20)
        Me.txtNombreCuentaContableniif.TabIndex = 41
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(2, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Cuenta Debito NIIF:"
        '
        'txtNombreCuentaContableiniif
        '
        Me.txtNombreCuentaContableiniif.AcceptsReturn = True
        Me.txtNombreCuentaContableiniif.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreCuentaContableiniif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombreCuentaContableiniif.Enabled = False
        Me.txtNombreCuentaContableiniif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNombreCuentaContableiniif.Location = New System.Drawing.Point(255, 132)
        Me.txtNombreCuentaContableiniif.Name = "txtNombreCuentaContableiniif"
        Me.txtNombreCuentaContableiniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombreCuentaContableiniif.Size = New System.Drawing.Size(248, 20)
        Me.txtNombreCuentaContableiniif.TabIndex = 45
        '
        'btnSeleccionarCodigoContableiniif
        '
        Me.btnSeleccionarCodigoContableiniif.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarCodigoContableiniif.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSeleccionarCodigoContableiniif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarCodigoContableiniif.Location = New System.Drawing.Point(221, 129)
        Me.btnSeleccionarCodigoContableiniif.Name = "btnSeleccionarCodigoContableiniif"
        Me.btnSeleccionarCodigoContableiniif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSeleccionarCodigoContableiniif.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarCodigoContableiniif.TabIndex = 44
        Me.btnSeleccionarCodigoContableiniif.Text = "..."
        Me.btnSeleccionarCodigoContableiniif.UseVisualStyleBackColor = False
        '
        'txtCodigoContableiniif
        '
        Me.txtCodigoContableiniif.BackColor = System.Drawing.Color.White
        Me.txtCodigoContableiniif.Location = New System.Drawing.Point(100, 129)
        Me.txtCodigoContableiniif.MaxLength = 20
        Me.txtCodigoContableiniif.Name = "txtCodigoContableiniif"
        Me.txtCodigoContableiniif.Size = New System.Drawing.Size(117, 20)
        Me.txtCodigoContableiniif.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoContableiniif.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoContableiniif.SyS.FormatText = Nothing
        Me.txtCodigoContableiniif.SyS.MaxValue = 0R
        Me.txtCodigoContableiniif.SyS.MinValue = 0R
        Me.txtCodigoContableiniif.TabIndex = 43
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(3, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Cuenta credito NIIF:"
        '
        'frmconfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(530, 271)
        Me.Controls.Add(Me.txtNombreCuentaContableiniif)
        Me.Controls.Add(Me.btnSeleccionarCodigoContableiniif)
        Me.Controls.Add(Me.txtCodigoContableiniif)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCodigoContableniif)
        Me.Controls.Add(Me.btnSeleccionarCodigoContableniif)
        Me.Controls.Add(Me.txtNombreCuentaContableniif)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtvalorhora)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtObservacion)
        Me.Controls.Add(Me.txtvalor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNombreCuentaContablei)
        Me.Controls.Add(Me.btnSeleccionarCodigoContablei)
        Me.Controls.Add(Me.txtCodigoContablei)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtCodigoContable)
        Me.Controls.Add(Me.btnSeleccionarCodigoContable)
        Me.Controls.Add(Me.txtNombreCuentaContable)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txthorario)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me._Label1_1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmconfiguracion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuracion Paequeadero"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txthorario As SySObjects.SySTextBox
    Friend WithEvents txtCodigoContable As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoContable As System.Windows.Forms.Button
    Public WithEvents txtNombreCuentaContable As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoContablei As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoContablei As System.Windows.Forms.Button
    Public WithEvents txtNombreCuentaContablei As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtvalor As SySObjects.SySTextBox
    Friend WithEvents txtObservacion As SySObjects.SySTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtvalorhora As SySObjects.SySTextBox
    Friend WithEvents txtCodigoContableniif As SySObjects.SySTextBox
    Public WithEvents btnSeleccionarCodigoContableniif As System.Windows.Forms.Button
    Public WithEvents txtNombreCuentaContableniif As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtNombreCuentaContableiniif As System.Windows.Forms.TextBox
    Public WithEvents btnSeleccionarCodigoContableiniif As System.Windows.Forms.Button
    Friend WithEvents txtCodigoContableiniif As SySObjects.SySTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
End Class
