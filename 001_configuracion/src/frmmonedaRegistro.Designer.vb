<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmonedaRegistro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmonedaRegistro))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Nombre = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.cbomoneda = New System.Windows.Forms.ComboBox()
        Me.cbomonedas = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Moneda:"
        '
        'Nombre
        '
        Me.Nombre.AutoSize = True
        Me.Nombre.Location = New System.Drawing.Point(10, 40)
        Me.Nombre.Name = "Nombre"
        Me.Nombre.Size = New System.Drawing.Size(54, 13)
        Me.Nombre.TabIndex = 2
        Me.Nombre.Text = "Monedas:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(186, 76)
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
        Me.btnAceptar.Location = New System.Drawing.Point(90, 76)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cbomoneda
        '
        Me.cbomoneda.BackColor = System.Drawing.SystemColors.Window
        Me.cbomoneda.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbomoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbomoneda.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbomoneda.Items.AddRange(New Object() {"DOLAR", "PESO", "EURO", "LIBRA", "BOLIVAR", "QUETZAL", "NUEVO SOL", "GUARANI", "LEMPIRA", "GOURDE"})
        Me.cbomoneda.Location = New System.Drawing.Point(60, 8)
        Me.cbomoneda.Name = "cbomoneda"
        Me.cbomoneda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbomoneda.Size = New System.Drawing.Size(290, 21)
        Me.cbomoneda.TabIndex = 19
        '
        'cbomonedas
        '
        Me.cbomonedas.BackColor = System.Drawing.SystemColors.Window
        Me.cbomonedas.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbomonedas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbomonedas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbomonedas.Items.AddRange(New Object() {"DOLARES", "PESOS", "EUROS", "LIBRAS", "BOLIVARES", "QUETZALES", "NUEVOS SOLES", "GUARANIS", "LEMPIRAS", "GOURDES"})
        Me.cbomonedas.Location = New System.Drawing.Point(60, 35)
        Me.cbomonedas.Name = "cbomonedas"
        Me.cbomonedas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbomonedas.Size = New System.Drawing.Size(290, 21)
        Me.cbomonedas.TabIndex = 20
        '
        'frmmonedaRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(370, 120)
        Me.Controls.Add(Me.cbomoneda)
        Me.Controls.Add(Me.cbomonedas)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Nombre)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmonedaRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selecionar moneda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Nombre As System.Windows.Forms.Label
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Public WithEvents cbomoneda As System.Windows.Forms.ComboBox
    Public WithEvents cbomonedas As System.Windows.Forms.ComboBox
End Class
