<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmvendedorregistro
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmvendedorregistro))
        Me.txtCargo = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.Nombre = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.txtnivel = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txttelf = New SySObjects.SySTextBox()
        Me.txtcel = New SySObjects.SySTextBox()
        Me.txttel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtCargo
        '
        Me.txtCargo.Location = New System.Drawing.Point(89, 37)
        Me.txtCargo.MaxLength = 60
        Me.txtCargo.Name = "txtCargo"
        Me.txtCargo.Size = New System.Drawing.Size(275, 20)
        Me.txtCargo.SyS.AutoTab = False
        Me.txtCargo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCargo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCargo.SyS.FormatText = Nothing
        Me.txtCargo.SyS.MaxValue = 0R
        Me.txtCargo.SyS.MinValue = 0R
        Me.txtCargo.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Identificacion:"
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(89, 6)
        Me.txtCodigo.MaxLength = 3
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(275, 20)
        Me.txtCodigo.SyS.AutoTab = False
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0R
        Me.txtCodigo.SyS.MinValue = 0R
        Me.txtCodigo.TabIndex = 1
        '
        'Nombre
        '
        Me.Nombre.AutoSize = True
        Me.Nombre.Location = New System.Drawing.Point(10, 40)
        Me.Nombre.Name = "Nombre"
        Me.Nombre.Size = New System.Drawing.Size(52, 13)
        Me.Nombre.TabIndex = 2
        Me.Nombre.Text = "Nombres:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(185, 144)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseCompatibleTextRendering = True
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(89, 144)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtnivel
        '
        Me.txtnivel.Location = New System.Drawing.Point(89, 67)
        Me.txtnivel.MaxLength = 50
        Me.txtnivel.Name = "txtnivel"
        Me.txtnivel.Size = New System.Drawing.Size(275, 20)
        Me.txtnivel.SyS.AutoTab = False
        Me.txtnivel.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtnivel.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtnivel.SyS.FormatText = Nothing
        Me.txtnivel.SyS.MaxValue = 0R
        Me.txtnivel.SyS.MinValue = 0R
        Me.txtnivel.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Direccion:"
        '
        'txttelf
        '
        Me.txttelf.Location = New System.Drawing.Point(89, 93)
        Me.txttelf.MaxLength = 15
        Me.txttelf.Name = "txttelf"
        Me.txttelf.Size = New System.Drawing.Size(275, 20)
        Me.txttelf.SyS.AutoTab = False
        Me.txttelf.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txttelf.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txttelf.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txttelf.SyS.FormatText = Nothing
        Me.txttelf.SyS.MaxValue = 9223372036854775807R
        Me.txttelf.SyS.MinValue = -9223372036854775808R
        Me.txttelf.TabIndex = 8
        '
        'txtcel
        '
        Me.txtcel.Location = New System.Drawing.Point(89, 119)
        Me.txtcel.MaxLength = 10
        Me.txtcel.Name = "txtcel"
        Me.txtcel.Size = New System.Drawing.Size(275, 20)
        Me.txtcel.SyS.AutoTab = False
        Me.txtcel.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtcel.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtcel.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Integer
        Me.txtcel.SyS.FormatText = Nothing
        Me.txtcel.SyS.MaxValue = 9223372036854775807R
        Me.txtcel.SyS.MinValue = -9223372036854775808R
        Me.txtcel.TabIndex = 9
        '
        'txttel
        '
        Me.txttel.AutoSize = True
        Me.txttel.Location = New System.Drawing.Point(10, 96)
        Me.txttel.Name = "txttel"
        Me.txttel.Size = New System.Drawing.Size(52, 13)
        Me.txttel.TabIndex = 10
        Me.txttel.Text = "Telefono:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "No Celular:"
        '
        'frmvendedorregistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(374, 184)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txttel)
        Me.Controls.Add(Me.txtcel)
        Me.Controls.Add(Me.txttelf)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtnivel)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtCargo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Nombre)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmvendedorregistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de Vendedor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCargo As SySObjects.SySTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents Nombre As System.Windows.Forms.Label
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtnivel As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txttelf As SySObjects.SySTextBox
    Friend WithEvents txtcel As SySObjects.SySTextBox
    Friend WithEvents txttel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
