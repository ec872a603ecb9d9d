<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTipoMovimientoContableRegistroniif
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTipoMovimientoContableRegistroniif))
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDes = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCon = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNom = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCod = New SySObjects.SySTextBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.GroupBox1.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGuardar
        '
        Me.btnGuardar.Location = New System.Drawing.Point(160, 168)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(88, 26)
        Me.btnGuardar.TabIndex = 1
        Me.btnGuardar.Text = "&Guardar"
        Me.btnGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(268, 168)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDes)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCon)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtNom)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCod)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(508, 156)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "&Descripción:"
        '
        'txtDes
        '
        Me.txtDes.SyS.AdditionalChar = ""
        Me.txtDes.SyS.AllowNullValue = False
        Me.txtDes.SyS.AutoSelect = True
        Me.txtDes.SyS.AutoTab = True
        Me.txtDes.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDes.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDes.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.StringType
        Me.txtDes.SyS.FormatText = Nothing
        Me.txtDes.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Descripcion
        Me.txtDes.Location = New System.Drawing.Point(100, 120)
        Me.txtDes.MaxLength = 60
        Me.txtDes.Name = "txtDes"
        Me.txtDes.SyS.NullValue = ""
        Me.txtDes.SyS.OmitChar = ""
        Me.txtDes.SyS.PadLeft = ""
        Me.txtDes.SyS.PadRight = ""
        Me.txtDes.Size = New System.Drawing.Size(392, 20)
        Me.txtDes.TabIndex = 7
        Me.txtDes.SyS.TotalWidthLeft = 0
        Me.txtDes.SyS.TotalWidthRight = 0
        Me.txtDes.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Consecuti&vo:"
        '
        'txtCon
        '
        Me.txtCon.SyS.AdditionalChar = ""
        Me.txtCon.SyS.AllowNullValue = False
        Me.txtCon.SyS.AutoSelect = True
        Me.txtCon.SyS.AutoTab = True
        Me.txtCon.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCon.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCon.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtCon.SyS.FormatText = Nothing
        Me.txtCon.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Descripcion
        Me.txtCon.Location = New System.Drawing.Point(100, 84)
        Me.txtCon.MaxLength = 8
        Me.txtCon.Name = "txtCon"
        Me.txtCon.SyS.NullValue = ""
        Me.txtCon.SyS.OmitChar = ""
        Me.txtCon.SyS.PadLeft = ""
        Me.txtCon.SyS.PadRight = ""
        Me.txtCon.Size = New System.Drawing.Size(148, 20)
        Me.txtCon.TabIndex = 5
        Me.txtCon.SyS.TotalWidthLeft = 0
        Me.txtCon.SyS.TotalWidthRight = 0
        Me.txtCon.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Co&mprobante:"
        '
        'txtNom
        '
        Me.txtNom.SyS.AdditionalChar = ""
        Me.txtNom.SyS.AllowNullValue = False
        Me.txtNom.SyS.AutoSelect = True
        Me.txtNom.SyS.AutoTab = True
        Me.txtNom.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNom.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNom.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.StringType
        Me.txtNom.SyS.FormatText = Nothing
        Me.txtNom.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Descripcion
        Me.txtNom.Location = New System.Drawing.Point(100, 52)
        Me.txtNom.MaxLength = 60
        Me.txtNom.Name = "txtNom"
        Me.txtNom.SyS.NullValue = ""
        Me.txtNom.SyS.OmitChar = ""
        Me.txtNom.SyS.PadLeft = ""
        Me.txtNom.SyS.PadRight = ""
        Me.txtNom.Size = New System.Drawing.Size(392, 20)
        Me.txtNom.TabIndex = 3
        Me.txtNom.SyS.TotalWidthLeft = 0
        Me.txtNom.SyS.TotalWidthRight = 0
        Me.txtNom.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Có&digo:"
        '
        'txtCod
        '
        Me.txtCod.SyS.AdditionalChar = ""
        Me.txtCod.SyS.AllowNullValue = False
        Me.txtCod.SyS.AutoSelect = True
        Me.txtCod.SyS.AutoTab = True
        Me.txtCod.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCod.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCod.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.StringType
        Me.txtCod.SyS.FormatText = Nothing
        Me.txtCod.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.Descripcion
        Me.txtCod.Location = New System.Drawing.Point(100, 20)
        Me.txtCod.MaxLength = 3
        Me.txtCod.Name = "txtCod"
        Me.txtCod.SyS.NullValue = ""
        Me.txtCod.SyS.OmitChar = ""
        Me.txtCod.SyS.PadLeft = ""
        Me.txtCod.SyS.PadRight = ""
        Me.txtCod.Size = New System.Drawing.Size(148, 20)
        Me.txtCod.TabIndex = 1
        Me.txtCod.SyS.TotalWidthLeft = 0
        Me.txtCod.SyS.TotalWidthRight = 0
        Me.txtCod.SyS.Trim = SySObjects.SySTextBox.TrimChars.All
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
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb})
        Me.stb.Location = New System.Drawing.Point(0, 203)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(517, 22)
        Me.stb.TabIndex = 3
        Me.stb.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        Me.pgb.Visible = False
        '
        'frmTipoMovimientoContableRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(517, 225)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGuardar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTipoMovimientoContableRegistro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro Tipo de Movimiento Contable"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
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
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents stb As StatusStrip
    Friend WithEvents pgb As ToolStripProgressBar
    Friend WithEvents Label1 As Label
    Friend WithEvents txtCod As SySObjects.SySTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtDes As SySObjects.SySTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtCon As SySObjects.SySTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtNom As SySObjects.SySTextBox
End Class
