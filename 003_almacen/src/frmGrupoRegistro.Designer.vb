<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrupoRegistro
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
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.txtGrupo = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdeterioro = New SySObjects.SySTextBox()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(205, 122)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(113, 122)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtGrupo
        '
        Me.txtGrupo.Location = New System.Drawing.Point(62, 33)
        Me.txtGrupo.MaxLength = 255
        Me.txtGrupo.Multiline = True
        Me.txtGrupo.Name = "txtGrupo"
        Me.txtGrupo.Size = New System.Drawing.Size(338, 52)
        Me.txtGrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtGrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtGrupo.SyS.FormatText = Nothing
        Me.txtGrupo.SyS.MaxValue = 0R
        Me.txtGrupo.SyS.MinValue = 0R
        Me.txtGrupo.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Grupo:"
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(62, 7)
        Me.txtCodigo.MaxLength = 20
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(338, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0R
        Me.txtCodigo.SyS.MinValue = 0R
        Me.txtCodigo.TabIndex = 1
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(8, 11)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(43, 13)
        Me._Label1_1.TabIndex = 0
        Me._Label1_1.Text = "Código:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "% Deterioro NIIF:"
        '
        'txtdeterioro
        '
        Me.txtdeterioro.Location = New System.Drawing.Point(105, 97)
        Me.txtdeterioro.MaxLength = 6
        Me.txtdeterioro.Name = "txtdeterioro"
        Me.txtdeterioro.Size = New System.Drawing.Size(293, 20)
        Me.txtdeterioro.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtdeterioro.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtdeterioro.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.TypeNumber
        Me.txtdeterioro.SyS.FormatText = Nothing
        Me.txtdeterioro.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtdeterioro.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtdeterioro.TabIndex = 9
        Me.txtdeterioro.Text = "0"
        Me.txtdeterioro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmGrupoRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(410, 160)
        Me.Controls.Add(Me.txtdeterioro)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me.txtGrupo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGrupoRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de grupos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtGrupo As SySObjects.SySTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdeterioro As SySObjects.SySTextBox
End Class
