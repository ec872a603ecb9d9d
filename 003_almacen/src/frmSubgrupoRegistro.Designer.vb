<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubgrupoRegistro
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
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.txtSubgrupo = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtGrupo = New SySObjects.SySTextBox()
        Me._Label1_24 = New System.Windows.Forms.Label()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(298, 148)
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
        Me.btnAceptar.Location = New System.Drawing.Point(202, 148)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtSubgrupo
        '
        Me.txtSubgrupo.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubgrupo.Location = New System.Drawing.Point(64, 88)
        Me.txtSubgrupo.MaxLength = 255
        Me.txtSubgrupo.Multiline = True
        Me.txtSubgrupo.Name = "txtSubgrupo"
        Me.txtSubgrupo.Size = New System.Drawing.Size(512, 47)
        Me.txtSubgrupo.SyS.AllowNullValue = True
        Me.txtSubgrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtSubgrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtSubgrupo.SyS.FormatText = Nothing
        Me.txtSubgrupo.SyS.MaxValue = 0.0R
        Me.txtSubgrupo.SyS.MinValue = 0.0R
        Me.txtSubgrupo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Subgrupo:"
        '
        'txtGrupo
        '
        Me.txtGrupo.BackColor = System.Drawing.SystemColors.Control
        Me.txtGrupo.Enabled = False
        Me.txtGrupo.Location = New System.Drawing.Point(64, 9)
        Me.txtGrupo.MaxLength = 0
        Me.txtGrupo.Multiline = True
        Me.txtGrupo.Name = "txtGrupo"
        Me.txtGrupo.Size = New System.Drawing.Size(512, 47)
        Me.txtGrupo.SyS.AllowNullValue = True
        Me.txtGrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtGrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtGrupo.SyS.FormatText = Nothing
        Me.txtGrupo.SyS.MaxValue = 0.0R
        Me.txtGrupo.SyS.MinValue = 0.0R
        Me.txtGrupo.TabIndex = 1
        '
        '_Label1_24
        '
        Me._Label1_24.AutoSize = True
        Me._Label1_24.BackColor = System.Drawing.Color.Transparent
        Me._Label1_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_24.Location = New System.Drawing.Point(8, 13)
        Me._Label1_24.Name = "_Label1_24"
        Me._Label1_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_24.Size = New System.Drawing.Size(39, 13)
        Me._Label1_24.TabIndex = 0
        Me._Label1_24.Text = "Grupo:"
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigo.Location = New System.Drawing.Point(64, 62)
        Me.txtCodigo.MaxLength = 15
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(512, 20)
        Me.txtCodigo.SyS.AllowNullValue = True
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0.0R
        Me.txtCodigo.SyS.MinValue = 0.0R
        Me.txtCodigo.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Código:"
        '
        'frmSubgrupoRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(589, 190)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSubgrupo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtGrupo)
        Me.Controls.Add(Me._Label1_24)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSubgrupoRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de subgrupos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtSubgrupo As SySObjects.SySTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtGrupo As SySObjects.SySTextBox
    Public WithEvents _Label1_24 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
End Class
