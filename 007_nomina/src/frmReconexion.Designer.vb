<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReconexion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReconexion))
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpPing = New System.Windows.Forms.TabPage()
        Me.grpPing = New System.Windows.Forms.GroupBox()
        Me.chkNoDesfragmentar = New SySObjects.SySCheckBox()
        Me.nudTtlPING = New System.Windows.Forms.NumericUpDown()
        Me.nudTamañoBuferPING = New System.Windows.Forms.NumericUpDown()
        Me.nudTiempoEsperaPING = New System.Windows.Forms.NumericUpDown()
        Me.nudSaltosPING = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtResumenPING = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNombreIPRemotoPING = New SySObjects.SySTextBox()
        Me.btnPing = New System.Windows.Forms.Button()
        Me.grpTipoPing = New System.Windows.Forms.GroupBox()
        Me.rbtPinResumen = New SySObjects.SySRadioButton()
        Me.rbtPinSimple = New SySObjects.SySRadioButton()
        Me.tbpTraza = New System.Windows.Forms.TabPage()
        Me.txtResumenTRAZA = New SySObjects.SySTextBox()
        Me.grpTraza = New System.Windows.Forms.GroupBox()
        Me.chkNoDesfragmentarTRAZA = New SySObjects.SySCheckBox()
        Me.nudTtlTRAZA = New System.Windows.Forms.NumericUpDown()
        Me.nudTamañoBuferTRAZA = New System.Windows.Forms.NumericUpDown()
        Me.nudTiempoEsperaTRAZA = New System.Windows.Forms.NumericUpDown()
        Me.nudSaltosTRAZA = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNombreIPRemotoTRAZA = New SySObjects.SySTextBox()
        Me.btnTraza = New System.Windows.Forms.Button()
        Me.tbpDetalles = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblTipoMedida = New System.Windows.Forms.Label()
        Me.btnConvertir = New System.Windows.Forms.Button()
        Me.lblResultadoConversion = New System.Windows.Forms.Label()
        Me.txtValorConversion = New SySObjects.SySTextBox()
        Me.rbtMiliSeg = New SySObjects.SySRadioButton()
        Me.rbtSegMili = New SySObjects.SySRadioButton()
        Me.btnRefrescarMiHostIp = New System.Windows.Forms.Button()
        Me.txtMiHostIp = New SySObjects.SySTextBox()
        Me.tbpRed = New System.Windows.Forms.TabPage()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.lblNombresServidores = New System.Windows.Forms.Label()
        Me.chkExpandir = New SySObjects.SySCheckBox()
        Me.tvwEquipos = New System.Windows.Forms.TreeView()
        Me.btnCargarEquiposRed = New System.Windows.Forms.Button()
        Me.btnReconectar = New System.Windows.Forms.Button()
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.btnFuenteMas = New System.Windows.Forms.ToolStripButton()
        Me.btnFuenteMenos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmNegroBlanco = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmAzulBlanco = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAzulAmarillo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAyuda = New System.Windows.Forms.Button()
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.tbc.SuspendLayout()
        Me.tbpPing.SuspendLayout()
        Me.grpPing.SuspendLayout()
        CType(Me.nudTtlPING, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTamañoBuferPING, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTiempoEsperaPING, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSaltosPING, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTipoPing.SuspendLayout()
        Me.tbpTraza.SuspendLayout()
        Me.grpTraza.SuspendLayout()
        CType(Me.nudTtlTRAZA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTamañoBuferTRAZA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTiempoEsperaTRAZA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSaltosTRAZA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpDetalles.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbpRed.SuspendLayout()
        Me.ts.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(602, 449)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cerrar"
        '
        'tbc
        '
        Me.tbc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbc.Controls.Add(Me.tbpPing)
        Me.tbc.Controls.Add(Me.tbpTraza)
        Me.tbc.Controls.Add(Me.tbpDetalles)
        Me.tbc.Controls.Add(Me.tbpRed)
        Me.tbc.Location = New System.Drawing.Point(12, 29)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(688, 416)
        Me.tbc.TabIndex = 0
        '
        'tbpPing
        '
        Me.tbpPing.Controls.Add(Me.grpPing)
        Me.tbpPing.Controls.Add(Me.txtResumenPING)
        Me.tbpPing.Controls.Add(Me.Label1)
        Me.tbpPing.Controls.Add(Me.txtNombreIPRemotoPING)
        Me.tbpPing.Controls.Add(Me.btnPing)
        Me.tbpPing.Controls.Add(Me.grpTipoPing)
        Me.tbpPing.Location = New System.Drawing.Point(4, 22)
        Me.tbpPing.Name = "tbpPing"
        Me.tbpPing.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPing.Size = New System.Drawing.Size(680, 390)
        Me.tbpPing.TabIndex = 0
        Me.tbpPing.Text = "Ping"
        Me.tbpPing.UseVisualStyleBackColor = True
        '
        'grpPing
        '
        Me.grpPing.Controls.Add(Me.chkNoDesfragmentar)
        Me.grpPing.Controls.Add(Me.nudTtlPING)
        Me.grpPing.Controls.Add(Me.nudTamañoBuferPING)
        Me.grpPing.Controls.Add(Me.nudTiempoEsperaPING)
        Me.grpPing.Controls.Add(Me.nudSaltosPING)
        Me.grpPing.Controls.Add(Me.Label11)
        Me.grpPing.Controls.Add(Me.Label12)
        Me.grpPing.Controls.Add(Me.Label13)
        Me.grpPing.Controls.Add(Me.Label14)
        Me.grpPing.Location = New System.Drawing.Point(4, 180)
        Me.grpPing.Name = "grpPing"
        Me.grpPing.Size = New System.Drawing.Size(173, 129)
        Me.grpPing.TabIndex = 3
        Me.grpPing.TabStop = False
        Me.grpPing.Text = "Paquete ICMP"
        '
        'chkNoDesfragmentar
        '
        Me.chkNoDesfragmentar.AutoSize = True
        Me.chkNoDesfragmentar.Checked = True
        Me.chkNoDesfragmentar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNoDesfragmentar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNoDesfragmentar.Location = New System.Drawing.Point(6, 107)
        Me.chkNoDesfragmentar.Name = "chkNoDesfragmentar"
        Me.chkNoDesfragmentar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkNoDesfragmentar.Size = New System.Drawing.Size(141, 17)
        Me.chkNoDesfragmentar.TabIndex = 9
        Me.chkNoDesfragmentar.Text = "No Fragmentar Paquetes"
        Me.chkNoDesfragmentar.UseVisualStyleBackColor = True
        '
        'nudTtlPING
        '
        Me.nudTtlPING.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudTtlPING.Location = New System.Drawing.Point(122, 85)
        Me.nudTtlPING.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTtlPING.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTtlPING.Name = "nudTtlPING"
        Me.nudTtlPING.Size = New System.Drawing.Size(46, 20)
        Me.nudTtlPING.TabIndex = 7
        Me.nudTtlPING.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'nudTamañoBuferPING
        '
        Me.nudTamañoBuferPING.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudTamañoBuferPING.Increment = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudTamañoBuferPING.Location = New System.Drawing.Point(122, 62)
        Me.nudTamañoBuferPING.Maximum = New Decimal(New Integer() {65500, 0, 0, 0})
        Me.nudTamañoBuferPING.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudTamañoBuferPING.Name = "nudTamañoBuferPING"
        Me.nudTamañoBuferPING.Size = New System.Drawing.Size(46, 20)
        Me.nudTamañoBuferPING.TabIndex = 5
        Me.nudTamañoBuferPING.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'nudTiempoEsperaPING
        '
        Me.nudTiempoEsperaPING.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudTiempoEsperaPING.Location = New System.Drawing.Point(122, 39)
        Me.nudTiempoEsperaPING.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudTiempoEsperaPING.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudTiempoEsperaPING.Name = "nudTiempoEsperaPING"
        Me.nudTiempoEsperaPING.Size = New System.Drawing.Size(46, 20)
        Me.nudTiempoEsperaPING.TabIndex = 3
        Me.nudTiempoEsperaPING.Value = New Decimal(New Integer() {4000, 0, 0, 0})
        '
        'nudSaltosPING
        '
        Me.nudSaltosPING.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudSaltosPING.Location = New System.Drawing.Point(122, 16)
        Me.nudSaltosPING.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSaltosPING.Name = "nudSaltosPING"
        Me.nudSaltosPING.Size = New System.Drawing.Size(46, 20)
        Me.nudSaltosPING.TabIndex = 1
        Me.nudSaltosPING.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Nº Pings:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "TTL/TVU:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Tiempo de Espera:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Tamaño del Búfer:"
        '
        'txtResumenPING
        '
        Me.txtResumenPING.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResumenPING.BackColor = System.Drawing.Color.Black
        Me.txtResumenPING.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResumenPING.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResumenPING.ForeColor = System.Drawing.Color.White
        Me.txtResumenPING.Location = New System.Drawing.Point(181, 6)
        Me.txtResumenPING.Multiline = True
        Me.txtResumenPING.Name = "txtResumenPING"
        Me.txtResumenPING.ReadOnly = True
        Me.txtResumenPING.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResumenPING.Size = New System.Drawing.Size(495, 381)
        Me.txtResumenPING.SyS.BackColorGotFocus = System.Drawing.Color.Black
        Me.txtResumenPING.SyS.BackColorLostFocus = System.Drawing.Color.Black
        Me.txtResumenPING.SyS.FormatText = Nothing
        Me.txtResumenPING.SyS.MaxValue = 0.0R
        Me.txtResumenPING.SyS.MinValue = 0.0R
        Me.txtResumenPING.TabIndex = 5
        Me.txtResumenPING.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nombre Host/IP PC Remoto:"
        '
        'txtNombreIPRemotoPING
        '
        Me.txtNombreIPRemotoPING.BackColor = System.Drawing.SystemColors.Window
        Me.txtNombreIPRemotoPING.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombreIPRemotoPING.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreIPRemotoPING.Location = New System.Drawing.Point(4, 118)
        Me.txtNombreIPRemotoPING.MaxLength = 100
        Me.txtNombreIPRemotoPING.Name = "txtNombreIPRemotoPING"
        Me.txtNombreIPRemotoPING.Size = New System.Drawing.Size(173, 20)
        Me.txtNombreIPRemotoPING.SyS.AdditionalChar = "-_.ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtNombreIPRemotoPING.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreIPRemotoPING.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreIPRemotoPING.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.IP
        Me.txtNombreIPRemotoPING.SyS.FormatText = Nothing
        Me.txtNombreIPRemotoPING.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtNombreIPRemotoPING.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtNombreIPRemotoPING.TabIndex = 2
        '
        'btnPing
        '
        Me.btnPing.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPing.Image = CType(resources.GetObject("btnPing.Image"), System.Drawing.Image)
        Me.btnPing.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPing.Location = New System.Drawing.Point(36, 336)
        Me.btnPing.Name = "btnPing"
        Me.btnPing.Size = New System.Drawing.Size(98, 28)
        Me.btnPing.TabIndex = 4
        Me.btnPing.Text = "&Ping PC"
        '
        'grpTipoPing
        '
        Me.grpTipoPing.Controls.Add(Me.rbtPinResumen)
        Me.grpTipoPing.Controls.Add(Me.rbtPinSimple)
        Me.grpTipoPing.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpTipoPing.Location = New System.Drawing.Point(4, 6)
        Me.grpTipoPing.Name = "grpTipoPing"
        Me.grpTipoPing.Size = New System.Drawing.Size(173, 75)
        Me.grpTipoPing.TabIndex = 0
        Me.grpTipoPing.TabStop = False
        Me.grpTipoPing.Text = "Tipo de Ping"
        '
        'rbtPinResumen
        '
        Me.rbtPinResumen.AutoSize = True
        Me.rbtPinResumen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtPinResumen.Location = New System.Drawing.Point(52, 42)
        Me.rbtPinResumen.Name = "rbtPinResumen"
        Me.rbtPinResumen.Size = New System.Drawing.Size(69, 17)
        Me.rbtPinResumen.SyS.AutoTab = True
        Me.rbtPinResumen.TabIndex = 1
        Me.rbtPinResumen.Text = "Resumen"
        Me.rbtPinResumen.UseVisualStyleBackColor = True
        '
        'rbtPinSimple
        '
        Me.rbtPinSimple.AutoSize = True
        Me.rbtPinSimple.Checked = True
        Me.rbtPinSimple.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtPinSimple.Location = New System.Drawing.Point(52, 19)
        Me.rbtPinSimple.Name = "rbtPinSimple"
        Me.rbtPinSimple.Size = New System.Drawing.Size(55, 17)
        Me.rbtPinSimple.SyS.AutoTab = True
        Me.rbtPinSimple.TabIndex = 0
        Me.rbtPinSimple.TabStop = True
        Me.rbtPinSimple.Text = "Simple"
        Me.rbtPinSimple.UseVisualStyleBackColor = True
        '
        'tbpTraza
        '
        Me.tbpTraza.Controls.Add(Me.txtResumenTRAZA)
        Me.tbpTraza.Controls.Add(Me.grpTraza)
        Me.tbpTraza.Controls.Add(Me.Label10)
        Me.tbpTraza.Controls.Add(Me.txtNombreIPRemotoTRAZA)
        Me.tbpTraza.Controls.Add(Me.btnTraza)
        Me.tbpTraza.Location = New System.Drawing.Point(4, 22)
        Me.tbpTraza.Name = "tbpTraza"
        Me.tbpTraza.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpTraza.Size = New System.Drawing.Size(680, 390)
        Me.tbpTraza.TabIndex = 1
        Me.tbpTraza.Text = "Traza de Red"
        Me.tbpTraza.UseVisualStyleBackColor = True
        '
        'txtResumenTRAZA
        '
        Me.txtResumenTRAZA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResumenTRAZA.BackColor = System.Drawing.Color.Black
        Me.txtResumenTRAZA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResumenTRAZA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResumenTRAZA.ForeColor = System.Drawing.Color.White
        Me.txtResumenTRAZA.Location = New System.Drawing.Point(181, 6)
        Me.txtResumenTRAZA.Multiline = True
        Me.txtResumenTRAZA.Name = "txtResumenTRAZA"
        Me.txtResumenTRAZA.ReadOnly = True
        Me.txtResumenTRAZA.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResumenTRAZA.Size = New System.Drawing.Size(495, 381)
        Me.txtResumenTRAZA.SyS.BackColorGotFocus = System.Drawing.Color.Black
        Me.txtResumenTRAZA.SyS.BackColorLostFocus = System.Drawing.Color.Black
        Me.txtResumenTRAZA.SyS.FormatText = Nothing
        Me.txtResumenTRAZA.SyS.MaxValue = 0.0R
        Me.txtResumenTRAZA.SyS.MinValue = 0.0R
        Me.txtResumenTRAZA.TabIndex = 4
        Me.txtResumenTRAZA.TabStop = False
        '
        'grpTraza
        '
        Me.grpTraza.Controls.Add(Me.chkNoDesfragmentarTRAZA)
        Me.grpTraza.Controls.Add(Me.nudTtlTRAZA)
        Me.grpTraza.Controls.Add(Me.nudTamañoBuferTRAZA)
        Me.grpTraza.Controls.Add(Me.nudTiempoEsperaTRAZA)
        Me.grpTraza.Controls.Add(Me.nudSaltosTRAZA)
        Me.grpTraza.Controls.Add(Me.Label6)
        Me.grpTraza.Controls.Add(Me.Label7)
        Me.grpTraza.Controls.Add(Me.Label8)
        Me.grpTraza.Controls.Add(Me.Label9)
        Me.grpTraza.Location = New System.Drawing.Point(4, 180)
        Me.grpTraza.Name = "grpTraza"
        Me.grpTraza.Size = New System.Drawing.Size(173, 129)
        Me.grpTraza.TabIndex = 2
        Me.grpTraza.TabStop = False
        Me.grpTraza.Text = "Paquete ICMP"
        '
        'chkNoDesfragmentarTRAZA
        '
        Me.chkNoDesfragmentarTRAZA.AutoSize = True
        Me.chkNoDesfragmentarTRAZA.Checked = True
        Me.chkNoDesfragmentarTRAZA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNoDesfragmentarTRAZA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNoDesfragmentarTRAZA.Location = New System.Drawing.Point(6, 107)
        Me.chkNoDesfragmentarTRAZA.Name = "chkNoDesfragmentarTRAZA"
        Me.chkNoDesfragmentarTRAZA.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkNoDesfragmentarTRAZA.Size = New System.Drawing.Size(141, 17)
        Me.chkNoDesfragmentarTRAZA.TabIndex = 8
        Me.chkNoDesfragmentarTRAZA.Text = "No Fragmentar Paquetes"
        Me.chkNoDesfragmentarTRAZA.UseVisualStyleBackColor = True
        '
        'nudTtlTRAZA
        '
        Me.nudTtlTRAZA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudTtlTRAZA.Location = New System.Drawing.Point(122, 85)
        Me.nudTtlTRAZA.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTtlTRAZA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTtlTRAZA.Name = "nudTtlTRAZA"
        Me.nudTtlTRAZA.Size = New System.Drawing.Size(46, 20)
        Me.nudTtlTRAZA.TabIndex = 7
        Me.nudTtlTRAZA.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudTamañoBuferTRAZA
        '
        Me.nudTamañoBuferTRAZA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudTamañoBuferTRAZA.Increment = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudTamañoBuferTRAZA.Location = New System.Drawing.Point(122, 62)
        Me.nudTamañoBuferTRAZA.Maximum = New Decimal(New Integer() {65500, 0, 0, 0})
        Me.nudTamañoBuferTRAZA.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudTamañoBuferTRAZA.Name = "nudTamañoBuferTRAZA"
        Me.nudTamañoBuferTRAZA.Size = New System.Drawing.Size(46, 20)
        Me.nudTamañoBuferTRAZA.TabIndex = 5
        Me.nudTamañoBuferTRAZA.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'nudTiempoEsperaTRAZA
        '
        Me.nudTiempoEsperaTRAZA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudTiempoEsperaTRAZA.Location = New System.Drawing.Point(122, 39)
        Me.nudTiempoEsperaTRAZA.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudTiempoEsperaTRAZA.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudTiempoEsperaTRAZA.Name = "nudTiempoEsperaTRAZA"
        Me.nudTiempoEsperaTRAZA.Size = New System.Drawing.Size(46, 20)
        Me.nudTiempoEsperaTRAZA.TabIndex = 3
        Me.nudTiempoEsperaTRAZA.Value = New Decimal(New Integer() {4000, 0, 0, 0})
        '
        'nudSaltosTRAZA
        '
        Me.nudSaltosTRAZA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudSaltosTRAZA.Location = New System.Drawing.Point(122, 16)
        Me.nudSaltosTRAZA.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudSaltosTRAZA.Name = "nudSaltosTRAZA"
        Me.nudSaltosTRAZA.Size = New System.Drawing.Size(46, 20)
        Me.nudSaltosTRAZA.TabIndex = 1
        Me.nudSaltosTRAZA.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Nº Saltos:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "TTL/TVU:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Tiempo de Espera:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Tamaño del Búfer:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(119, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Nombre/IP PC Remoto:"
        '
        'txtNombreIPRemotoTRAZA
        '
        Me.txtNombreIPRemotoTRAZA.BackColor = System.Drawing.SystemColors.Window
        Me.txtNombreIPRemotoTRAZA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombreIPRemotoTRAZA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreIPRemotoTRAZA.Location = New System.Drawing.Point(4, 118)
        Me.txtNombreIPRemotoTRAZA.MaxLength = 100
        Me.txtNombreIPRemotoTRAZA.Name = "txtNombreIPRemotoTRAZA"
        Me.txtNombreIPRemotoTRAZA.Size = New System.Drawing.Size(172, 20)
        Me.txtNombreIPRemotoTRAZA.SyS.AdditionalChar = "-_.ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtNombreIPRemotoTRAZA.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreIPRemotoTRAZA.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreIPRemotoTRAZA.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.IP
        Me.txtNombreIPRemotoTRAZA.SyS.FormatText = Nothing
        Me.txtNombreIPRemotoTRAZA.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtNombreIPRemotoTRAZA.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtNombreIPRemotoTRAZA.TabIndex = 1
        '
        'btnTraza
        '
        Me.btnTraza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTraza.Image = CType(resources.GetObject("btnTraza.Image"), System.Drawing.Image)
        Me.btnTraza.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTraza.Location = New System.Drawing.Point(36, 336)
        Me.btnTraza.Name = "btnTraza"
        Me.btnTraza.Size = New System.Drawing.Size(98, 28)
        Me.btnTraza.TabIndex = 3
        Me.btnTraza.Text = "&Traza Ruta"
        '
        'tbpDetalles
        '
        Me.tbpDetalles.Controls.Add(Me.GroupBox1)
        Me.tbpDetalles.Controls.Add(Me.btnRefrescarMiHostIp)
        Me.tbpDetalles.Controls.Add(Me.txtMiHostIp)
        Me.tbpDetalles.Location = New System.Drawing.Point(4, 22)
        Me.tbpDetalles.Name = "tbpDetalles"
        Me.tbpDetalles.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpDetalles.Size = New System.Drawing.Size(680, 390)
        Me.tbpDetalles.TabIndex = 2
        Me.tbpDetalles.Text = "Detalles"
        Me.tbpDetalles.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblTipoMedida)
        Me.GroupBox1.Controls.Add(Me.btnConvertir)
        Me.GroupBox1.Controls.Add(Me.lblResultadoConversion)
        Me.GroupBox1.Controls.Add(Me.txtValorConversion)
        Me.GroupBox1.Controls.Add(Me.rbtMiliSeg)
        Me.GroupBox1.Controls.Add(Me.rbtSegMili)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(4, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(173, 147)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Conversión"
        '
        'lblTipoMedida
        '
        Me.lblTipoMedida.AutoSize = True
        Me.lblTipoMedida.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTipoMedida.Location = New System.Drawing.Point(135, 69)
        Me.lblTipoMedida.Name = "lblTipoMedida"
        Me.lblTipoMedida.Size = New System.Drawing.Size(26, 13)
        Me.lblTipoMedida.TabIndex = 3
        Me.lblTipoMedida.Text = "Seg"
        '
        'btnConvertir
        '
        Me.btnConvertir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConvertir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConvertir.Location = New System.Drawing.Point(32, 106)
        Me.btnConvertir.Name = "btnConvertir"
        Me.btnConvertir.Size = New System.Drawing.Size(98, 28)
        Me.btnConvertir.TabIndex = 5
        Me.btnConvertir.Text = "Co&nvertir"
        '
        'lblResultadoConversion
        '
        Me.lblResultadoConversion.AutoSize = True
        Me.lblResultadoConversion.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblResultadoConversion.Location = New System.Drawing.Point(29, 89)
        Me.lblResultadoConversion.Name = "lblResultadoConversion"
        Me.lblResultadoConversion.Size = New System.Drawing.Size(10, 13)
        Me.lblResultadoConversion.TabIndex = 4
        Me.lblResultadoConversion.Text = "."
        '
        'txtValorConversion
        '
        Me.txtValorConversion.BackColor = System.Drawing.SystemColors.Window
        Me.txtValorConversion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValorConversion.Location = New System.Drawing.Point(32, 65)
        Me.txtValorConversion.MaxLength = 5
        Me.txtValorConversion.Name = "txtValorConversion"
        Me.txtValorConversion.Size = New System.Drawing.Size(98, 20)
        Me.txtValorConversion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtValorConversion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtValorConversion.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.IP
        Me.txtValorConversion.SyS.FormatText = Nothing
        Me.txtValorConversion.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtValorConversion.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtValorConversion.TabIndex = 2
        '
        'rbtMiliSeg
        '
        Me.rbtMiliSeg.AutoSize = True
        Me.rbtMiliSeg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtMiliSeg.Location = New System.Drawing.Point(18, 42)
        Me.rbtMiliSeg.Name = "rbtMiliSeg"
        Me.rbtMiliSeg.Size = New System.Drawing.Size(145, 17)
        Me.rbtMiliSeg.SyS.AutoTab = True
        Me.rbtMiliSeg.TabIndex = 1
        Me.rbtMiliSeg.Text = "Milisegundos a Segundos"
        Me.rbtMiliSeg.UseVisualStyleBackColor = True
        '
        'rbtSegMili
        '
        Me.rbtSegMili.AutoSize = True
        Me.rbtSegMili.Checked = True
        Me.rbtSegMili.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtSegMili.Location = New System.Drawing.Point(18, 19)
        Me.rbtSegMili.Name = "rbtSegMili"
        Me.rbtSegMili.Size = New System.Drawing.Size(145, 17)
        Me.rbtSegMili.SyS.AutoTab = True
        Me.rbtSegMili.TabIndex = 0
        Me.rbtSegMili.TabStop = True
        Me.rbtSegMili.Text = "Segundos a Milisegundos"
        Me.rbtSegMili.UseVisualStyleBackColor = True
        '
        'btnRefrescarMiHostIp
        '
        Me.btnRefrescarMiHostIp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefrescarMiHostIp.Image = CType(resources.GetObject("btnRefrescarMiHostIp.Image"), System.Drawing.Image)
        Me.btnRefrescarMiHostIp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefrescarMiHostIp.Location = New System.Drawing.Point(36, 336)
        Me.btnRefrescarMiHostIp.Name = "btnRefrescarMiHostIp"
        Me.btnRefrescarMiHostIp.Size = New System.Drawing.Size(98, 28)
        Me.btnRefrescarMiHostIp.TabIndex = 1
        Me.btnRefrescarMiHostIp.Text = "&Mí Host/IP"
        '
        'txtMiHostIp
        '
        Me.txtMiHostIp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMiHostIp.BackColor = System.Drawing.Color.Black
        Me.txtMiHostIp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiHostIp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiHostIp.ForeColor = System.Drawing.Color.White
        Me.txtMiHostIp.Location = New System.Drawing.Point(181, 6)
        Me.txtMiHostIp.Multiline = True
        Me.txtMiHostIp.Name = "txtMiHostIp"
        Me.txtMiHostIp.ReadOnly = True
        Me.txtMiHostIp.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMiHostIp.Size = New System.Drawing.Size(495, 381)
        Me.txtMiHostIp.SyS.BackColorGotFocus = System.Drawing.Color.Black
        Me.txtMiHostIp.SyS.BackColorLostFocus = System.Drawing.Color.Black
        Me.txtMiHostIp.SyS.FormatText = Nothing
        Me.txtMiHostIp.SyS.MaxValue = 0.0R
        Me.txtMiHostIp.SyS.MinValue = 0.0R
        Me.txtMiHostIp.TabIndex = 2
        Me.txtMiHostIp.TabStop = False
        '
        'tbpRed
        '
        Me.tbpRed.Controls.Add(Me.lblMensaje)
        Me.tbpRed.Controls.Add(Me.lblNombresServidores)
        Me.tbpRed.Controls.Add(Me.chkExpandir)
        Me.tbpRed.Controls.Add(Me.tvwEquipos)
        Me.tbpRed.Controls.Add(Me.btnCargarEquiposRed)
        Me.tbpRed.Location = New System.Drawing.Point(4, 22)
        Me.tbpRed.Name = "tbpRed"
        Me.tbpRed.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRed.Size = New System.Drawing.Size(680, 390)
        Me.tbpRed.TabIndex = 3
        Me.tbpRed.Text = "Red"
        Me.tbpRed.UseVisualStyleBackColor = True
        '
        'lblMensaje
        '
        Me.lblMensaje.Location = New System.Drawing.Point(6, 372)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(668, 17)
        Me.lblMensaje.TabIndex = 23
        '
        'lblNombresServidores
        '
        Me.lblNombresServidores.AutoSize = True
        Me.lblNombresServidores.BackColor = System.Drawing.Color.Transparent
        Me.lblNombresServidores.Location = New System.Drawing.Point(6, 6)
        Me.lblNombresServidores.Name = "lblNombresServidores"
        Me.lblNombresServidores.Size = New System.Drawing.Size(30, 13)
        Me.lblNombresServidores.TabIndex = 22
        Me.lblNombresServidores.Text = "Red:"
        '
        'chkExpandir
        '
        Me.chkExpandir.AutoSize = True
        Me.chkExpandir.BackColor = System.Drawing.Color.Transparent
        Me.chkExpandir.Location = New System.Drawing.Point(455, 23)
        Me.chkExpandir.Name = "chkExpandir"
        Me.chkExpandir.Size = New System.Drawing.Size(95, 17)
        Me.chkExpandir.TabIndex = 21
        Me.chkExpandir.Text = "Expan&dir Todo"
        Me.chkExpandir.UseVisualStyleBackColor = False
        '
        'tvwEquipos
        '
        Me.tvwEquipos.BackColor = System.Drawing.SystemColors.Window
        Me.tvwEquipos.ImageKey = "gt"
        Me.tvwEquipos.ImageList = Me.img
        Me.tvwEquipos.Location = New System.Drawing.Point(6, 23)
        Me.tvwEquipos.Name = "tvwEquipos"
        Me.tvwEquipos.SelectedImageKey = "pcc"
        Me.tvwEquipos.ShowNodeToolTips = True
        Me.tvwEquipos.Size = New System.Drawing.Size(424, 345)
        Me.tvwEquipos.TabIndex = 20
        '
        'btnCargarEquiposRed
        '
        Me.btnCargarEquiposRed.BackgroundImage = CType(resources.GetObject("btnCargarEquiposRed.BackgroundImage"), System.Drawing.Image)
        Me.btnCargarEquiposRed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCargarEquiposRed.Image = CType(resources.GetObject("btnCargarEquiposRed.Image"), System.Drawing.Image)
        Me.btnCargarEquiposRed.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCargarEquiposRed.Location = New System.Drawing.Point(455, 46)
        Me.btnCargarEquiposRed.Name = "btnCargarEquiposRed"
        Me.btnCargarEquiposRed.Size = New System.Drawing.Size(99, 32)
        Me.btnCargarEquiposRed.TabIndex = 19
        Me.btnCargarEquiposRed.Text = "&Buscar Red"
        Me.btnCargarEquiposRed.UseVisualStyleBackColor = True
        '
        'btnReconectar
        '
        Me.btnReconectar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReconectar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReconectar.Image = CType(resources.GetObject("btnReconectar.Image"), System.Drawing.Image)
        Me.btnReconectar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReconectar.Location = New System.Drawing.Point(394, 449)
        Me.btnReconectar.Name = "btnReconectar"
        Me.btnReconectar.Size = New System.Drawing.Size(98, 28)
        Me.btnReconectar.TabIndex = 1
        Me.btnReconectar.Text = "&Reconectar"
        '
        'ts
        '
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnFuenteMas, Me.btnFuenteMenos, Me.ToolStripSeparator1, Me.tsmNegroBlanco})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(712, 25)
        Me.ts.TabIndex = 4
        Me.ts.Text = "ToolStrip1"
        '
        'btnFuenteMas
        '
        Me.btnFuenteMas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFuenteMas.Image = CType(resources.GetObject("btnFuenteMas.Image"), System.Drawing.Image)
        Me.btnFuenteMas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFuenteMas.Name = "btnFuenteMas"
        Me.btnFuenteMas.Size = New System.Drawing.Size(23, 22)
        Me.btnFuenteMas.ToolTipText = "Aumenta el tamaño de la fuente"
        '
        'btnFuenteMenos
        '
        Me.btnFuenteMenos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFuenteMenos.Image = CType(resources.GetObject("btnFuenteMenos.Image"), System.Drawing.Image)
        Me.btnFuenteMenos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFuenteMenos.Name = "btnFuenteMenos"
        Me.btnFuenteMenos.Size = New System.Drawing.Size(23, 22)
        Me.btnFuenteMenos.ToolTipText = "Disminuye el tamaño de la fuente"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsmNegroBlanco
        '
        Me.tsmNegroBlanco.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmNegroBlanco.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAzulBlanco, Me.tsmAzulAmarillo})
        Me.tsmNegroBlanco.Image = CType(resources.GetObject("tsmNegroBlanco.Image"), System.Drawing.Image)
        Me.tsmNegroBlanco.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmNegroBlanco.Name = "tsmNegroBlanco"
        Me.tsmNegroBlanco.Size = New System.Drawing.Size(32, 22)
        Me.tsmNegroBlanco.Text = "ToolStripButton1"
        '
        'tsmAzulBlanco
        '
        Me.tsmAzulBlanco.Image = CType(resources.GetObject("tsmAzulBlanco.Image"), System.Drawing.Image)
        Me.tsmAzulBlanco.Name = "tsmAzulBlanco"
        Me.tsmAzulBlanco.Size = New System.Drawing.Size(153, 22)
        Me.tsmAzulBlanco.Text = "Azul - Blanco"
        '
        'tsmAzulAmarillo
        '
        Me.tsmAzulAmarillo.Image = CType(resources.GetObject("tsmAzulAmarillo.Image"), System.Drawing.Image)
        Me.tsmAzulAmarillo.Name = "tsmAzulAmarillo"
        Me.tsmAzulAmarillo.Size = New System.Drawing.Size(153, 22)
        Me.tsmAzulAmarillo.Text = "Azul - Amarillo"
        '
        'btnAyuda
        '
        Me.btnAyuda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAyuda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAyuda.Image = CType(resources.GetObject("btnAyuda.Image"), System.Drawing.Image)
        Me.btnAyuda.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAyuda.Location = New System.Drawing.Point(498, 449)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(98, 28)
        Me.btnAyuda.TabIndex = 2
        Me.btnAyuda.Text = "&Ayuda"
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "gt")
        Me.img.Images.SetKeyName(1, "gtc")
        Me.img.Images.SetKeyName(2, "pc")
        Me.img.Images.SetKeyName(3, "pcc")
        Me.img.Images.SetKeyName(4, "pcs")
        Me.img.Images.SetKeyName(5, "pcsc")
        Me.img.Images.SetKeyName(6, "ip")
        Me.img.Images.SetKeyName(7, "ipc")
        Me.img.Images.SetKeyName(8, "ips")
        Me.img.Images.SetKeyName(9, "ipsc")
        '
        'frmReconexion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(712, 482)
        Me.Controls.Add(Me.btnAyuda)
        Me.Controls.Add(Me.ts)
        Me.Controls.Add(Me.btnReconectar)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.btnCancelar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(718, 491)
        Me.Name = "frmReconexion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estado de Red"
        Me.tbc.ResumeLayout(False)
        Me.tbpPing.ResumeLayout(False)
        Me.tbpPing.PerformLayout()
        Me.grpPing.ResumeLayout(False)
        Me.grpPing.PerformLayout()
        CType(Me.nudTtlPING, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTamañoBuferPING, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTiempoEsperaPING, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSaltosPING, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTipoPing.ResumeLayout(False)
        Me.grpTipoPing.PerformLayout()
        Me.tbpTraza.ResumeLayout(False)
        Me.tbpTraza.PerformLayout()
        Me.grpTraza.ResumeLayout(False)
        Me.grpTraza.PerformLayout()
        CType(Me.nudTtlTRAZA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTamañoBuferTRAZA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTiempoEsperaTRAZA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSaltosTRAZA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpDetalles.ResumeLayout(False)
        Me.tbpDetalles.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbpRed.ResumeLayout(False)
        Me.tbpRed.PerformLayout()
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents tbpPing As System.Windows.Forms.TabPage
    Friend WithEvents tbpTraza As System.Windows.Forms.TabPage
    Friend WithEvents grpTipoPing As System.Windows.Forms.GroupBox
    Friend WithEvents btnPing As System.Windows.Forms.Button
    Friend WithEvents rbtPinResumen As SySObjects.SySRadioButton
    Friend WithEvents rbtPinSimple As SySObjects.SySRadioButton
    Friend WithEvents txtNombreIPRemotoPING As SySObjects.SySTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtResumenPING As SySObjects.SySTextBox
    Friend WithEvents grpTraza As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNombreIPRemotoTRAZA As SySObjects.SySTextBox
    Friend WithEvents btnTraza As System.Windows.Forms.Button
    Friend WithEvents txtResumenTRAZA As SySObjects.SySTextBox
    Friend WithEvents btnReconectar As System.Windows.Forms.Button
    Friend WithEvents nudSaltosTRAZA As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTiempoEsperaTRAZA As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTamañoBuferTRAZA As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTtlTRAZA As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpPing As System.Windows.Forms.GroupBox
    Friend WithEvents nudTtlPING As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTamañoBuferPING As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTiempoEsperaPING As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSaltosPING As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkNoDesfragmentarTRAZA As SySObjects.SySCheckBox
    Friend WithEvents chkNoDesfragmentar As SySObjects.SySCheckBox
    Friend WithEvents tbpDetalles As System.Windows.Forms.TabPage
    Friend WithEvents btnRefrescarMiHostIp As System.Windows.Forms.Button
    Friend WithEvents txtMiHostIp As SySObjects.SySTextBox
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents btnFuenteMas As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFuenteMenos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAyuda As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtMiliSeg As SySObjects.SySRadioButton
    Friend WithEvents rbtSegMili As SySObjects.SySRadioButton
    Friend WithEvents txtValorConversion As SySObjects.SySTextBox
    Friend WithEvents btnConvertir As System.Windows.Forms.Button
    Friend WithEvents lblResultadoConversion As System.Windows.Forms.Label
    Friend WithEvents lblTipoMedida As System.Windows.Forms.Label
    Friend WithEvents tsmNegroBlanco As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmAzulBlanco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAzulAmarillo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbpRed As System.Windows.Forms.TabPage
    Friend WithEvents chkExpandir As SySObjects.SySCheckBox
    Friend WithEvents tvwEquipos As System.Windows.Forms.TreeView
    Friend WithEvents btnCargarEquiposRed As System.Windows.Forms.Button
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents lblNombresServidores As System.Windows.Forms.Label
    Friend WithEvents lblMensaje As System.Windows.Forms.Label
End Class
