<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPeriodoCierreRegistro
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNombreComputador = New SySObjects.SySTextBox()
        Me.txtIpComputador = New SySObjects.SySTextBox()
        Me.mskFechaFinal = New SySObjects.SySMaskedTextBox()
        Me.mskFechaInicial = New SySObjects.SySMaskedTextBox()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuspendLayout()
        '
        'btnGuardar
        '
        Me.btnGuardar.Location = New System.Drawing.Point(109, 112)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(90, 28)
        Me.btnGuardar.TabIndex = 8
        Me.btnGuardar.Text = "&Aceptar"
        Me.btnGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(213, 112)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 9
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Dirección IP:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Computador:"
        '
        'txtNombreComputador
        '
        Me.txtNombreComputador.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreComputador.Enabled = False
        Me.txtNombreComputador.Location = New System.Drawing.Point(80, 44)
        Me.txtNombreComputador.MaxLength = 8
        Me.txtNombreComputador.Name = "txtNombreComputador"
        Me.txtNombreComputador.Size = New System.Drawing.Size(324, 20)
        Me.txtNombreComputador.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreComputador.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreComputador.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Alphanumeric
        Me.txtNombreComputador.SyS.FormatText = Nothing
        Me.txtNombreComputador.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtNombreComputador.SyS.MinValue = -9.223372036854776E+18R
        Me.txtNombreComputador.TabIndex = 5
        '
        'txtIpComputador
        '
        Me.txtIpComputador.BackColor = System.Drawing.SystemColors.Control
        Me.txtIpComputador.Enabled = False
        Me.txtIpComputador.Location = New System.Drawing.Point(80, 76)
        Me.txtIpComputador.MaxLength = 0
        Me.txtIpComputador.Name = "txtIpComputador"
        Me.txtIpComputador.Size = New System.Drawing.Size(324, 20)
        Me.txtIpComputador.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIpComputador.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIpComputador.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Alphanumeric
        Me.txtIpComputador.SyS.FormatText = Nothing
        Me.txtIpComputador.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtIpComputador.SyS.MinValue = -9.223372036854776E+18R
        Me.txtIpComputador.TabIndex = 7
        '
        'mskFechaFinal
        '
        Me.mskFechaFinal.Location = New System.Drawing.Point(284, 12)
        Me.mskFechaFinal.Mask = "##/##/####"
        Me.mskFechaFinal.Name = "mskFechaFinal"
        Me.mskFechaFinal.Size = New System.Drawing.Size(120, 20)
        Me.mskFechaFinal.SyS.AllowNullValue = False
        Me.mskFechaFinal.SyS.AutoSelect = True
        Me.mskFechaFinal.SyS.AutoTab = True
        Me.mskFechaFinal.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaFinal.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaFinal.SyS.MaxValue = ""
        Me.mskFechaFinal.SyS.MinValue = ""
        Me.mskFechaFinal.SyS.NullValue = ""
        Me.mskFechaFinal.TabIndex = 3
        Me.mskFechaFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mskFechaInicial
        '
        Me.mskFechaInicial.Location = New System.Drawing.Point(80, 12)
        Me.mskFechaInicial.Mask = "##/##/####"
        Me.mskFechaInicial.Name = "mskFechaInicial"
        Me.mskFechaInicial.Size = New System.Drawing.Size(120, 20)
        Me.mskFechaInicial.SyS.AllowNullValue = False
        Me.mskFechaInicial.SyS.AutoSelect = True
        Me.mskFechaInicial.SyS.AutoTab = True
        Me.mskFechaInicial.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaInicial.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaInicial.SyS.MaxValue = ""
        Me.mskFechaInicial.SyS.MinValue = ""
        Me.mskFechaInicial.SyS.NullValue = ""
        Me.mskFechaInicial.TabIndex = 1
        Me.mskFechaInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(8, 16)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(69, 13)
        Me._Label1_0.TabIndex = 0
        Me._Label1_0.Text = "Fecha inicial:"
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(212, 16)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(62, 13)
        Me._Label1_1.TabIndex = 2
        Me._Label1_1.Text = "Fecha final:"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Exámen"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 250
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nº"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn4.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn5.HeaderText = "Exámen"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 200
        '
        'frmPeriodoCierreRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(413, 155)
        Me.Controls.Add(Me.mskFechaFinal)
        Me.Controls.Add(Me.mskFechaInicial)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtIpComputador)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNombreComputador)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPeriodoCierreRegistro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Periodo de cierre registro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnGuardar As Button
    Friend WithEvents btnCancelar As Button
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtNombreComputador As SySObjects.SySTextBox
    Friend WithEvents txtIpComputador As SySObjects.SySTextBox
    Friend WithEvents mskFechaFinal As SySObjects.SySMaskedTextBox
    Friend WithEvents mskFechaInicial As SySObjects.SySMaskedTextBox
    Public WithEvents _Label1_0 As Label
    Public WithEvents _Label1_1 As Label
End Class
