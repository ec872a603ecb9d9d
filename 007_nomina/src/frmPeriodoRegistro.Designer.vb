<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPeriodoRegistro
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskFechaDesde = New SySObjects.SySMaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mskFechaHasta = New SySObjects.SySMaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMes = New SySObjects.SySComboBox()
        Me.cboSeccion = New SySObjects.SySComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(197, 120)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 9
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(93, 120)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 8
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Fecha desde:"
        '
        'mskFechaDesde
        '
        Me.mskFechaDesde.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechaDesde.Location = New System.Drawing.Point(104, 48)
        Me.mskFechaDesde.Mask = "##/##/####"
        Me.mskFechaDesde.Name = "mskFechaDesde"
        Me.mskFechaDesde.Size = New System.Drawing.Size(84, 20)
        Me.mskFechaDesde.SyS.AllowNullValue = False
        Me.mskFechaDesde.SyS.AutoSelect = True
        Me.mskFechaDesde.SyS.AutoTab = True
        Me.mskFechaDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaDesde.SyS.MaxValue = Nothing
        Me.mskFechaDesde.SyS.MinValue = Nothing
        Me.mskFechaDesde.SyS.NullValue = ""
        Me.mskFechaDesde.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Mes a pagar:"
        '
        'mskFechaHasta
        '
        Me.mskFechaHasta.BackColor = System.Drawing.SystemColors.Window
        Me.mskFechaHasta.Location = New System.Drawing.Point(284, 48)
        Me.mskFechaHasta.Mask = "##/##/####"
        Me.mskFechaHasta.Name = "mskFechaHasta"
        Me.mskFechaHasta.Size = New System.Drawing.Size(88, 20)
        Me.mskFechaHasta.SyS.AllowNullValue = False
        Me.mskFechaHasta.SyS.AutoSelect = True
        Me.mskFechaHasta.SyS.AutoTab = True
        Me.mskFechaHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaHasta.SyS.MaxValue = Nothing
        Me.mskFechaHasta.SyS.MinValue = Nothing
        Me.mskFechaHasta.SyS.NullValue = ""
        Me.mskFechaHasta.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(204, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Fecha hasta:"
        '
        'cboMes
        '
        Me.cboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMes.FormattingEnabled = True
        Me.cboMes.Location = New System.Drawing.Point(104, 84)
        Me.cboMes.Name = "cboMes"
        Me.cboMes.Size = New System.Drawing.Size(268, 21)
        Me.cboMes.SyS.AllowNullValue = False
        Me.cboMes.SyS.AutoTab = True
        Me.cboMes.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMes.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMes.TabIndex = 7
        '
        'cboSeccion
        '
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(104, 12)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(268, 21)
        Me.cboSeccion.SyS.AllowNullValue = False
        Me.cboSeccion.SyS.AutoTab = True
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Sección nómina:"
        '
        'frmPeriodoRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(381, 163)
        Me.Controls.Add(Me.cboSeccion)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboMes)
        Me.Controls.Add(Me.mskFechaHasta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.mskFechaDesde)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPeriodoRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de periodo de liquidación"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskFechaDesde As SySObjects.SySMaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskFechaHasta As SySObjects.SySMaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMes As SySObjects.SySComboBox
    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
