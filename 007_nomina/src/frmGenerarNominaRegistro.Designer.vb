<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenerarNominaRegistro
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._lblLabels_0 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.cboPeriodo = New SySObjects.SySComboBox()
        Me.mskFechaNomina = New SySObjects.SySMaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dgvNomina = New System.Windows.Forms.DataGridView()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.val_salario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dia_trabajados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bas_devengado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnGenerar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboSeccion = New SySObjects.SySComboBox()
        Me.btnExportar = New System.Windows.Forms.Button()
        Me.cboMes = New SySObjects.SySComboBox()
        Me.txtAño = New SySObjects.SySTextBox()
        Me.txtDia = New SySObjects.SySTextBox()
        Me.txtMes = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.dgvNomina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblLabels_0
        '
        Me._lblLabels_0.AutoSize = True
        Me._lblLabels_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabels_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_0.Location = New System.Drawing.Point(328, 13)
        Me._lblLabels_0.Name = "_lblLabels_0"
        Me._lblLabels_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_0.Size = New System.Drawing.Size(46, 13)
        Me._lblLabels_0.TabIndex = 2
        Me._lblLabels_0.Text = "Periodo:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(540, 552)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 12
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseCompatibleTextRendering = True
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(332, 552)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 10
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cboPeriodo
        '
        Me.cboPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriodo.FormattingEnabled = True
        Me.cboPeriodo.Location = New System.Drawing.Point(380, 8)
        Me.cboPeriodo.Name = "cboPeriodo"
        Me.cboPeriodo.Size = New System.Drawing.Size(220, 21)
        Me.cboPeriodo.SyS.AllowNullValue = False
        Me.cboPeriodo.SyS.AutoTab = True
        Me.cboPeriodo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboPeriodo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboPeriodo.TabIndex = 3
        '
        'mskFechaNomina
        '
        Me.mskFechaNomina.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaNomina.Enabled = False
        Me.mskFechaNomina.Location = New System.Drawing.Point(764, 556)
        Me.mskFechaNomina.Mask = "##/##/####"
        Me.mskFechaNomina.Name = "mskFechaNomina"
        Me.mskFechaNomina.Size = New System.Drawing.Size(96, 20)
        Me.mskFechaNomina.SyS.AllowNullValue = False
        Me.mskFechaNomina.SyS.AutoSelect = True
        Me.mskFechaNomina.SyS.AutoTab = True
        Me.mskFechaNomina.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaNomina.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaNomina.SyS.MaxValue = Nothing
        Me.mskFechaNomina.SyS.MinValue = Nothing
        Me.mskFechaNomina.SyS.NullValue = ""
        Me.mskFechaNomina.TabIndex = 13
        Me.mskFechaNomina.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(612, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Fecha:"
        '
        'dgvNomina
        '
        Me.dgvNomina.AllowUserToAddRows = False
        Me.dgvNomina.AllowUserToDeleteRows = False
        Me.dgvNomina.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvNomina.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNomina.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvNomina.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_ter, Me.nit_ter, Me.nom_ter, Me.val_salario, Me.dia_trabajados, Me.bas_devengado})
        Me.dgvNomina.Location = New System.Drawing.Point(4, 40)
        Me.dgvNomina.Name = "dgvNomina"
        Me.dgvNomina.ReadOnly = True
        Me.dgvNomina.RowTemplate.Height = 18
        Me.dgvNomina.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvNomina.Size = New System.Drawing.Size(952, 504)
        Me.dgvNomina.TabIndex = 14
        '
        'cod_ter
        '
        Me.cod_ter.HeaderText = "Codigo"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_ter.Width = 50
        '
        'nit_ter
        '
        Me.nit_ter.HeaderText = "Identificación"
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        Me.nit_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nit_ter.Width = 80
        '
        'nom_ter
        '
        Me.nom_ter.HeaderText = "Nombre"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_ter.Width = 250
        '
        'val_salario
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.val_salario.DefaultCellStyle = DataGridViewCellStyle2
        Me.val_salario.HeaderText = "Salario básico"
        Me.val_salario.Name = "val_salario"
        Me.val_salario.ReadOnly = True
        Me.val_salario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dia_trabajados
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dia_trabajados.DefaultCellStyle = DataGridViewCellStyle3
        Me.dia_trabajados.HeaderText = "Dias trabajados"
        Me.dia_trabajados.Name = "dia_trabajados"
        Me.dia_trabajados.ReadOnly = True
        Me.dia_trabajados.Width = 90
        '
        'bas_devengado
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.bas_devengado.DefaultCellStyle = DataGridViewCellStyle4
        Me.bas_devengado.HeaderText = "Básico devengado"
        Me.bas_devengado.Name = "bas_devengado"
        Me.bas_devengado.ReadOnly = True
        Me.bas_devengado.Width = 120
        '
        'btnGenerar
        '
        Me.btnGenerar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerar.Location = New System.Drawing.Point(864, 4)
        Me.btnGenerar.Name = "btnGenerar"
        Me.btnGenerar.Size = New System.Drawing.Size(90, 28)
        Me.btnGenerar.TabIndex = 9
        Me.btnGenerar.Text = "Generar"
        Me.btnGenerar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sección:"
        '
        'cboSeccion
        '
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(61, 8)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(250, 21)
        Me.cboSeccion.SyS.AllowNullValue = False
        Me.cboSeccion.SyS.AutoTab = True
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.TabIndex = 1
        '
        'btnExportar
        '
        Me.btnExportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportar.Location = New System.Drawing.Point(436, 552)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(90, 28)
        Me.btnExportar.TabIndex = 11
        Me.btnExportar.Text = "&Exportar"
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'cboMes
        '
        Me.cboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMes.FormattingEnabled = True
        Me.cboMes.Location = New System.Drawing.Point(704, 8)
        Me.cboMes.Name = "cboMes"
        Me.cboMes.Size = New System.Drawing.Size(96, 21)
        Me.cboMes.SyS.AllowNullValue = False
        Me.cboMes.SyS.AutoTab = True
        Me.cboMes.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMes.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMes.TabIndex = 6
        '
        'txtAño
        '
        Me.txtAño.BackColor = System.Drawing.SystemColors.Control
        Me.txtAño.Enabled = False
        Me.txtAño.Location = New System.Drawing.Point(808, 8)
        Me.txtAño.MaxLength = 4
        Me.txtAño.Name = "txtAño"
        Me.txtAño.Size = New System.Drawing.Size(48, 20)
        Me.txtAño.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAño.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAño.SyS.FormatText = Nothing
        Me.txtAño.SyS.MaxValue = CType(0, Long)
        Me.txtAño.SyS.MinValue = CType(0, Long)
        Me.txtAño.TabIndex = 8
        Me.txtAño.TabStop = False
        Me.txtAño.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDia
        '
        Me.txtDia.BackColor = System.Drawing.SystemColors.Window
        Me.txtDia.Location = New System.Drawing.Point(660, 8)
        Me.txtDia.MaxLength = 2
        Me.txtDia.Name = "txtDia"
        Me.txtDia.Size = New System.Drawing.Size(36, 20)
        Me.txtDia.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDia.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDia.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.IsNumeric
        Me.txtDia.SyS.FormatText = Nothing
        Me.txtDia.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtDia.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtDia.SyS.NullValue = "0"
        Me.txtDia.TabIndex = 5
        Me.txtDia.Text = "0"
        Me.txtDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMes
        '
        Me.txtMes.BackColor = System.Drawing.SystemColors.Control
        Me.txtMes.Enabled = False
        Me.txtMes.Location = New System.Drawing.Point(704, 0)
        Me.txtMes.MaxLength = 15
        Me.txtMes.Name = "txtMes"
        Me.txtMes.Size = New System.Drawing.Size(96, 20)
        Me.txtMes.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtMes.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtMes.SyS.FormatText = Nothing
        Me.txtMes.SyS.MaxValue = CType(0, Long)
        Me.txtMes.SyS.MinValue = CType(0, Long)
        Me.txtMes.TabIndex = 7
        Me.txtMes.TabStop = False
        Me.txtMes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMes.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(708, 560)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Fecha:"
        Me.Label2.Visible = False
        '
        'frmGenerarNominaRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(962, 590)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMes)
        Me.Controls.Add(Me.txtMes)
        Me.Controls.Add(Me.txtAño)
        Me.Controls.Add(Me.txtDia)
        Me.Controls.Add(Me.btnExportar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboSeccion)
        Me.Controls.Add(Me.btnGenerar)
        Me.Controls.Add(Me.dgvNomina)
        Me.Controls.Add(Me.mskFechaNomina)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboPeriodo)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me._lblLabels_0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGenerarNominaRegistro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro generar nómina"
        CType(Me.dgvNomina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents _lblLabels_0 As System.Windows.Forms.Label
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents cboPeriodo As SySObjects.SySComboBox
    Friend WithEvents mskFechaNomina As SySObjects.SySMaskedTextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dgvNomina As System.Windows.Forms.DataGridView
    Friend WithEvents btnGenerar As System.Windows.Forms.Button
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_salario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dia_trabajados As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bas_devengado As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents cboMes As SySObjects.SySComboBox
    Friend WithEvents txtAño As SySObjects.SySTextBox
    Friend WithEvents txtDia As SySObjects.SySTextBox
    Friend WithEvents txtMes As SySObjects.SySTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
End Class
