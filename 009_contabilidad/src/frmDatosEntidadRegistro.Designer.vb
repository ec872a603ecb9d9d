<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatosEntidadRegistro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatosEntidadRegistro))
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMunicipio = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDireccion = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNit = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTelefono = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNombreRepresentante = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCargoRepresentante = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNitRepresentante = New SySObjects.SySTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNombreJefe = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCargoJefe = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtNitJefe = New SySObjects.SySTextBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGuardar
        '
        Me.btnGuardar.Location = New System.Drawing.Point(174, 402)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(88, 26)
        Me.btnGuardar.TabIndex = 3
        Me.btnGuardar.Text = "&Guardar"
        Me.btnGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(282, 402)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtMunicipio)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDireccion)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtNit)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtTelefono)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 175)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(40, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(479, 16)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Si modifica el Nit tenga mucho cuidado Puede que su licencia deje de funcionar"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 154)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Municipio:"
        '
        'txtMunicipio
        '
        Me.txtMunicipio.Location = New System.Drawing.Point(88, 150)
        Me.txtMunicipio.MaxLength = 60
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.Size = New System.Drawing.Size(432, 20)
        Me.txtMunicipio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtMunicipio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtMunicipio.SyS.FormatText = Nothing
        Me.txtMunicipio.SyS.MaxValue = 0R
        Me.txtMunicipio.SyS.MinValue = 0R
        Me.txtMunicipio.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Dirección:"
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(88, 94)
        Me.txtDireccion.MaxLength = 60
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(432, 20)
        Me.txtDireccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDireccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDireccion.SyS.FormatText = Nothing
        Me.txtDireccion.SyS.MaxValue = 0R
        Me.txtDireccion.SyS.MinValue = 0R
        Me.txtDireccion.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(298, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "N.I.T.:"
        '
        'txtNit
        '
        Me.txtNit.Location = New System.Drawing.Point(340, 16)
        Me.txtNit.MaxLength = 15
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Size = New System.Drawing.Size(180, 20)
        Me.txtNit.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNit.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNit.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NumberInteger
        Me.txtNit.SyS.FormatText = Nothing
        Me.txtNit.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtNit.SyS.MinValue = -9.223372036854776E+18R
        Me.txtNit.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Teléfono:"
        '
        'txtTelefono
        '
        Me.txtTelefono.Location = New System.Drawing.Point(88, 122)
        Me.txtTelefono.MaxLength = 30
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(432, 20)
        Me.txtTelefono.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTelefono.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTelefono.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NumberInteger
        Me.txtTelefono.SyS.FormatText = Nothing
        Me.txtTelefono.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtTelefono.SyS.MinValue = -9.223372036854776E+18R
        Me.txtTelefono.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Nombre:"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(88, 66)
        Me.txtNombre.MaxLength = 100
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(432, 20)
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0R
        Me.txtNombre.SyS.MinValue = 0R
        Me.txtNombre.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Codigo:"
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(88, 16)
        Me.txtCodigo.MaxLength = 5
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(180, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NumberInteger
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtCodigo.SyS.MinValue = -9.223372036854776E+18R
        Me.txtCodigo.TabIndex = 1
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb})
        Me.stb.Location = New System.Drawing.Point(0, 430)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(545, 22)
        Me.stb.TabIndex = 5
        Me.stb.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        Me.pgb.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtNombreRepresentante)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtCargoRepresentante)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtNitRepresentante)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 189)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(536, 100)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Datos Representante Legal:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Nombre:"
        '
        'txtNombreRepresentante
        '
        Me.txtNombreRepresentante.Location = New System.Drawing.Point(88, 44)
        Me.txtNombreRepresentante.MaxLength = 60
        Me.txtNombreRepresentante.Name = "txtNombreRepresentante"
        Me.txtNombreRepresentante.Size = New System.Drawing.Size(432, 20)
        Me.txtNombreRepresentante.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreRepresentante.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreRepresentante.SyS.FormatText = Nothing
        Me.txtNombreRepresentante.SyS.MaxValue = 0R
        Me.txtNombreRepresentante.SyS.MinValue = 0R
        Me.txtNombreRepresentante.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Cargo:"
        '
        'txtCargoRepresentante
        '
        Me.txtCargoRepresentante.Location = New System.Drawing.Point(88, 72)
        Me.txtCargoRepresentante.MaxLength = 60
        Me.txtCargoRepresentante.Name = "txtCargoRepresentante"
        Me.txtCargoRepresentante.Size = New System.Drawing.Size(432, 20)
        Me.txtCargoRepresentante.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCargoRepresentante.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCargoRepresentante.SyS.FormatText = Nothing
        Me.txtCargoRepresentante.SyS.MaxValue = 0R
        Me.txtCargoRepresentante.SyS.MinValue = 0R
        Me.txtCargoRepresentante.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "N.I.T. - C.C.:"
        '
        'txtNitRepresentante
        '
        Me.txtNitRepresentante.Location = New System.Drawing.Point(88, 16)
        Me.txtNitRepresentante.MaxLength = 15
        Me.txtNitRepresentante.Name = "txtNitRepresentante"
        Me.txtNitRepresentante.Size = New System.Drawing.Size(180, 20)
        Me.txtNitRepresentante.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNitRepresentante.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNitRepresentante.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NumberInteger
        Me.txtNitRepresentante.SyS.FormatText = Nothing
        Me.txtNitRepresentante.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtNitRepresentante.SyS.MinValue = -9.223372036854776E+18R
        Me.txtNitRepresentante.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtNombreJefe)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtCargoJefe)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtNitJefe)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 300)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(536, 100)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Datos Jefe de la Dependencia de Economía"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Nombre:"
        '
        'txtNombreJefe
        '
        Me.txtNombreJefe.Location = New System.Drawing.Point(88, 44)
        Me.txtNombreJefe.MaxLength = 60
        Me.txtNombreJefe.Name = "txtNombreJefe"
        Me.txtNombreJefe.Size = New System.Drawing.Size(432, 20)
        Me.txtNombreJefe.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreJefe.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreJefe.SyS.FormatText = Nothing
        Me.txtNombreJefe.SyS.MaxValue = 0R
        Me.txtNombreJefe.SyS.MinValue = 0R
        Me.txtNombreJefe.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Cargo:"
        '
        'txtCargoJefe
        '
        Me.txtCargoJefe.Location = New System.Drawing.Point(88, 72)
        Me.txtCargoJefe.MaxLength = 60
        Me.txtCargoJefe.Name = "txtCargoJefe"
        Me.txtCargoJefe.Size = New System.Drawing.Size(432, 20)
        Me.txtCargoJefe.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCargoJefe.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCargoJefe.SyS.FormatText = Nothing
        Me.txtCargoJefe.SyS.MaxValue = 0R
        Me.txtCargoJefe.SyS.MinValue = 0R
        Me.txtCargoJefe.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "N.I.T. - C.C.:"
        '
        'txtNitJefe
        '
        Me.txtNitJefe.Location = New System.Drawing.Point(88, 16)
        Me.txtNitJefe.MaxLength = 15
        Me.txtNitJefe.Name = "txtNitJefe"
        Me.txtNitJefe.Size = New System.Drawing.Size(180, 20)
        Me.txtNitJefe.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNitJefe.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNitJefe.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.NumberInteger
        Me.txtNitJefe.SyS.FormatText = Nothing
        Me.txtNitJefe.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtNitJefe.SyS.MinValue = -9.223372036854776E+18R
        Me.txtNitJefe.TabIndex = 1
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
        'frmDatosEntidadRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(545, 452)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGuardar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatosEntidadRegistro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración de la Entidad"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTelefono As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNit As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As SySObjects.SySTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNombreRepresentante As SySObjects.SySTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCargoRepresentante As SySObjects.SySTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtNitRepresentante As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMunicipio As SySObjects.SySTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNombreJefe As SySObjects.SySTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCargoJefe As SySObjects.SySTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNitJefe As SySObjects.SySTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
