<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtacticasRegistro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtacticasRegistro))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtpais = New SySObjects.SySTextBox()
        Me.txtdepartamento = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboestrategias = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nombre:"
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(77, 5)
        Me.txtCodigo.MaxLength = 2
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(157, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.MaxValue = 0R
        Me.txtCodigo.SyS.MinValue = 0R
        Me.txtCodigo.TabIndex = 2
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(277, 261)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 9
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(181, 261)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 8
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 158)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Descripcion:"
        '
        'txtpais
        '
        Me.txtpais.BackColor = System.Drawing.SystemColors.Window
        Me.txtpais.Location = New System.Drawing.Point(77, 119)
        Me.txtpais.MaxLength = 400
        Me.txtpais.Multiline = True
        Me.txtpais.Name = "txtpais"
        Me.txtpais.Size = New System.Drawing.Size(423, 113)
        Me.txtpais.SyS.AutoTab = False
        Me.txtpais.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtpais.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtpais.SyS.FormatText = Nothing
        Me.txtpais.SyS.MaxValue = 0R
        Me.txtpais.SyS.MinValue = 0R
        Me.txtpais.TabIndex = 98
        '
        'txtdepartamento
        '
        Me.txtdepartamento.BackColor = System.Drawing.SystemColors.Window
        Me.txtdepartamento.Location = New System.Drawing.Point(77, 71)
        Me.txtdepartamento.MaxLength = 400
        Me.txtdepartamento.Multiline = True
        Me.txtdepartamento.Name = "txtdepartamento"
        Me.txtdepartamento.Size = New System.Drawing.Size(423, 26)
        Me.txtdepartamento.SyS.AutoTab = False
        Me.txtdepartamento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtdepartamento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtdepartamento.SyS.FormatText = Nothing
        Me.txtdepartamento.SyS.MaxValue = 0R
        Me.txtdepartamento.SyS.MinValue = 0R
        Me.txtdepartamento.TabIndex = 99
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Estrategia:"
        '
        'cboestrategias
        '
        Me.cboestrategias.BackColor = System.Drawing.SystemColors.Window
        Me.cboestrategias.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboestrategias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboestrategias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboestrategias.Location = New System.Drawing.Point(77, 35)
        Me.cboestrategias.Name = "cboestrategias"
        Me.cboestrategias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboestrategias.Size = New System.Drawing.Size(423, 21)
        Me.cboestrategias.TabIndex = 104
        '
        'frmtacticasRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(511, 308)
        Me.Controls.Add(Me.cboestrategias)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtdepartamento)
        Me.Controls.Add(Me.txtpais)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtacticasRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tacticas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtpais As SySObjects.SySTextBox
    Friend WithEvents txtdepartamento As SySObjects.SySTextBox
    Friend WithEvents Label5 As Label
    Public WithEvents cboestrategias As ComboBox
End Class
