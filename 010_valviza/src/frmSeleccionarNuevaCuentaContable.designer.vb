<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeleccionarNuevaCuentaContable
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeleccionarNuevaCuentaContable))
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.chkCentroCosto = New SySObjects.SySCheckBox()
        Me.chkTercero = New SySObjects.SySCheckBox()
        Me.chkAuxiliares = New SySObjects.SySCheckBox()
        Me.rbtNombrePresupuesto = New SySObjects.SySRadioButton()
        Me.txtNombrePresupuesto = New SySObjects.SySTextBox()
        Me.rbtCodigoPresupuesto = New SySObjects.SySRadioButton()
        Me.txtCodigoPresupuesto = New SySObjects.SySTextBox()
        Me.rbtX = New SySObjects.SySRadioButton()
        Me.txtX = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.rbtNombreContable = New SySObjects.SySRadioButton()
        Me.txtNombreContable = New SySObjects.SySTextBox()
        Me.txtCodigoContable = New SySObjects.SySTextBox()
        Me.rbtCodigoContable = New SySObjects.SySRadioButton()
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.ide_ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rec_mov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.req_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.req_cec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tradicional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_equivalente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.grp.SuspendLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(395, 508)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 28)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseCompatibleTextRendering = True
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.Enabled = False
        Me.btnSeleccionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionar.Location = New System.Drawing.Point(291, 508)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(98, 28)
        Me.btnSeleccionar.TabIndex = 2
        Me.btnSeleccionar.Text = "&Seleccionar"
        Me.btnSeleccionar.UseCompatibleTextRendering = True
        Me.btnSeleccionar.UseVisualStyleBackColor = True
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.chkCentroCosto)
        Me.grp.Controls.Add(Me.chkTercero)
        Me.grp.Controls.Add(Me.chkAuxiliares)
        Me.grp.Controls.Add(Me.rbtNombrePresupuesto)
        Me.grp.Controls.Add(Me.txtNombrePresupuesto)
        Me.grp.Controls.Add(Me.rbtCodigoPresupuesto)
        Me.grp.Controls.Add(Me.txtCodigoPresupuesto)
        Me.grp.Controls.Add(Me.rbtX)
        Me.grp.Controls.Add(Me.txtX)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.rbtNombreContable)
        Me.grp.Controls.Add(Me.txtNombreContable)
        Me.grp.Controls.Add(Me.txtCodigoContable)
        Me.grp.Controls.Add(Me.rbtCodigoContable)
        Me.grp.Location = New System.Drawing.Point(130, 44)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(524, 164)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'chkCentroCosto
        '
        Me.chkCentroCosto.AutoSize = True
        Me.chkCentroCosto.Location = New System.Drawing.Point(298, 140)
        Me.chkCentroCosto.Name = "chkCentroCosto"
        Me.chkCentroCosto.Size = New System.Drawing.Size(87, 17)
        Me.chkCentroCosto.TabIndex = 12
        Me.chkCentroCosto.Text = "Centro Costo"
        Me.chkCentroCosto.UseVisualStyleBackColor = True
        '
        'chkTercero
        '
        Me.chkTercero.AutoSize = True
        Me.chkTercero.Location = New System.Drawing.Point(216, 140)
        Me.chkTercero.Name = "chkTercero"
        Me.chkTercero.Size = New System.Drawing.Size(68, 17)
        Me.chkTercero.TabIndex = 11
        Me.chkTercero.Text = "Terceros"
        Me.chkTercero.UseVisualStyleBackColor = True
        '
        'chkAuxiliares
        '
        Me.chkAuxiliares.AutoSize = True
        Me.chkAuxiliares.Location = New System.Drawing.Point(132, 140)
        Me.chkAuxiliares.Name = "chkAuxiliares"
        Me.chkAuxiliares.Size = New System.Drawing.Size(70, 17)
        Me.chkAuxiliares.TabIndex = 10
        Me.chkAuxiliares.Text = "Auxiliares"
        Me.chkAuxiliares.UseVisualStyleBackColor = True
        '
        'rbtNombrePresupuesto
        '
        Me.rbtNombrePresupuesto.AutoSize = True
        Me.rbtNombrePresupuesto.Location = New System.Drawing.Point(16, 117)
        Me.rbtNombrePresupuesto.Name = "rbtNombrePresupuesto"
        Me.rbtNombrePresupuesto.Size = New System.Drawing.Size(112, 17)
        Me.rbtNombrePresupuesto.SyS.AutoTab = True
        Me.rbtNombrePresupuesto.TabIndex = 8
        Me.rbtNombrePresupuesto.TabStop = True
        Me.rbtNombrePresupuesto.Text = "Nom. Presupuesto"
        Me.rbtNombrePresupuesto.UseVisualStyleBackColor = True
        '
        'txtNombrePresupuesto
        '
        Me.txtNombrePresupuesto.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombrePresupuesto.Enabled = False
        Me.txtNombrePresupuesto.Location = New System.Drawing.Point(138, 115)
        Me.txtNombrePresupuesto.MaxLength = 70
        Me.txtNombrePresupuesto.Name = "txtNombrePresupuesto"
        Me.txtNombrePresupuesto.Size = New System.Drawing.Size(256, 20)
        Me.txtNombrePresupuesto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombrePresupuesto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombrePresupuesto.SyS.FormatText = Nothing
        Me.txtNombrePresupuesto.SyS.MaxValue = 0R
        Me.txtNombrePresupuesto.SyS.MinValue = 0R
        Me.txtNombrePresupuesto.TabIndex = 9
        '
        'rbtCodigoPresupuesto
        '
        Me.rbtCodigoPresupuesto.AutoSize = True
        Me.rbtCodigoPresupuesto.Location = New System.Drawing.Point(16, 69)
        Me.rbtCodigoPresupuesto.Name = "rbtCodigoPresupuesto"
        Me.rbtCodigoPresupuesto.Size = New System.Drawing.Size(109, 17)
        Me.rbtCodigoPresupuesto.SyS.AutoTab = True
        Me.rbtCodigoPresupuesto.TabIndex = 4
        Me.rbtCodigoPresupuesto.TabStop = True
        Me.rbtCodigoPresupuesto.Text = "Cód. Presupuesto"
        Me.rbtCodigoPresupuesto.UseVisualStyleBackColor = True
        '
        'txtCodigoPresupuesto
        '
        Me.txtCodigoPresupuesto.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoPresupuesto.Enabled = False
        Me.txtCodigoPresupuesto.Location = New System.Drawing.Point(138, 67)
        Me.txtCodigoPresupuesto.MaxLength = 70
        Me.txtCodigoPresupuesto.Name = "txtCodigoPresupuesto"
        Me.txtCodigoPresupuesto.Size = New System.Drawing.Size(256, 20)
        Me.txtCodigoPresupuesto.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoPresupuesto.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoPresupuesto.SyS.FormatText = Nothing
        Me.txtCodigoPresupuesto.SyS.MaxValue = 0R
        Me.txtCodigoPresupuesto.SyS.MinValue = 0R
        Me.txtCodigoPresupuesto.TabIndex = 5
        '
        'rbtX
        '
        Me.rbtX.AutoSize = True
        Me.rbtX.Location = New System.Drawing.Point(16, 93)
        Me.rbtX.Name = "rbtX"
        Me.rbtX.Size = New System.Drawing.Size(106, 17)
        Me.rbtX.SyS.AutoTab = True
        Me.rbtX.TabIndex = 6
        Me.rbtX.TabStop = True
        Me.rbtX.Text = "Cód. Equivalente"
        Me.rbtX.UseVisualStyleBackColor = True
        '
        'txtX
        '
        Me.txtX.BackColor = System.Drawing.SystemColors.Control
        Me.txtX.Enabled = False
        Me.txtX.Location = New System.Drawing.Point(138, 91)
        Me.txtX.MaxLength = 70
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(256, 20)
        Me.txtX.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtX.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtX.SyS.FormatText = Nothing
        Me.txtX.SyS.MaxValue = 0R
        Me.txtX.SyS.MinValue = 0R
        Me.txtX.TabIndex = 7
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(412, 68)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(98, 28)
        Me.btnBuscar.TabIndex = 13
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'rbtNombreContable
        '
        Me.rbtNombreContable.AutoSize = True
        Me.rbtNombreContable.Location = New System.Drawing.Point(16, 45)
        Me.rbtNombreContable.Name = "rbtNombreContable"
        Me.rbtNombreContable.Size = New System.Drawing.Size(62, 17)
        Me.rbtNombreContable.SyS.AutoTab = True
        Me.rbtNombreContable.TabIndex = 2
        Me.rbtNombreContable.TabStop = True
        Me.rbtNombreContable.Text = "&Nombre"
        Me.rbtNombreContable.UseVisualStyleBackColor = True
        '
        'txtNombreContable
        '
        Me.txtNombreContable.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreContable.Enabled = False
        Me.txtNombreContable.Location = New System.Drawing.Point(138, 43)
        Me.txtNombreContable.MaxLength = 70
        Me.txtNombreContable.Name = "txtNombreContable"
        Me.txtNombreContable.Size = New System.Drawing.Size(256, 20)
        Me.txtNombreContable.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombreContable.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombreContable.SyS.FormatText = Nothing
        Me.txtNombreContable.SyS.MaxValue = 0R
        Me.txtNombreContable.SyS.MinValue = 0R
        Me.txtNombreContable.TabIndex = 3
        '
        'txtCodigoContable
        '
        Me.txtCodigoContable.Location = New System.Drawing.Point(138, 19)
        Me.txtCodigoContable.MaxLength = 15
        Me.txtCodigoContable.Name = "txtCodigoContable"
        Me.txtCodigoContable.Size = New System.Drawing.Size(256, 20)
        Me.txtCodigoContable.SyS.AdditionalChar = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyz"
        Me.txtCodigoContable.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoContable.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoContable.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.SySValString
        Me.txtCodigoContable.SyS.FormatText = Nothing
        Me.txtCodigoContable.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoContable.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoContable.TabIndex = 1
        '
        'rbtCodigoContable
        '
        Me.rbtCodigoContable.AutoSize = True
        Me.rbtCodigoContable.Checked = True
        Me.rbtCodigoContable.Location = New System.Drawing.Point(16, 21)
        Me.rbtCodigoContable.Name = "rbtCodigoContable"
        Me.rbtCodigoContable.Size = New System.Drawing.Size(58, 17)
        Me.rbtCodigoContable.SyS.AutoTab = True
        Me.rbtCodigoContable.TabIndex = 0
        Me.rbtCodigoContable.TabStop = True
        Me.rbtCodigoContable.Text = "&Código"
        Me.rbtCodigoContable.UseVisualStyleBackColor = True
        '
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToAddRows = False
        Me.dgvDatos.AllowUserToDeleteRows = False
        Me.dgvDatos.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        Me.dgvDatos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDatos.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvDatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_, Me.cod_, Me.nom_, Me.nom_niif, Me.rec_mov, Me.req_ter, Me.req_cec, Me.tradicional, Me.niif, Me.presupuesto, Me.cod_equivalente})
        Me.dgvDatos.Location = New System.Drawing.Point(2, 212)
        Me.dgvDatos.MultiSelect = False
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.ReadOnly = True
        Me.dgvDatos.RowHeadersWidth = 24
        Me.dgvDatos.RowTemplate.Height = 18
        Me.dgvDatos.Size = New System.Drawing.Size(778, 292)
        Me.dgvDatos.TabIndex = 1
        '
        'ide_
        '
        Me.ide_.HeaderText = "IDE"
        Me.ide_.Name = "ide_"
        Me.ide_.ReadOnly = True
        Me.ide_.Width = 40
        '
        'cod_
        '
        Me.cod_.HeaderText = "Código"
        Me.cod_.Name = "cod_"
        Me.cod_.ReadOnly = True
        '
        'nom_
        '
        Me.nom_.HeaderText = "Nombre"
        Me.nom_.Name = "nom_"
        Me.nom_.ReadOnly = True
        Me.nom_.Width = 200
        '
        'nom_niif
        '
        Me.nom_niif.HeaderText = "Nombre NIIF"
        Me.nom_niif.Name = "nom_niif"
        Me.nom_niif.ReadOnly = True
        Me.nom_niif.Width = 200
        '
        'rec_mov
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.rec_mov.DefaultCellStyle = DataGridViewCellStyle5
        Me.rec_mov.HeaderText = "Auxiliar"
        Me.rec_mov.Name = "rec_mov"
        Me.rec_mov.ReadOnly = True
        Me.rec_mov.Width = 70
        '
        'req_ter
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.req_ter.DefaultCellStyle = DataGridViewCellStyle1
        Me.req_ter.HeaderText = "Tercero"
        Me.req_ter.Name = "req_ter"
        Me.req_ter.ReadOnly = True
        Me.req_ter.Width = 70
        '
        'req_cec
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.req_cec.DefaultCellStyle = DataGridViewCellStyle2
        Me.req_cec.HeaderText = "C. Costo"
        Me.req_cec.Name = "req_cec"
        Me.req_cec.ReadOnly = True
        Me.req_cec.Width = 70
        '
        'tradicional
        '
        Me.tradicional.HeaderText = "Tradicional"
        Me.tradicional.Name = "tradicional"
        Me.tradicional.ReadOnly = True
        '
        'niif
        '
        Me.niif.HeaderText = "NIIF"
        Me.niif.Name = "niif"
        Me.niif.ReadOnly = True
        '
        'presupuesto
        '
        Me.presupuesto.HeaderText = "Presupuesto"
        Me.presupuesto.Name = "presupuesto"
        Me.presupuesto.ReadOnly = True
        Me.presupuesto.Width = 450
        '
        'cod_equivalente
        '
        Me.cod_equivalente.HeaderText = "Cód. Equivalente"
        Me.cod_equivalente.Name = "cod_equivalente"
        Me.cod_equivalente.ReadOnly = True
        '
        'sst
        '
        Me.sst.AutoSize = False
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotalRegistros, Me.stbRegistroXdeY})
        Me.sst.Location = New System.Drawing.Point(0, 542)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(784, 20)
        Me.sst.TabIndex = 20
        Me.sst.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 14)
        '
        'stbTotalRegistros
        '
        Me.stbTotalRegistros.AutoSize = False
        Me.stbTotalRegistros.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbTotalRegistros.Name = "stbTotalRegistros"
        Me.stbTotalRegistros.Size = New System.Drawing.Size(178, 15)
        Me.stbTotalRegistros.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbRegistroXdeY
        '
        Me.stbRegistroXdeY.AutoSize = False
        Me.stbRegistroXdeY.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbRegistroXdeY.Name = "stbRegistroXdeY"
        Me.stbRegistroXdeY.Size = New System.Drawing.Size(183, 15)
        Me.stbRegistroXdeY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(525, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(246, 17)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Selección Cuenta Contable Versión: 3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label3.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "IDE"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Cód. Equivalente"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 450
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn4.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 450
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn5.HeaderText = "Movimientos"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 80
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn6.HeaderText = "Cód. Equivalente"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 450
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Cód. Equivalente"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 450
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Cód. Equivalente"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(282, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(231, 42)
        Me.Panel2.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(74, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "CONTABILIDAD NIIF"
        '
        'rbtno
        '
        Me.rbtno.AutoSize = True
        Me.rbtno.Checked = True
        Me.rbtno.Location = New System.Drawing.Point(15, 21)
        Me.rbtno.Name = "rbtno"
        Me.rbtno.Size = New System.Drawing.Size(41, 17)
        Me.rbtno.SyS.AutoTab = True
        Me.rbtno.TabIndex = 1
        Me.rbtno.TabStop = True
        Me.rbtno.Text = "NO"
        Me.rbtno.UseVisualStyleBackColor = True
        '
        'rbtsi
        '
        Me.rbtsi.AutoSize = True
        Me.rbtsi.Location = New System.Drawing.Point(15, 2)
        Me.rbtsi.Name = "rbtsi"
        Me.rbtsi.Size = New System.Drawing.Size(35, 17)
        Me.rbtsi.SyS.AutoTab = True
        Me.rbtsi.TabIndex = 0
        Me.rbtsi.Text = "SI"
        Me.rbtsi.UseVisualStyleBackColor = True
        '
        'frmSeleccionarNuevaCuentaContable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.dgvDatos)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnSeleccionar)
        Me.Controls.Add(Me.grp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSeleccionarNuevaCuentaContable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Cuenta Contable"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnSeleccionar As System.Windows.Forms.Button
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents dgvDatos As System.Windows.Forms.DataGridView
    Private WithEvents txtNombreContable As SySObjects.SySTextBox
    Private WithEvents txtCodigoContable As SySObjects.SySTextBox
    Private WithEvents txtX As SySObjects.SySTextBox
    Private WithEvents rbtNombreContable As SySObjects.SySRadioButton
    Private WithEvents rbtCodigoContable As SySObjects.SySRadioButton
    Private WithEvents rbtX As SySObjects.SySRadioButton
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotalRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbRegistroXdeY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents rbtCodigoPresupuesto As SySObjects.SySRadioButton
    Private WithEvents txtCodigoPresupuesto As SySObjects.SySTextBox
    Private WithEvents rbtNombrePresupuesto As SySObjects.SySRadioButton
    Private WithEvents txtNombrePresupuesto As SySObjects.SySTextBox
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkAuxiliares As SySObjects.SySCheckBox
    Friend WithEvents chkTercero As SySObjects.SySCheckBox
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As Label
    Friend WithEvents chkCentroCosto As SySObjects.SySCheckBox
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Private WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
    Friend WithEvents ide_ As DataGridViewTextBoxColumn
    Friend WithEvents cod_ As DataGridViewTextBoxColumn
    Friend WithEvents nom_ As DataGridViewTextBoxColumn
    Friend WithEvents nom_niif As DataGridViewTextBoxColumn
    Friend WithEvents rec_mov As DataGridViewTextBoxColumn
    Friend WithEvents req_ter As DataGridViewTextBoxColumn
    Friend WithEvents req_cec As DataGridViewTextBoxColumn
    Friend WithEvents tradicional As DataGridViewTextBoxColumn
    Friend WithEvents niif As DataGridViewTextBoxColumn
    Friend WithEvents presupuesto As DataGridViewTextBoxColumn
    Friend WithEvents cod_equivalente As DataGridViewTextBoxColumn
End Class
