<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientesRegistro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientesRegistro))
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.txtDireccion = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTelefonos = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboCiudad = New SySObjects.SySComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboDepartamento = New SySObjects.SySComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtIde = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCliente = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me._Label2_12 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtCorreo = New SySObjects.SySTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRepresentanteLegal = New SySObjects.SySTextBox()
        Me.txtFax = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGuardar
        '
        Me.btnGuardar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(212, 268)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(98, 28)
        Me.btnGuardar.TabIndex = 15
        Me.btnGuardar.Text = "&Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(316, 268)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
        Me.btnCancelar.TabIndex = 16
        Me.btnCancelar.Text = "&Cancelar"
        '
        'txtDireccion
        '
        Me.txtDireccion.BackColor = System.Drawing.SystemColors.Window
        Me.txtDireccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDireccion.Location = New System.Drawing.Point(118, 123)
        Me.txtDireccion.MaxLength = 100
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(257, 20)
        Me.txtDireccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDireccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDireccion.SyS.FormatText = Nothing
        Me.txtDireccion.SyS.MaxValue = 0R
        Me.txtDireccion.SyS.MinValue = 0R
        Me.txtDireccion.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "&Dirección:"
        '
        'txtTelefonos
        '
        Me.txtTelefonos.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelefonos.Location = New System.Drawing.Point(118, 96)
        Me.txtTelefonos.MaxLength = 23
        Me.txtTelefonos.Name = "txtTelefonos"
        Me.txtTelefonos.Size = New System.Drawing.Size(187, 20)
        Me.txtTelefonos.SyS.AllowNullValue = True
        Me.txtTelefonos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTelefonos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTelefonos.SyS.FormatText = Nothing
        Me.txtTelefonos.SyS.MaxValue = 0R
        Me.txtTelefonos.SyS.MinValue = 0R
        Me.txtTelefonos.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "&Teléfono(s):"
        '
        'cboCiudad
        '
        Me.cboCiudad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCiudad.FormattingEnabled = True
        Me.cboCiudad.Location = New System.Drawing.Point(104, 56)
        Me.cboCiudad.Name = "cboCiudad"
        Me.cboCiudad.Size = New System.Drawing.Size(485, 21)
        Me.cboCiudad.SyS.AllowNullValue = False
        Me.cboCiudad.SyS.AutoTab = True
        Me.cboCiudad.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboCiudad.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboCiudad.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Ci&udad:"
        '
        'cboDepartamento
        '
        Me.cboDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartamento.FormattingEnabled = True
        Me.cboDepartamento.Location = New System.Drawing.Point(104, 28)
        Me.cboDepartamento.Name = "cboDepartamento"
        Me.cboDepartamento.Size = New System.Drawing.Size(485, 21)
        Me.cboDepartamento.SyS.AllowNullValue = False
        Me.cboDepartamento.SyS.AutoTab = True
        Me.cboDepartamento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboDepartamento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboDepartamento.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "D&epartamento:"
        '
        'txtIde
        '
        Me.txtIde.AcceptsReturn = True
        Me.txtIde.BackColor = System.Drawing.SystemColors.Control
        Me.txtIde.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIde.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtIde.Location = New System.Drawing.Point(40, 272)
        Me.txtIde.Name = "txtIde"
        Me.txtIde.ReadOnly = True
        Me.txtIde.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIde.Size = New System.Drawing.Size(164, 20)
        Me.txtIde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Control
        Me.txtIde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Control
        Me.txtIde.SyS.FormatText = Nothing
        Me.txtIde.SyS.MaxValue = 0R
        Me.txtIde.SyS.MinValue = 0R
        Me.txtIde.TabIndex = 21
        Me.txtIde.TabStop = False
        Me.txtIde.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 275)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "I&DE:"
        Me.Label1.Visible = False
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.SystemColors.Window
        Me.txtCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCliente.Location = New System.Drawing.Point(118, 42)
        Me.txtCliente.MaxLength = 50
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(494, 20)
        Me.txtCliente.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCliente.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCliente.SyS.FormatText = Nothing
        Me.txtCliente.SyS.MaxValue = 0R
        Me.txtCliente.SyS.MinValue = 0R
        Me.txtCliente.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "&Nombre:"
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.AcceptsReturn = True
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdentificacion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIdentificacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdentificacion.Location = New System.Drawing.Point(118, 14)
        Me.txtIdentificacion.MaxLength = 20
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIdentificacion.Size = New System.Drawing.Size(187, 20)
        Me.txtIdentificacion.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.AlphaNumeric
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtIdentificacion.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtIdentificacion.TabIndex = 1
        '
        '_Label2_12
        '
        Me._Label2_12.AutoSize = True
        Me._Label2_12.BackColor = System.Drawing.Color.Transparent
        Me._Label2_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_12.Location = New System.Drawing.Point(12, 17)
        Me._Label2_12.Name = "_Label2_12"
        Me._Label2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_12.Size = New System.Drawing.Size(80, 13)
        Me._Label2_12.TabIndex = 0
        Me._Label2_12.Text = "&Nº Documento:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboCiudad)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cboDepartamento)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 158)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(599, 98)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Domicilio"
        '
        'txtCorreo
        '
        Me.txtCorreo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorreo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtCorreo.Location = New System.Drawing.Point(425, 123)
        Me.txtCorreo.MaxLength = 100
        Me.txtCorreo.Name = "txtCorreo"
        Me.txtCorreo.Size = New System.Drawing.Size(187, 20)
        Me.txtCorreo.SyS.AdditionalChar = "abcdefghijklmnñopqrstuvwxyz._-@"
        Me.txtCorreo.SyS.AllowNullValue = True
        Me.txtCorreo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCorreo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCorreo.SyS.FormatText = Nothing
        Me.txtCorreo.SyS.MaxValue = 0R
        Me.txtCorreo.SyS.MinValue = 0R
        Me.txtCorreo.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(381, 126)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "E-Mail:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "&Representante:"
        '
        'txtRepresentanteLegal
        '
        Me.txtRepresentanteLegal.BackColor = System.Drawing.SystemColors.Window
        Me.txtRepresentanteLegal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRepresentanteLegal.Location = New System.Drawing.Point(118, 69)
        Me.txtRepresentanteLegal.MaxLength = 50
        Me.txtRepresentanteLegal.Name = "txtRepresentanteLegal"
        Me.txtRepresentanteLegal.Size = New System.Drawing.Size(494, 20)
        Me.txtRepresentanteLegal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtRepresentanteLegal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtRepresentanteLegal.SyS.FormatText = Nothing
        Me.txtRepresentanteLegal.SyS.MaxValue = 0R
        Me.txtRepresentanteLegal.SyS.MinValue = 0R
        Me.txtRepresentanteLegal.TabIndex = 5
        '
        'txtFax
        '
        Me.txtFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtFax.Location = New System.Drawing.Point(426, 96)
        Me.txtFax.MaxLength = 23
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(187, 20)
        Me.txtFax.SyS.AllowNullValue = True
        Me.txtFax.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtFax.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtFax.SyS.FormatText = Nothing
        Me.txtFax.SyS.MaxValue = 0R
        Me.txtFax.SyS.MinValue = 0R
        Me.txtFax.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(381, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "FAX:"
        '
        'frmClientesRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(626, 305)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtRepresentanteLegal)
        Me.Controls.Add(Me.txtCorreo)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtDireccion)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.txtTelefonos)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me._Label2_12)
        Me.Controls.Add(Me.txtIdentificacion)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtIde)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClientesRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Public WithEvents _Label2_12 As System.Windows.Forms.Label
    Public WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents txtCliente As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtIde As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCiudad As SySObjects.SySComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboDepartamento As SySObjects.SySComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTelefonos As SySObjects.SySTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As SySObjects.SySTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCorreo As SySObjects.SySTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRepresentanteLegal As SySObjects.SySTextBox
    Friend WithEvents txtFax As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
