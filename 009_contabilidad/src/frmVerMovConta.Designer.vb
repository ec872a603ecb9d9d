<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerMovConta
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvMovimiento = New System.Windows.Forms.DataGridView()
        Me.fec_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_tmc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deb_det = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cre_det = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_doc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.des_enc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.dgvMovimiento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stb.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvMovimiento
        '
        Me.dgvMovimiento.AllowUserToAddRows = False
        Me.dgvMovimiento.AllowUserToDeleteRows = False
        Me.dgvMovimiento.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        Me.dgvMovimiento.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvMovimiento.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMovimiento.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvMovimiento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMovimiento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fec_enc, Me.num_enc, Me.cod_tmc, Me.deb_det, Me.cre_det, Me.num_doc, Me.des_enc, Me.cod_cue, Me.nom_cue, Me.cod_ter, Me.nom_ter})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMovimiento.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvMovimiento.Location = New System.Drawing.Point(0, 0)
        Me.dgvMovimiento.MultiSelect = False
        Me.dgvMovimiento.Name = "dgvMovimiento"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMovimiento.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvMovimiento.RowHeadersVisible = False
        Me.dgvMovimiento.RowTemplate.Height = 18
        Me.dgvMovimiento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMovimiento.Size = New System.Drawing.Size(754, 448)
        Me.dgvMovimiento.TabIndex = 3
        '
        'fec_enc
        '
        Me.fec_enc.DataPropertyName = "fec_enc"
        Me.fec_enc.HeaderText = "Fecha"
        Me.fec_enc.Name = "fec_enc"
        Me.fec_enc.ReadOnly = True
        Me.fec_enc.Width = 70
        '
        'num_enc
        '
        Me.num_enc.DataPropertyName = "num_enc"
        Me.num_enc.HeaderText = "Nº Comprobante"
        Me.num_enc.Name = "num_enc"
        '
        'cod_tmc
        '
        Me.cod_tmc.DataPropertyName = "cod_tmc"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cod_tmc.DefaultCellStyle = DataGridViewCellStyle15
        Me.cod_tmc.HeaderText = "T.C.M."
        Me.cod_tmc.Name = "cod_tmc"
        Me.cod_tmc.ReadOnly = True
        Me.cod_tmc.Width = 60
        '
        'deb_det
        '
        Me.deb_det.DataPropertyName = "deb_det"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0"
        Me.deb_det.DefaultCellStyle = DataGridViewCellStyle16
        Me.deb_det.HeaderText = "Débito"
        Me.deb_det.Name = "deb_det"
        '
        'cre_det
        '
        Me.cre_det.DataPropertyName = "cre_det"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.cre_det.DefaultCellStyle = DataGridViewCellStyle17
        Me.cre_det.HeaderText = "Crédito"
        Me.cre_det.Name = "cre_det"
        '
        'num_doc
        '
        Me.num_doc.DataPropertyName = "num_doc"
        Me.num_doc.HeaderText = "Nº Documento"
        Me.num_doc.Name = "num_doc"
        '
        'des_enc
        '
        Me.des_enc.DataPropertyName = "des_enc"
        Me.des_enc.HeaderText = "Detalle Movimiento"
        Me.des_enc.Name = "des_enc"
        Me.des_enc.Width = 300
        '
        'cod_cue
        '
        Me.cod_cue.DataPropertyName = "cod_cue"
        Me.cod_cue.HeaderText = "Código Cuenta"
        Me.cod_cue.Name = "cod_cue"
        '
        'nom_cue
        '
        Me.nom_cue.DataPropertyName = "nom_cue"
        Me.nom_cue.HeaderText = "Nombre Cuenta"
        Me.nom_cue.Name = "nom_cue"
        Me.nom_cue.Width = 300
        '
        'cod_ter
        '
        Me.cod_ter.DataPropertyName = "cod_ter"
        Me.cod_ter.HeaderText = "Código Tercero"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.Width = 120
        '
        'nom_ter
        '
        Me.nom_ter.DataPropertyName = "nom_ter"
        Me.nom_ter.HeaderText = "Nombre Tercero"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.Width = 300
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.stb.Location = New System.Drawing.Point(0, 452)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(754, 22)
        Me.stb.TabIndex = 13
        Me.stb.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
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
        'frmVerMovConta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 474)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.dgvMovimiento)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVerMovConta"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Movimiento Contable"
        CType(Me.dgvMovimiento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvMovimiento As System.Windows.Forms.DataGridView
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents fec_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_tmc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deb_det As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cre_det As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_doc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents des_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
