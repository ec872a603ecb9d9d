<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCuentaTratamientoEspecialRegistro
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCuentaTratamientoEspecialRegistro))
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtIvaRetenemos = New SySObjects.SySTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIvaGenerado = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBancos = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIvaDescontable = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDeudores = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtActivo = New SySObjects.SySTextBox()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtExcInflacion = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtExcGastos = New SySObjects.SySTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtExcPatrimonio = New SySObjects.SySTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPerInflacion = New SySObjects.SySTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPerGastos = New SySObjects.SySTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPerPatrimonio = New SySObjects.SySTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCuentaPagar = New SySObjects.SySTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCuentaCobrar = New SySObjects.SySTextBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGuardar
        '
        Me.btnGuardar.Location = New System.Drawing.Point(174, 384)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(88, 26)
        Me.btnGuardar.TabIndex = 4
        Me.btnGuardar.Text = "&Guardar"
        Me.btnGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(282, 384)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtIvaRetenemos)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtIvaGenerado)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtBancos)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtIvaDescontable)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtDeudores)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtActivo)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 148)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(306, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Imp. Vta. Retenemos"
        '
        'txtIvaRetenemos
        '
        Me.txtIvaRetenemos.Location = New System.Drawing.Point(306, 119)
        Me.txtIvaRetenemos.MaxLength = 6
        Me.txtIvaRetenemos.Name = "txtIvaRetenemos"
        Me.txtIvaRetenemos.Size = New System.Drawing.Size(180, 20)
        Me.txtIvaRetenemos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIvaRetenemos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIvaRetenemos.SyS.FormatText = Nothing
        Me.txtIvaRetenemos.SyS.MaxValue = 0R
        Me.txtIvaRetenemos.SyS.MinValue = 0R
        Me.txtIvaRetenemos.TabIndex = 11
        Me.txtIvaRetenemos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(306, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "I.V.A. Generado:"
        '
        'txtIvaGenerado
        '
        Me.txtIvaGenerado.Location = New System.Drawing.Point(306, 75)
        Me.txtIvaGenerado.MaxLength = 25
        Me.txtIvaGenerado.Name = "txtIvaGenerado"
        Me.txtIvaGenerado.Size = New System.Drawing.Size(180, 20)
        Me.txtIvaGenerado.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIvaGenerado.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIvaGenerado.SyS.FormatText = Nothing
        Me.txtIvaGenerado.SyS.MaxValue = 0R
        Me.txtIvaGenerado.SyS.MinValue = 0R
        Me.txtIvaGenerado.TabIndex = 7
        Me.txtIvaGenerado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(306, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Cuentas de Bancos:"
        '
        'txtBancos
        '
        Me.txtBancos.Location = New System.Drawing.Point(306, 31)
        Me.txtBancos.MaxLength = 16
        Me.txtBancos.Name = "txtBancos"
        Me.txtBancos.Size = New System.Drawing.Size(180, 20)
        Me.txtBancos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtBancos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtBancos.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.dtCADENA
        Me.txtBancos.SyS.FormatText = Nothing
        Me.txtBancos.SyS.MaxValue = 9223372036854775807.0R
        Me.txtBancos.SyS.MinValue = -9223372036854775808.0R
        Me.txtBancos.TabIndex = 3
        Me.txtBancos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(50, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "IVA Descontable:"
        '
        'txtIvaDescontable
        '
        Me.txtIvaDescontable.Location = New System.Drawing.Point(50, 119)
        Me.txtIvaDescontable.MaxLength = 6
        Me.txtIvaDescontable.Name = "txtIvaDescontable"
        Me.txtIvaDescontable.Size = New System.Drawing.Size(180, 20)
        Me.txtIvaDescontable.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIvaDescontable.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIvaDescontable.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.dtCADENA
        Me.txtIvaDescontable.SyS.FormatText = Nothing
        Me.txtIvaDescontable.SyS.MaxValue = 9223372036854775807.0R
        Me.txtIvaDescontable.SyS.MinValue = -9223372036854775808.0R
        Me.txtIvaDescontable.TabIndex = 9
        Me.txtIvaDescontable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(50, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Cuenta de Deudores:"
        '
        'txtDeudores
        '
        Me.txtDeudores.Location = New System.Drawing.Point(50, 75)
        Me.txtDeudores.MaxLength = 6
        Me.txtDeudores.Name = "txtDeudores"
        Me.txtDeudores.Size = New System.Drawing.Size(180, 20)
        Me.txtDeudores.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDeudores.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDeudores.SyS.FormatText = Nothing
        Me.txtDeudores.SyS.MaxValue = 0R
        Me.txtDeudores.SyS.MinValue = 0R
        Me.txtDeudores.TabIndex = 5
        Me.txtDeudores.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Activo Disponible"
        '
        'txtActivo
        '
        Me.txtActivo.BackColor = System.Drawing.SystemColors.Window
        Me.txtActivo.Location = New System.Drawing.Point(50, 31)
        Me.txtActivo.MaxLength = 3
        Me.txtActivo.Name = "txtActivo"
        Me.txtActivo.Size = New System.Drawing.Size(180, 20)
        Me.txtActivo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtActivo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtActivo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.dtCADENA
        Me.txtActivo.SyS.FormatText = Nothing
        Me.txtActivo.SyS.MaxValue = 9223372036854775807.0R
        Me.txtActivo.SyS.MinValue = -9223372036854775808.0R
        Me.txtActivo.TabIndex = 1
        Me.txtActivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb})
        Me.stb.Location = New System.Drawing.Point(0, 419)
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
        Me.GroupBox2.Controls.Add(Me.txtExcInflacion)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtExcGastos)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtExcPatrimonio)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 156)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(536, 72)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Excedente del Ejercicio"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(193, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Inflación:"
        '
        'txtExcInflacion
        '
        Me.txtExcInflacion.Location = New System.Drawing.Point(193, 36)
        Me.txtExcInflacion.MaxLength = 16
        Me.txtExcInflacion.Name = "txtExcInflacion"
        Me.txtExcInflacion.Size = New System.Drawing.Size(156, 20)
        Me.txtExcInflacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtExcInflacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtExcInflacion.SyS.FormatText = Nothing
        Me.txtExcInflacion.SyS.MaxValue = 0R
        Me.txtExcInflacion.SyS.MinValue = 0R
        Me.txtExcInflacion.TabIndex = 3
        Me.txtExcInflacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(368, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "De gastos:"
        '
        'txtExcGastos
        '
        Me.txtExcGastos.Location = New System.Drawing.Point(368, 36)
        Me.txtExcGastos.MaxLength = 6
        Me.txtExcGastos.Name = "txtExcGastos"
        Me.txtExcGastos.Size = New System.Drawing.Size(156, 20)
        Me.txtExcGastos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtExcGastos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtExcGastos.SyS.FormatText = Nothing
        Me.txtExcGastos.SyS.MaxValue = 0R
        Me.txtExcGastos.SyS.MinValue = 0R
        Me.txtExcGastos.TabIndex = 5
        Me.txtExcGastos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Patrimonio:"
        '
        'txtExcPatrimonio
        '
        Me.txtExcPatrimonio.Location = New System.Drawing.Point(16, 36)
        Me.txtExcPatrimonio.MaxLength = 6
        Me.txtExcPatrimonio.Name = "txtExcPatrimonio"
        Me.txtExcPatrimonio.Size = New System.Drawing.Size(156, 20)
        Me.txtExcPatrimonio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtExcPatrimonio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtExcPatrimonio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.dtCADENA
        Me.txtExcPatrimonio.SyS.FormatText = Nothing
        Me.txtExcPatrimonio.SyS.MaxValue = 9223372036854775807.0R
        Me.txtExcPatrimonio.SyS.MinValue = -9223372036854775808.0R
        Me.txtExcPatrimonio.TabIndex = 1
        Me.txtExcPatrimonio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtPerInflacion)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtPerGastos)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtPerPatrimonio)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 232)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(536, 72)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pérdidas del Ejercicio"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(193, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Inflación:"
        '
        'txtPerInflacion
        '
        Me.txtPerInflacion.Location = New System.Drawing.Point(193, 36)
        Me.txtPerInflacion.MaxLength = 16
        Me.txtPerInflacion.Name = "txtPerInflacion"
        Me.txtPerInflacion.Size = New System.Drawing.Size(156, 20)
        Me.txtPerInflacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPerInflacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPerInflacion.SyS.FormatText = Nothing
        Me.txtPerInflacion.SyS.MaxValue = 0R
        Me.txtPerInflacion.SyS.MinValue = 0R
        Me.txtPerInflacion.TabIndex = 3
        Me.txtPerInflacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(368, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "De gastos:"
        '
        'txtPerGastos
        '
        Me.txtPerGastos.Location = New System.Drawing.Point(368, 36)
        Me.txtPerGastos.MaxLength = 6
        Me.txtPerGastos.Name = "txtPerGastos"
        Me.txtPerGastos.Size = New System.Drawing.Size(156, 20)
        Me.txtPerGastos.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPerGastos.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPerGastos.SyS.FormatText = Nothing
        Me.txtPerGastos.SyS.MaxValue = 0R
        Me.txtPerGastos.SyS.MinValue = 0R
        Me.txtPerGastos.TabIndex = 5
        Me.txtPerGastos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Patrimonio:"
        '
        'txtPerPatrimonio
        '
        Me.txtPerPatrimonio.Location = New System.Drawing.Point(16, 36)
        Me.txtPerPatrimonio.MaxLength = 6
        Me.txtPerPatrimonio.Name = "txtPerPatrimonio"
        Me.txtPerPatrimonio.Size = New System.Drawing.Size(156, 20)
        Me.txtPerPatrimonio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtPerPatrimonio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtPerPatrimonio.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.dtCADENA
        Me.txtPerPatrimonio.SyS.FormatText = Nothing
        Me.txtPerPatrimonio.SyS.MaxValue = 9223372036854775807.0R
        Me.txtPerPatrimonio.SyS.MinValue = -9223372036854775808.0R
        Me.txtPerPatrimonio.TabIndex = 1
        Me.txtPerPatrimonio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.txtCuentaPagar)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.txtCuentaCobrar)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 304)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(536, 64)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(306, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(98, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Cuentas por Pagar:"
        '
        'txtCuentaPagar
        '
        Me.txtCuentaPagar.Location = New System.Drawing.Point(306, 32)
        Me.txtCuentaPagar.MaxLength = 16
        Me.txtCuentaPagar.Name = "txtCuentaPagar"
        Me.txtCuentaPagar.Size = New System.Drawing.Size(180, 20)
        Me.txtCuentaPagar.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaPagar.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaPagar.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.dtCADENA
        Me.txtCuentaPagar.SyS.FormatText = Nothing
        Me.txtCuentaPagar.SyS.MaxValue = 9223372036854775807.0R
        Me.txtCuentaPagar.SyS.MinValue = -9223372036854775808.0R
        Me.txtCuentaPagar.TabIndex = 3
        Me.txtCuentaPagar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(50, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(101, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Cuentas por Cobrar:"
        '
        'txtCuentaCobrar
        '
        Me.txtCuentaCobrar.BackColor = System.Drawing.SystemColors.Window
        Me.txtCuentaCobrar.Location = New System.Drawing.Point(50, 32)
        Me.txtCuentaCobrar.MaxLength = 3
        Me.txtCuentaCobrar.Name = "txtCuentaCobrar"
        Me.txtCuentaCobrar.Size = New System.Drawing.Size(180, 20)
        Me.txtCuentaCobrar.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuentaCobrar.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuentaCobrar.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.dtCADENA
        Me.txtCuentaCobrar.SyS.FormatText = Nothing
        Me.txtCuentaCobrar.SyS.MaxValue = 9223372036854775807.0R
        Me.txtCuentaCobrar.SyS.MinValue = -9223372036854775808.0R
        Me.txtCuentaCobrar.TabIndex = 1
        Me.txtCuentaCobrar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn4.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn5.HeaderText = "Exámen"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 200
        '
        'frmCuentaTratamientoEspecialRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(545, 441)
        Me.Controls.Add(Me.GroupBox4)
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
        Me.Name = "frmCuentaTratamientoEspecialRegistro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cuentas de Tratamiento Especial"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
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
    Friend WithEvents txtActivo As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIvaDescontable As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDeudores As SySObjects.SySTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBancos As SySObjects.SySTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIvaGenerado As SySObjects.SySTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtExcInflacion As SySObjects.SySTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtExcGastos As SySObjects.SySTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtExcPatrimonio As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtIvaRetenemos As SySObjects.SySTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPerInflacion As SySObjects.SySTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPerGastos As SySObjects.SySTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPerPatrimonio As SySObjects.SySTextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtCuentaPagar As SySObjects.SySTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCuentaCobrar As SySObjects.SySTextBox
End Class
