<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChequesConciliacion
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvMovimiento = New System.Windows.Forms.DataGridView()
        Me.chk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnBuscarTodosCheques = New System.Windows.Forms.Button()
        Me.chkConciliar = New SySObjects.SySCheckBox()
        Me.txtNumCheque = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNumComprobante = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDebito = New SySObjects.SySTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCredito = New SySObjects.SySTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTercero = New SySObjects.SySTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ide_Det = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_doc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deb_det = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cre_det = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_tmc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fec_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.des_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.rbtbuscar = New System.Windows.Forms.Button()
        CType(Me.dgvMovimiento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stb.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvMovimiento
        '
        Me.dgvMovimiento.AllowUserToAddRows = False
        Me.dgvMovimiento.AllowUserToDeleteRows = False
        Me.dgvMovimiento.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvMovimiento.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMovimiento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMovimiento.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMovimiento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMovimiento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_enc, Me.chk, Me.Ide_Det, Me.num_doc, Me.deb_det, Me.cre_det, Me.num_enc, Me.cod_tmc, Me.fec_enc, Me.cod_ter, Me.nom_ter, Me.des_enc})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMovimiento.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMovimiento.Location = New System.Drawing.Point(4, 47)
        Me.dgvMovimiento.MultiSelect = False
        Me.dgvMovimiento.Name = "dgvMovimiento"
        Me.dgvMovimiento.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMovimiento.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvMovimiento.RowHeadersVisible = False
        Me.dgvMovimiento.RowHeadersWidth = 24
        Me.dgvMovimiento.RowTemplate.Height = 18
        Me.dgvMovimiento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMovimiento.Size = New System.Drawing.Size(880, 389)
        Me.dgvMovimiento.TabIndex = 3
        '
        'chk
        '
        Me.chk.Frozen = True
        Me.chk.HeaderText = "Reg."
        Me.chk.Name = "chk"
        Me.chk.ReadOnly = True
        Me.chk.Width = 40
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.stb.Location = New System.Drawing.Point(0, 558)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(889, 22)
        Me.stb.TabIndex = 13
        Me.stb.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Maximum = 3000
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        Me.pgb.Visible = False
        '
        'stbTotal
        '
        Me.stbTotal.Name = "stbTotal"
        Me.stbTotal.Size = New System.Drawing.Size(10, 17)
        Me.stbTotal.Text = " "
        '
        'btnBuscarTodosCheques
        '
        Me.btnBuscarTodosCheques.Location = New System.Drawing.Point(283, 524)
        Me.btnBuscarTodosCheques.Name = "btnBuscarTodosCheques"
        Me.btnBuscarTodosCheques.Size = New System.Drawing.Size(322, 28)
        Me.btnBuscarTodosCheques.TabIndex = 14
        Me.btnBuscarTodosCheques.Text = "&Mostrar Todos los Cheques"
        Me.btnBuscarTodosCheques.UseVisualStyleBackColor = True
        '
        'chkConciliar
        '
        Me.chkConciliar.AutoSize = True
        Me.chkConciliar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConciliar.Location = New System.Drawing.Point(12, 32)
        Me.chkConciliar.Name = "chkConciliar"
        Me.chkConciliar.Size = New System.Drawing.Size(75, 17)
        Me.chkConciliar.TabIndex = 28
        Me.chkConciliar.Text = "Conciliar"
        Me.chkConciliar.UseVisualStyleBackColor = True
        '
        'txtNumCheque
        '
        Me.txtNumCheque.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumCheque.Enabled = False
        Me.txtNumCheque.Location = New System.Drawing.Point(176, 16)
        Me.txtNumCheque.MaxLength = 60
        Me.txtNumCheque.Name = "txtNumCheque"
        Me.txtNumCheque.Size = New System.Drawing.Size(120, 20)
        Me.txtNumCheque.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumCheque.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumCheque.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numero
        Me.txtNumCheque.SyS.FormatText = Nothing
        Me.txtNumCheque.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtNumCheque.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtNumCheque.TabIndex = 45
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(100, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "No. cheque:"
        '
        'txtNumComprobante
        '
        Me.txtNumComprobante.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumComprobante.Enabled = False
        Me.txtNumComprobante.Location = New System.Drawing.Point(404, 16)
        Me.txtNumComprobante.MaxLength = 60
        Me.txtNumComprobante.Name = "txtNumComprobante"
        Me.txtNumComprobante.Size = New System.Drawing.Size(120, 20)
        Me.txtNumComprobante.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNumComprobante.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNumComprobante.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numero
        Me.txtNumComprobante.SyS.FormatText = Nothing
        Me.txtNumComprobante.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtNumComprobante.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtNumComprobante.TabIndex = 47
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(304, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "No. comprobante:"
        '
        'txtDebito
        '
        Me.txtDebito.BackColor = System.Drawing.SystemColors.Control
        Me.txtDebito.Enabled = False
        Me.txtDebito.Location = New System.Drawing.Point(176, 44)
        Me.txtDebito.MaxLength = 60
        Me.txtDebito.Name = "txtDebito"
        Me.txtDebito.Size = New System.Drawing.Size(120, 20)
        Me.txtDebito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDebito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDebito.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numero
        Me.txtDebito.SyS.FormatText = Nothing
        Me.txtDebito.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtDebito.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtDebito.TabIndex = 49
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(100, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Valor débito:"
        '
        'txtCredito
        '
        Me.txtCredito.BackColor = System.Drawing.SystemColors.Control
        Me.txtCredito.Enabled = False
        Me.txtCredito.Location = New System.Drawing.Point(404, 44)
        Me.txtCredito.MaxLength = 60
        Me.txtCredito.Name = "txtCredito"
        Me.txtCredito.Size = New System.Drawing.Size(120, 20)
        Me.txtCredito.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCredito.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCredito.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numero
        Me.txtCredito.SyS.FormatText = Nothing
        Me.txtCredito.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtCredito.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtCredito.TabIndex = 51
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(304, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "Valor crédito:"
        '
        'txtTercero
        '
        Me.txtTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtTercero.Enabled = False
        Me.txtTercero.Location = New System.Drawing.Point(592, 16)
        Me.txtTercero.MaxLength = 60
        Me.txtTercero.Name = "txtTercero"
        Me.txtTercero.Size = New System.Drawing.Size(277, 20)
        Me.txtTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTercero.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numero
        Me.txtTercero.SyS.FormatText = Nothing
        Me.txtTercero.SyS.MaxValue = 1.7976931348623157E+308R
        Me.txtTercero.SyS.MinValue = -1.7976931348623157E+308R
        Me.txtTercero.TabIndex = 53
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(536, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Tercero:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtTercero)
        Me.GroupBox1.Controls.Add(Me.chkConciliar)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtNumCheque)
        Me.GroupBox1.Controls.Add(Me.txtCredito)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtNumComprobante)
        Me.GroupBox1.Controls.Add(Me.txtDebito)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 444)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(876, 72)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Conciliar Cheque"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "Id Comprobante"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nº Cheque"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn3.HeaderText = "Débito"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 65
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn4.HeaderText = "Crédito"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 120
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn5.HeaderText = "Nº Comprobante"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 120
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn6.HeaderText = "T.C.M."
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 50
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn7.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 70
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "dd - MMM - yyyy"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn8.HeaderText = "Detalle Movimiento"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 300
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Código Tercero"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 120
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Nombre Tercero"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Visible = False
        Me.DataGridViewTextBoxColumn10.Width = 300
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Detalle Movimiento"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 300
        '
        'id_enc
        '
        Me.id_enc.Frozen = True
        Me.id_enc.HeaderText = "Id Comprobante"
        Me.id_enc.Name = "id_enc"
        Me.id_enc.ReadOnly = True
        Me.id_enc.Visible = False
        '
        'Ide_Det
        '
        Me.Ide_Det.HeaderText = "Id Detalle"
        Me.Ide_Det.Name = "Ide_Det"
        Me.Ide_Det.ReadOnly = True
        Me.Ide_Det.Visible = False
        '
        'num_doc
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.num_doc.DefaultCellStyle = DataGridViewCellStyle12
        Me.num_doc.HeaderText = "No. cheque"
        Me.num_doc.Name = "num_doc"
        Me.num_doc.ReadOnly = True
        Me.num_doc.Width = 70
        '
        'deb_det
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.deb_det.DefaultCellStyle = DataGridViewCellStyle13
        Me.deb_det.HeaderText = "Débito"
        Me.deb_det.Name = "deb_det"
        Me.deb_det.ReadOnly = True
        Me.deb_det.Width = 120
        '
        'cre_det
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.DarkBlue
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.cre_det.DefaultCellStyle = DataGridViewCellStyle14
        Me.cre_det.HeaderText = "Crédito"
        Me.cre_det.Name = "cre_det"
        Me.cre_det.ReadOnly = True
        Me.cre_det.Width = 120
        '
        'num_enc
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.num_enc.DefaultCellStyle = DataGridViewCellStyle15
        Me.num_enc.HeaderText = "No. comprobante"
        Me.num_enc.Name = "num_enc"
        Me.num_enc.ReadOnly = True
        '
        'cod_tmc
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cod_tmc.DefaultCellStyle = DataGridViewCellStyle16
        Me.cod_tmc.HeaderText = "T.M.C"
        Me.cod_tmc.Name = "cod_tmc"
        Me.cod_tmc.ReadOnly = True
        Me.cod_tmc.Width = 50
        '
        'fec_enc
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Format = "dd - MMM - yyyy"
        Me.fec_enc.DefaultCellStyle = DataGridViewCellStyle17
        Me.fec_enc.HeaderText = "Fecha"
        Me.fec_enc.Name = "fec_enc"
        Me.fec_enc.ReadOnly = True
        Me.fec_enc.Width = 85
        '
        'cod_ter
        '
        Me.cod_ter.HeaderText = "Cód. tercero"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.Width = 75
        '
        'nom_ter
        '
        Me.nom_ter.HeaderText = "Nombre tercero"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.Width = 200
        '
        'des_enc
        '
        Me.des_enc.HeaderText = "Detalle movimiento"
        Me.des_enc.Name = "des_enc"
        Me.des_enc.ReadOnly = True
        Me.des_enc.Width = 300
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(233, -1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(213, 42)
        Me.Panel2.TabIndex = 55
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(56, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "CONTABILIDAD NIIF"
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
        'rbtbuscar
        '
        Me.rbtbuscar.Location = New System.Drawing.Point(465, 5)
        Me.rbtbuscar.Name = "rbtbuscar"
        Me.rbtbuscar.Size = New System.Drawing.Size(99, 28)
        Me.rbtbuscar.TabIndex = 56
        Me.rbtbuscar.Text = "&Buscar"
        Me.rbtbuscar.UseVisualStyleBackColor = True
        '
        'frmChequesConciliacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(889, 580)
        Me.Controls.Add(Me.rbtbuscar)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnBuscarTodosCheques)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.dgvMovimiento)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChequesConciliacion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Movimiento contable"
        CType(Me.dgvMovimiento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvMovimiento As System.Windows.Forms.DataGridView
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnBuscarTodosCheques As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ide_Det As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_doc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deb_det As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cre_det As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_tmc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fec_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents des_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkConciliar As SySObjects.SySCheckBox
    Friend WithEvents txtNumCheque As SySObjects.SySTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNumComprobante As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDebito As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCredito As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTercero As SySObjects.SySTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
    Friend WithEvents rbtbuscar As System.Windows.Forms.Button
End Class
