<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmgraficasRegistro1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtDepartamento = New SySObjects.SySTextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.txtpais = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtbase_enero = New SySObjects.SySTextBox()
        Me.txtmeta_enero = New SySObjects.SySTextBox()
        Me.txtvalor_enero = New SySObjects.SySTextBox()
        Me.txtvalor_febrero = New SySObjects.SySTextBox()
        Me.txtmeta_febrero = New SySObjects.SySTextBox()
        Me.txtbase_febrero = New SySObjects.SySTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtvalor_marzo = New SySObjects.SySTextBox()
        Me.txtmeta_marzo = New SySObjects.SySTextBox()
        Me.txtbase_marzo = New SySObjects.SySTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtvalor_abril = New SySObjects.SySTextBox()
        Me.txtmeta_abril = New SySObjects.SySTextBox()
        Me.txtbase_abril = New SySObjects.SySTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtvalor_mayo = New SySObjects.SySTextBox()
        Me.txtmeta_mayo = New SySObjects.SySTextBox()
        Me.txtbase_mayo = New SySObjects.SySTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtvalor_junio = New SySObjects.SySTextBox()
        Me.txtmeta_junio = New SySObjects.SySTextBox()
        Me.txtbase_junio = New SySObjects.SySTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtvalor_julio = New SySObjects.SySTextBox()
        Me.txtmeta_julio = New SySObjects.SySTextBox()
        Me.txtbase_julio = New SySObjects.SySTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtvalor_agosto = New SySObjects.SySTextBox()
        Me.txtmeta_agosto = New SySObjects.SySTextBox()
        Me.txtbase_agosto = New SySObjects.SySTextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtvalor_septiembre = New SySObjects.SySTextBox()
        Me.txtmeta_septiembre = New SySObjects.SySTextBox()
        Me.txtbase_septiembre = New SySObjects.SySTextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtvalor_octubre = New SySObjects.SySTextBox()
        Me.txtmeta_octubre = New SySObjects.SySTextBox()
        Me.txtbase_octubre = New SySObjects.SySTextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtvalor_noviembre = New SySObjects.SySTextBox()
        Me.txtmeta_noviembre = New SySObjects.SySTextBox()
        Me.txtbase_noviembre = New SySObjects.SySTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtvalor_diciembre = New SySObjects.SySTextBox()
        Me.txtmeta_diciembre = New SySObjects.SySTextBox()
        Me.txtbase_diciembre = New SySObjects.SySTextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtpeso = New SySObjects.SySTextBox()
        Me.txtresponsable = New SySObjects.SySTextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtdetalle = New SySObjects.SySTextBox()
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
        Me.Label2.Location = New System.Drawing.Point(12, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Informe:"
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(78, 5)
        Me.txtCodigo.MaxLength = 2
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(53, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.MaxValue = 0.0R
        Me.txtCodigo.SyS.MinValue = 0.0R
        Me.txtCodigo.TabIndex = 2
        '
        'txtDepartamento
        '
        Me.txtDepartamento.Location = New System.Drawing.Point(78, 36)
        Me.txtDepartamento.MaxLength = 30
        Me.txtDepartamento.Name = "txtDepartamento"
        Me.txtDepartamento.Size = New System.Drawing.Size(347, 20)
        Me.txtDepartamento.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDepartamento.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDepartamento.SyS.MaxValue = 0.0R
        Me.txtDepartamento.SyS.MinValue = 0.0R
        Me.txtDepartamento.TabIndex = 3
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(202, 158)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 9
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'txtpais
        '
        Me.txtpais.Location = New System.Drawing.Point(78, 132)
        Me.txtpais.MaxLength = 30
        Me.txtpais.Name = "txtpais"
        Me.txtpais.Size = New System.Drawing.Size(71, 20)
        Me.txtpais.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtpais.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtpais.SyS.MaxValue = 0.0R
        Me.txtpais.SyS.MinValue = 0.0R
        Me.txtpais.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Valor Minimo:"
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(106, 158)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 8
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(171, 202)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Meta :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(288, 211)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "valor :"
        '
        'txtbase_enero
        '
        Me.txtbase_enero.Location = New System.Drawing.Point(75, 211)
        Me.txtbase_enero.MaxLength = 15
        Me.txtbase_enero.Name = "txtbase_enero"
        Me.txtbase_enero.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_enero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_enero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_enero.SyS.MaxValue = 0.0R
        Me.txtbase_enero.SyS.MinValue = 0.0R
        Me.txtbase_enero.TabIndex = 15
        '
        'txtmeta_enero
        '
        Me.txtmeta_enero.Location = New System.Drawing.Point(196, 198)
        Me.txtmeta_enero.MaxLength = 15
        Me.txtmeta_enero.Name = "txtmeta_enero"
        Me.txtmeta_enero.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_enero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_enero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_enero.SyS.MaxValue = 0.0R
        Me.txtmeta_enero.SyS.MinValue = 0.0R
        Me.txtmeta_enero.TabIndex = 16
        '
        'txtvalor_enero
        '
        Me.txtvalor_enero.Enabled = False
        Me.txtvalor_enero.Location = New System.Drawing.Point(323, 191)
        Me.txtvalor_enero.MaxLength = 2
        Me.txtvalor_enero.Name = "txtvalor_enero"
        Me.txtvalor_enero.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_enero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_enero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_enero.SyS.MaxValue = 0.0R
        Me.txtvalor_enero.SyS.MinValue = 0.0R
        Me.txtvalor_enero.TabIndex = 17
        '
        'txtvalor_febrero
        '
        Me.txtvalor_febrero.Enabled = False
        Me.txtvalor_febrero.Location = New System.Drawing.Point(323, 191)
        Me.txtvalor_febrero.MaxLength = 2
        Me.txtvalor_febrero.Name = "txtvalor_febrero"
        Me.txtvalor_febrero.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_febrero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_febrero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_febrero.SyS.MaxValue = 0.0R
        Me.txtvalor_febrero.SyS.MinValue = 0.0R
        Me.txtvalor_febrero.TabIndex = 23
        '
        'txtmeta_febrero
        '
        Me.txtmeta_febrero.Location = New System.Drawing.Point(204, 192)
        Me.txtmeta_febrero.MaxLength = 10
        Me.txtmeta_febrero.Name = "txtmeta_febrero"
        Me.txtmeta_febrero.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_febrero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_febrero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_febrero.SyS.MaxValue = 0.0R
        Me.txtmeta_febrero.SyS.MinValue = 0.0R
        Me.txtmeta_febrero.TabIndex = 22
        '
        'txtbase_febrero
        '
        Me.txtbase_febrero.Enabled = False
        Me.txtbase_febrero.Location = New System.Drawing.Point(76, 192)
        Me.txtbase_febrero.MaxLength = 15
        Me.txtbase_febrero.Name = "txtbase_febrero"
        Me.txtbase_febrero.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_febrero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_febrero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_febrero.SyS.MaxValue = 0.0R
        Me.txtbase_febrero.SyS.MinValue = 0.0R
        Me.txtbase_febrero.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(288, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "valor :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(171, 195)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Meta :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 195)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Base Febrero:"
        '
        'txtvalor_marzo
        '
        Me.txtvalor_marzo.Enabled = False
        Me.txtvalor_marzo.Location = New System.Drawing.Point(323, 217)
        Me.txtvalor_marzo.MaxLength = 2
        Me.txtvalor_marzo.Name = "txtvalor_marzo"
        Me.txtvalor_marzo.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_marzo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_marzo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_marzo.SyS.MaxValue = 0.0R
        Me.txtvalor_marzo.SyS.MinValue = 0.0R
        Me.txtvalor_marzo.TabIndex = 29
        '
        'txtmeta_marzo
        '
        Me.txtmeta_marzo.Location = New System.Drawing.Point(204, 218)
        Me.txtmeta_marzo.MaxLength = 2
        Me.txtmeta_marzo.Name = "txtmeta_marzo"
        Me.txtmeta_marzo.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_marzo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_marzo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_marzo.SyS.MaxValue = 0.0R
        Me.txtmeta_marzo.SyS.MinValue = 0.0R
        Me.txtmeta_marzo.TabIndex = 28
        '
        'txtbase_marzo
        '
        Me.txtbase_marzo.Enabled = False
        Me.txtbase_marzo.Location = New System.Drawing.Point(76, 218)
        Me.txtbase_marzo.MaxLength = 15
        Me.txtbase_marzo.Name = "txtbase_marzo"
        Me.txtbase_marzo.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_marzo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_marzo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_marzo.SyS.MaxValue = 0.0R
        Me.txtbase_marzo.SyS.MinValue = 0.0R
        Me.txtbase_marzo.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(288, 218)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "valor :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(171, 221)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Meta :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 221)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Base marzo:"
        '
        'txtvalor_abril
        '
        Me.txtvalor_abril.Enabled = False
        Me.txtvalor_abril.Location = New System.Drawing.Point(323, 243)
        Me.txtvalor_abril.MaxLength = 2
        Me.txtvalor_abril.Name = "txtvalor_abril"
        Me.txtvalor_abril.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_abril.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_abril.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_abril.SyS.MaxValue = 0.0R
        Me.txtvalor_abril.SyS.MinValue = 0.0R
        Me.txtvalor_abril.TabIndex = 35
        '
        'txtmeta_abril
        '
        Me.txtmeta_abril.Location = New System.Drawing.Point(204, 244)
        Me.txtmeta_abril.MaxLength = 15
        Me.txtmeta_abril.Name = "txtmeta_abril"
        Me.txtmeta_abril.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_abril.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_abril.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_abril.SyS.MaxValue = 0.0R
        Me.txtmeta_abril.SyS.MinValue = 0.0R
        Me.txtmeta_abril.TabIndex = 34
        '
        'txtbase_abril
        '
        Me.txtbase_abril.Enabled = False
        Me.txtbase_abril.Location = New System.Drawing.Point(76, 244)
        Me.txtbase_abril.MaxLength = 15
        Me.txtbase_abril.Name = "txtbase_abril"
        Me.txtbase_abril.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_abril.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_abril.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_abril.SyS.MaxValue = 0.0R
        Me.txtbase_abril.SyS.MinValue = 0.0R
        Me.txtbase_abril.TabIndex = 33
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(288, 244)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "valor :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(171, 247)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Meta :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 247)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Base abril:"
        '
        'txtvalor_mayo
        '
        Me.txtvalor_mayo.Enabled = False
        Me.txtvalor_mayo.Location = New System.Drawing.Point(323, 269)
        Me.txtvalor_mayo.MaxLength = 2
        Me.txtvalor_mayo.Name = "txtvalor_mayo"
        Me.txtvalor_mayo.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_mayo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_mayo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_mayo.SyS.MaxValue = 0.0R
        Me.txtvalor_mayo.SyS.MinValue = 0.0R
        Me.txtvalor_mayo.TabIndex = 41
        '
        'txtmeta_mayo
        '
        Me.txtmeta_mayo.Location = New System.Drawing.Point(204, 270)
        Me.txtmeta_mayo.MaxLength = 15
        Me.txtmeta_mayo.Name = "txtmeta_mayo"
        Me.txtmeta_mayo.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_mayo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_mayo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_mayo.SyS.MaxValue = 0.0R
        Me.txtmeta_mayo.SyS.MinValue = 0.0R
        Me.txtmeta_mayo.TabIndex = 40
        '
        'txtbase_mayo
        '
        Me.txtbase_mayo.Enabled = False
        Me.txtbase_mayo.Location = New System.Drawing.Point(76, 270)
        Me.txtbase_mayo.MaxLength = 15
        Me.txtbase_mayo.Name = "txtbase_mayo"
        Me.txtbase_mayo.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_mayo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_mayo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_mayo.SyS.MaxValue = 0.0R
        Me.txtbase_mayo.SyS.MinValue = 0.0R
        Me.txtbase_mayo.TabIndex = 39
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(288, 270)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 13)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "valor :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(171, 273)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 13)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "Meta :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 273)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 13)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "Base mayo:"
        '
        'txtvalor_junio
        '
        Me.txtvalor_junio.Enabled = False
        Me.txtvalor_junio.Location = New System.Drawing.Point(323, 296)
        Me.txtvalor_junio.MaxLength = 2
        Me.txtvalor_junio.Name = "txtvalor_junio"
        Me.txtvalor_junio.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_junio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_junio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_junio.SyS.MaxValue = 0.0R
        Me.txtvalor_junio.SyS.MinValue = 0.0R
        Me.txtvalor_junio.TabIndex = 47
        '
        'txtmeta_junio
        '
        Me.txtmeta_junio.Location = New System.Drawing.Point(204, 297)
        Me.txtmeta_junio.MaxLength = 15
        Me.txtmeta_junio.Name = "txtmeta_junio"
        Me.txtmeta_junio.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_junio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_junio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_junio.SyS.MaxValue = 0.0R
        Me.txtmeta_junio.SyS.MinValue = 0.0R
        Me.txtmeta_junio.TabIndex = 46
        '
        'txtbase_junio
        '
        Me.txtbase_junio.Enabled = False
        Me.txtbase_junio.Location = New System.Drawing.Point(76, 297)
        Me.txtbase_junio.MaxLength = 15
        Me.txtbase_junio.Name = "txtbase_junio"
        Me.txtbase_junio.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_junio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_junio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_junio.SyS.MaxValue = 0.0R
        Me.txtbase_junio.SyS.MinValue = 0.0R
        Me.txtbase_junio.TabIndex = 45
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(288, 297)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 13)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "valor :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(171, 300)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 13)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "Meta :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 300)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(59, 13)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Base junio:"
        '
        'txtvalor_julio
        '
        Me.txtvalor_julio.Enabled = False
        Me.txtvalor_julio.Location = New System.Drawing.Point(323, 322)
        Me.txtvalor_julio.MaxLength = 2
        Me.txtvalor_julio.Name = "txtvalor_julio"
        Me.txtvalor_julio.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_julio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_julio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_julio.SyS.MaxValue = 0.0R
        Me.txtvalor_julio.SyS.MinValue = 0.0R
        Me.txtvalor_julio.TabIndex = 53
        '
        'txtmeta_julio
        '
        Me.txtmeta_julio.Location = New System.Drawing.Point(204, 323)
        Me.txtmeta_julio.MaxLength = 15
        Me.txtmeta_julio.Name = "txtmeta_julio"
        Me.txtmeta_julio.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_julio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_julio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_julio.SyS.MaxValue = 0.0R
        Me.txtmeta_julio.SyS.MinValue = 0.0R
        Me.txtmeta_julio.TabIndex = 52
        '
        'txtbase_julio
        '
        Me.txtbase_julio.Enabled = False
        Me.txtbase_julio.Location = New System.Drawing.Point(76, 323)
        Me.txtbase_julio.MaxLength = 15
        Me.txtbase_julio.Name = "txtbase_julio"
        Me.txtbase_julio.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_julio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_julio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_julio.SyS.MaxValue = 0.0R
        Me.txtbase_julio.SyS.MinValue = 0.0R
        Me.txtbase_julio.TabIndex = 51
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(288, 323)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(36, 13)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "valor :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(171, 326)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 13)
        Me.Label23.TabIndex = 49
        Me.Label23.Text = "Meta :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 326)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 13)
        Me.Label24.TabIndex = 48
        Me.Label24.Text = "Base julio:"
        '
        'txtvalor_agosto
        '
        Me.txtvalor_agosto.Enabled = False
        Me.txtvalor_agosto.Location = New System.Drawing.Point(323, 348)
        Me.txtvalor_agosto.MaxLength = 2
        Me.txtvalor_agosto.Name = "txtvalor_agosto"
        Me.txtvalor_agosto.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_agosto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_agosto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_agosto.SyS.MaxValue = 0.0R
        Me.txtvalor_agosto.SyS.MinValue = 0.0R
        Me.txtvalor_agosto.TabIndex = 59
        '
        'txtmeta_agosto
        '
        Me.txtmeta_agosto.Location = New System.Drawing.Point(204, 349)
        Me.txtmeta_agosto.MaxLength = 15
        Me.txtmeta_agosto.Name = "txtmeta_agosto"
        Me.txtmeta_agosto.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_agosto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_agosto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_agosto.SyS.MaxValue = 0.0R
        Me.txtmeta_agosto.SyS.MinValue = 0.0R
        Me.txtmeta_agosto.TabIndex = 58
        '
        'txtbase_agosto
        '
        Me.txtbase_agosto.Enabled = False
        Me.txtbase_agosto.Location = New System.Drawing.Point(76, 349)
        Me.txtbase_agosto.MaxLength = 15
        Me.txtbase_agosto.Name = "txtbase_agosto"
        Me.txtbase_agosto.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_agosto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_agosto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_agosto.SyS.MaxValue = 0.0R
        Me.txtbase_agosto.SyS.MinValue = 0.0R
        Me.txtbase_agosto.TabIndex = 57
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(288, 349)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(36, 13)
        Me.Label25.TabIndex = 56
        Me.Label25.Text = "valor :"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(171, 352)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(37, 13)
        Me.Label26.TabIndex = 55
        Me.Label26.Text = "Meta :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 352)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(69, 13)
        Me.Label27.TabIndex = 54
        Me.Label27.Text = "Base agosto:"
        '
        'txtvalor_septiembre
        '
        Me.txtvalor_septiembre.Enabled = False
        Me.txtvalor_septiembre.Location = New System.Drawing.Point(323, 374)
        Me.txtvalor_septiembre.MaxLength = 2
        Me.txtvalor_septiembre.Name = "txtvalor_septiembre"
        Me.txtvalor_septiembre.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_septiembre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_septiembre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_septiembre.SyS.MaxValue = 0.0R
        Me.txtvalor_septiembre.SyS.MinValue = 0.0R
        Me.txtvalor_septiembre.TabIndex = 65
        '
        'txtmeta_septiembre
        '
        Me.txtmeta_septiembre.Location = New System.Drawing.Point(204, 375)
        Me.txtmeta_septiembre.MaxLength = 15
        Me.txtmeta_septiembre.Name = "txtmeta_septiembre"
        Me.txtmeta_septiembre.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_septiembre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_septiembre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_septiembre.SyS.MaxValue = 0.0R
        Me.txtmeta_septiembre.SyS.MinValue = 0.0R
        Me.txtmeta_septiembre.TabIndex = 64
        '
        'txtbase_septiembre
        '
        Me.txtbase_septiembre.Enabled = False
        Me.txtbase_septiembre.Location = New System.Drawing.Point(76, 375)
        Me.txtbase_septiembre.MaxLength = 15
        Me.txtbase_septiembre.Name = "txtbase_septiembre"
        Me.txtbase_septiembre.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_septiembre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_septiembre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_septiembre.SyS.MaxValue = 0.0R
        Me.txtbase_septiembre.SyS.MinValue = 0.0R
        Me.txtbase_septiembre.TabIndex = 63
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(288, 375)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(36, 13)
        Me.Label28.TabIndex = 62
        Me.Label28.Text = "valor :"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(171, 378)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(37, 13)
        Me.Label29.TabIndex = 61
        Me.Label29.Text = "Meta :"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(10, 378)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(88, 13)
        Me.Label30.TabIndex = 60
        Me.Label30.Text = "Base septiembre:"
        '
        'txtvalor_octubre
        '
        Me.txtvalor_octubre.Enabled = False
        Me.txtvalor_octubre.Location = New System.Drawing.Point(323, 400)
        Me.txtvalor_octubre.MaxLength = 2
        Me.txtvalor_octubre.Name = "txtvalor_octubre"
        Me.txtvalor_octubre.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_octubre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_octubre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_octubre.SyS.MaxValue = 0.0R
        Me.txtvalor_octubre.SyS.MinValue = 0.0R
        Me.txtvalor_octubre.TabIndex = 71
        '
        'txtmeta_octubre
        '
        Me.txtmeta_octubre.Location = New System.Drawing.Point(204, 401)
        Me.txtmeta_octubre.MaxLength = 15
        Me.txtmeta_octubre.Name = "txtmeta_octubre"
        Me.txtmeta_octubre.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_octubre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_octubre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_octubre.SyS.MaxValue = 0.0R
        Me.txtmeta_octubre.SyS.MinValue = 0.0R
        Me.txtmeta_octubre.TabIndex = 70
        '
        'txtbase_octubre
        '
        Me.txtbase_octubre.Enabled = False
        Me.txtbase_octubre.Location = New System.Drawing.Point(76, 401)
        Me.txtbase_octubre.MaxLength = 15
        Me.txtbase_octubre.Name = "txtbase_octubre"
        Me.txtbase_octubre.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_octubre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_octubre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_octubre.SyS.MaxValue = 0.0R
        Me.txtbase_octubre.SyS.MinValue = 0.0R
        Me.txtbase_octubre.TabIndex = 69
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(288, 401)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(36, 13)
        Me.Label31.TabIndex = 68
        Me.Label31.Text = "valor :"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(171, 404)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(37, 13)
        Me.Label32.TabIndex = 67
        Me.Label32.Text = "Meta :"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(10, 404)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(73, 13)
        Me.Label33.TabIndex = 66
        Me.Label33.Text = "Base octubre:"
        '
        'txtvalor_noviembre
        '
        Me.txtvalor_noviembre.Enabled = False
        Me.txtvalor_noviembre.Location = New System.Drawing.Point(323, 426)
        Me.txtvalor_noviembre.MaxLength = 2
        Me.txtvalor_noviembre.Name = "txtvalor_noviembre"
        Me.txtvalor_noviembre.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_noviembre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_noviembre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_noviembre.SyS.MaxValue = 0.0R
        Me.txtvalor_noviembre.SyS.MinValue = 0.0R
        Me.txtvalor_noviembre.TabIndex = 77
        '
        'txtmeta_noviembre
        '
        Me.txtmeta_noviembre.Location = New System.Drawing.Point(204, 427)
        Me.txtmeta_noviembre.MaxLength = 15
        Me.txtmeta_noviembre.Name = "txtmeta_noviembre"
        Me.txtmeta_noviembre.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_noviembre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_noviembre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_noviembre.SyS.MaxValue = 0.0R
        Me.txtmeta_noviembre.SyS.MinValue = 0.0R
        Me.txtmeta_noviembre.TabIndex = 76
        '
        'txtbase_noviembre
        '
        Me.txtbase_noviembre.Enabled = False
        Me.txtbase_noviembre.Location = New System.Drawing.Point(76, 427)
        Me.txtbase_noviembre.MaxLength = 15
        Me.txtbase_noviembre.Name = "txtbase_noviembre"
        Me.txtbase_noviembre.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_noviembre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_noviembre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_noviembre.SyS.MaxValue = 0.0R
        Me.txtbase_noviembre.SyS.MinValue = 0.0R
        Me.txtbase_noviembre.TabIndex = 75
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(288, 427)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(36, 13)
        Me.Label34.TabIndex = 74
        Me.Label34.Text = "valor :"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(171, 430)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(37, 13)
        Me.Label35.TabIndex = 73
        Me.Label35.Text = "Meta :"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(10, 430)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(86, 13)
        Me.Label36.TabIndex = 72
        Me.Label36.Text = "Base noviembre:"
        '
        'txtvalor_diciembre
        '
        Me.txtvalor_diciembre.Enabled = False
        Me.txtvalor_diciembre.Location = New System.Drawing.Point(323, 452)
        Me.txtvalor_diciembre.MaxLength = 2
        Me.txtvalor_diciembre.Name = "txtvalor_diciembre"
        Me.txtvalor_diciembre.Size = New System.Drawing.Size(102, 20)
        Me.txtvalor_diciembre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtvalor_diciembre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtvalor_diciembre.SyS.MaxValue = 0.0R
        Me.txtvalor_diciembre.SyS.MinValue = 0.0R
        Me.txtvalor_diciembre.TabIndex = 83
        '
        'txtmeta_diciembre
        '
        Me.txtmeta_diciembre.Location = New System.Drawing.Point(204, 453)
        Me.txtmeta_diciembre.MaxLength = 15
        Me.txtmeta_diciembre.Name = "txtmeta_diciembre"
        Me.txtmeta_diciembre.Size = New System.Drawing.Size(86, 20)
        Me.txtmeta_diciembre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtmeta_diciembre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtmeta_diciembre.SyS.MaxValue = 0.0R
        Me.txtmeta_diciembre.SyS.MinValue = 0.0R
        Me.txtmeta_diciembre.TabIndex = 82
        '
        'txtbase_diciembre
        '
        Me.txtbase_diciembre.Enabled = False
        Me.txtbase_diciembre.Location = New System.Drawing.Point(76, 453)
        Me.txtbase_diciembre.MaxLength = 15
        Me.txtbase_diciembre.Name = "txtbase_diciembre"
        Me.txtbase_diciembre.Size = New System.Drawing.Size(90, 20)
        Me.txtbase_diciembre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtbase_diciembre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtbase_diciembre.SyS.MaxValue = 0.0R
        Me.txtbase_diciembre.SyS.MinValue = 0.0R
        Me.txtbase_diciembre.TabIndex = 81
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(288, 453)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(36, 13)
        Me.Label37.TabIndex = 80
        Me.Label37.Text = "valor :"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(171, 456)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(37, 13)
        Me.Label38.TabIndex = 79
        Me.Label38.Text = "Meta :"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(10, 456)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(82, 13)
        Me.Label39.TabIndex = 78
        Me.Label39.Text = "Base diciembre:"
        '
        'txtpeso
        '
        Me.txtpeso.Location = New System.Drawing.Point(194, 132)
        Me.txtpeso.MaxLength = 30
        Me.txtpeso.Name = "txtpeso"
        Me.txtpeso.Size = New System.Drawing.Size(38, 20)
        Me.txtpeso.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtpeso.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtpeso.SyS.MaxValue = 0.0R
        Me.txtpeso.SyS.MinValue = 0.0R
        Me.txtpeso.TabIndex = 85
        Me.txtpeso.Visible = False
        '
        'txtresponsable
        '
        Me.txtresponsable.Location = New System.Drawing.Point(306, 132)
        Me.txtresponsable.MaxLength = 30
        Me.txtresponsable.Name = "txtresponsable"
        Me.txtresponsable.Size = New System.Drawing.Size(119, 20)
        Me.txtresponsable.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtresponsable.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtresponsable.SyS.MaxValue = 0.0R
        Me.txtresponsable.SyS.MinValue = 0.0R
        Me.txtresponsable.TabIndex = 87
        Me.txtresponsable.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(11, 80)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(66, 13)
        Me.Label42.TabIndex = 88
        Me.Label42.Text = "Descripcion:"
        '
        'txtdetalle
        '
        Me.txtdetalle.BackColor = System.Drawing.SystemColors.Window
        Me.txtdetalle.Location = New System.Drawing.Point(78, 62)
        Me.txtdetalle.MaxLength = 500
        Me.txtdetalle.Multiline = True
        Me.txtdetalle.Name = "txtdetalle"
        Me.txtdetalle.Size = New System.Drawing.Size(347, 64)
        Me.txtdetalle.SyS.AutoTab = False
        Me.txtdetalle.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtdetalle.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtdetalle.SyS.FormatText = Nothing
        Me.txtdetalle.SyS.MaxValue = 0.0R
        Me.txtdetalle.SyS.MinValue = 0.0R
        Me.txtdetalle.TabIndex = 89
        '
        'frmgraficasRegistro1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(437, 189)
        Me.Controls.Add(Me.txtdetalle)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.txtresponsable)
        Me.Controls.Add(Me.txtpeso)
        Me.Controls.Add(Me.txtvalor_diciembre)
        Me.Controls.Add(Me.txtmeta_diciembre)
        Me.Controls.Add(Me.txtbase_diciembre)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.txtvalor_noviembre)
        Me.Controls.Add(Me.txtmeta_noviembre)
        Me.Controls.Add(Me.txtbase_noviembre)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.txtvalor_octubre)
        Me.Controls.Add(Me.txtmeta_octubre)
        Me.Controls.Add(Me.txtbase_octubre)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txtvalor_septiembre)
        Me.Controls.Add(Me.txtmeta_septiembre)
        Me.Controls.Add(Me.txtbase_septiembre)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txtvalor_agosto)
        Me.Controls.Add(Me.txtmeta_agosto)
        Me.Controls.Add(Me.txtbase_agosto)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtvalor_julio)
        Me.Controls.Add(Me.txtmeta_julio)
        Me.Controls.Add(Me.txtbase_julio)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtvalor_junio)
        Me.Controls.Add(Me.txtmeta_junio)
        Me.Controls.Add(Me.txtbase_junio)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtvalor_mayo)
        Me.Controls.Add(Me.txtmeta_mayo)
        Me.Controls.Add(Me.txtbase_mayo)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtvalor_abril)
        Me.Controls.Add(Me.txtmeta_abril)
        Me.Controls.Add(Me.txtbase_abril)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtvalor_marzo)
        Me.Controls.Add(Me.txtmeta_marzo)
        Me.Controls.Add(Me.txtbase_marzo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtvalor_febrero)
        Me.Controls.Add(Me.txtmeta_febrero)
        Me.Controls.Add(Me.txtbase_febrero)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtvalor_enero)
        Me.Controls.Add(Me.txtmeta_enero)
        Me.Controls.Add(Me.txtbase_enero)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtpais)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtDepartamento)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgraficasRegistro1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro de informes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents txtDepartamento As SySObjects.SySTextBox
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents txtpais As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtbase_enero As SySObjects.SySTextBox
    Friend WithEvents txtmeta_enero As SySObjects.SySTextBox
    Friend WithEvents txtvalor_enero As SySObjects.SySTextBox
    Friend WithEvents txtvalor_febrero As SySObjects.SySTextBox
    Friend WithEvents txtmeta_febrero As SySObjects.SySTextBox
    Friend WithEvents txtbase_febrero As SySObjects.SySTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtvalor_marzo As SySObjects.SySTextBox
    Friend WithEvents txtmeta_marzo As SySObjects.SySTextBox
    Friend WithEvents txtbase_marzo As SySObjects.SySTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtvalor_abril As SySObjects.SySTextBox
    Friend WithEvents txtmeta_abril As SySObjects.SySTextBox
    Friend WithEvents txtbase_abril As SySObjects.SySTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtvalor_mayo As SySObjects.SySTextBox
    Friend WithEvents txtmeta_mayo As SySObjects.SySTextBox
    Friend WithEvents txtbase_mayo As SySObjects.SySTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtvalor_junio As SySObjects.SySTextBox
    Friend WithEvents txtmeta_junio As SySObjects.SySTextBox
    Friend WithEvents txtbase_junio As SySObjects.SySTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtvalor_julio As SySObjects.SySTextBox
    Friend WithEvents txtmeta_julio As SySObjects.SySTextBox
    Friend WithEvents txtbase_julio As SySObjects.SySTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtvalor_agosto As SySObjects.SySTextBox
    Friend WithEvents txtmeta_agosto As SySObjects.SySTextBox
    Friend WithEvents txtbase_agosto As SySObjects.SySTextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtvalor_septiembre As SySObjects.SySTextBox
    Friend WithEvents txtmeta_septiembre As SySObjects.SySTextBox
    Friend WithEvents txtbase_septiembre As SySObjects.SySTextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtvalor_octubre As SySObjects.SySTextBox
    Friend WithEvents txtmeta_octubre As SySObjects.SySTextBox
    Friend WithEvents txtbase_octubre As SySObjects.SySTextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtvalor_noviembre As SySObjects.SySTextBox
    Friend WithEvents txtmeta_noviembre As SySObjects.SySTextBox
    Friend WithEvents txtbase_noviembre As SySObjects.SySTextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtvalor_diciembre As SySObjects.SySTextBox
    Friend WithEvents txtmeta_diciembre As SySObjects.SySTextBox
    Friend WithEvents txtbase_diciembre As SySObjects.SySTextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtpeso As SySObjects.SySTextBox
    Friend WithEvents txtresponsable As SySObjects.SySTextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtdetalle As SySObjects.SySTextBox
End Class
