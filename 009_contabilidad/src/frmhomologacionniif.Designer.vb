<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhomologacionniif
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvEstadoChip = New System.Windows.Forms.DataGridView()
        Me.btnniif = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.chk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.btnbuscar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtniv1 = New SySObjects.SySRadioButton()
        Me.rbtmov = New SySObjects.SySRadioButton()
        Me.rbtniv2 = New SySObjects.SySRadioButton()
        Me.rbtniv3 = New SySObjects.SySRadioButton()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cod_Cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_Cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cue_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_depende = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvEstadoChip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvEstadoChip
        '
        Me.dgvEstadoChip.AllowUserToAddRows = False
        Me.dgvEstadoChip.AllowUserToDeleteRows = False
        Me.dgvEstadoChip.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvEstadoChip.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEstadoChip.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvEstadoChip.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEstadoChip.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cod_Cue, Me.Nom_Cue, Me.cod_cue_niif, Me.btnniif, Me.nom_cue_niif, Me.chk, Me.cod_depende})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEstadoChip.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvEstadoChip.Location = New System.Drawing.Point(4, 47)
        Me.dgvEstadoChip.MultiSelect = False
        Me.dgvEstadoChip.Name = "dgvEstadoChip"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEstadoChip.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvEstadoChip.RowHeadersVisible = False
        Me.dgvEstadoChip.RowHeadersWidth = 24
        Me.dgvEstadoChip.RowTemplate.Height = 18
        Me.dgvEstadoChip.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvEstadoChip.Size = New System.Drawing.Size(782, 429)
        Me.dgvEstadoChip.TabIndex = 3
        '
        'btnniif
        '
        Me.btnniif.FillWeight = 30.0!
        Me.btnniif.HeaderText = "..."
        Me.btnniif.Name = "btnniif"
        Me.btnniif.Width = 20
        '
        'chk
        '
        Me.chk.HeaderText = "Saldo corriente"
        Me.chk.Name = "chk"
        Me.chk.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.chk.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.chk.Visible = False
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(374, 482)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 15
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(272, 482)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 14
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(253, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(206, 42)
        Me.Panel2.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(54, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "CONTABILIDAD NIIF"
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
        'btnbuscar
        '
        Me.btnbuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnbuscar.Location = New System.Drawing.Point(553, 9)
        Me.btnbuscar.Name = "btnbuscar"
        Me.btnbuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnbuscar.TabIndex = 19
        Me.btnbuscar.Text = "&Buscar"
        Me.btnbuscar.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtniv3)
        Me.Panel1.Controls.Add(Me.rbtniv2)
        Me.Panel1.Controls.Add(Me.rbtniv1)
        Me.Panel1.Controls.Add(Me.rbtmov)
        Me.Panel1.Location = New System.Drawing.Point(12, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(235, 24)
        Me.Panel1.TabIndex = 19
        '
        'rbtniv1
        '
        Me.rbtniv1.AutoSize = True
        Me.rbtniv1.Location = New System.Drawing.Point(60, 2)
        Me.rbtniv1.Name = "rbtniv1"
        Me.rbtniv1.Size = New System.Drawing.Size(49, 17)
        Me.rbtniv1.SyS.AutoTab = True
        Me.rbtniv1.TabIndex = 1
        Me.rbtniv1.Text = "NIV1"
        Me.rbtniv1.UseVisualStyleBackColor = True
        '
        'rbtmov
        '
        Me.rbtmov.AutoSize = True
        Me.rbtmov.Location = New System.Drawing.Point(15, 2)
        Me.rbtmov.Name = "rbtmov"
        Me.rbtmov.Size = New System.Drawing.Size(49, 17)
        Me.rbtmov.SyS.AutoTab = True
        Me.rbtmov.TabIndex = 0
        Me.rbtmov.Text = "MOV"
        Me.rbtmov.UseVisualStyleBackColor = True
        '
        'rbtniv2
        '
        Me.rbtniv2.AutoSize = True
        Me.rbtniv2.Location = New System.Drawing.Point(114, 2)
        Me.rbtniv2.Name = "rbtniv2"
        Me.rbtniv2.Size = New System.Drawing.Size(49, 17)
        Me.rbtniv2.SyS.AutoTab = True
        Me.rbtniv2.TabIndex = 2
        Me.rbtniv2.Text = "NIV2"
        Me.rbtniv2.UseVisualStyleBackColor = True
        '
        'rbtniv3
        '
        Me.rbtniv3.AutoSize = True
        Me.rbtniv3.Location = New System.Drawing.Point(159, 2)
        Me.rbtniv3.Name = "rbtniv3"
        Me.rbtniv3.Size = New System.Drawing.Size(49, 17)
        Me.rbtniv3.SyS.AutoTab = True
        Me.rbtniv3.TabIndex = 3
        Me.rbtniv3.Text = "NIV3"
        Me.rbtniv3.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Cod_Cue"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Nom_Cue"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cuenta"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 500
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "nom_cue_niif"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Cuenta NIIF"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 300
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "nom_cue_niif"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Cuenta NIIF"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 300
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "depende"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 50
        '
        'Cod_Cue
        '
        Me.Cod_Cue.DataPropertyName = "Cod_Cue"
        Me.Cod_Cue.HeaderText = "Código"
        Me.Cod_Cue.Name = "Cod_Cue"
        Me.Cod_Cue.ReadOnly = True
        Me.Cod_Cue.Width = 80
        '
        'Nom_Cue
        '
        Me.Nom_Cue.DataPropertyName = "Nom_Cue"
        Me.Nom_Cue.HeaderText = "Cuenta"
        Me.Nom_Cue.Name = "Nom_Cue"
        Me.Nom_Cue.ReadOnly = True
        Me.Nom_Cue.Width = 270
        '
        'cod_cue_niif
        '
        Me.cod_cue_niif.HeaderText = "Codigo NIIF"
        Me.cod_cue_niif.Name = "cod_cue_niif"
        Me.cod_cue_niif.Width = 80
        '
        'nom_cue_niif
        '
        Me.nom_cue_niif.DataPropertyName = "nom_cue_niif"
        Me.nom_cue_niif.HeaderText = "Cuenta NIIF"
        Me.nom_cue_niif.Name = "nom_cue_niif"
        Me.nom_cue_niif.ReadOnly = True
        Me.nom_cue_niif.Width = 270
        '
        'cod_depende
        '
        Me.cod_depende.HeaderText = "depende"
        Me.cod_depende.Name = "cod_depende"
        Me.cod_depende.ReadOnly = True
        Me.cod_depende.Width = 50
        '
        'frmhomologacionniif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(786, 519)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnbuscar)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvEstadoChip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmhomologacionniif"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Homologacion NIIF"
        CType(Me.dgvEstadoChip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvEstadoChip As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnbuscar As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cod_Cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nom_Cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cue_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnniif As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents nom_cue_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cod_depende As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbtniv1 As SySObjects.SySRadioButton
    Friend WithEvents rbtmov As SySObjects.SySRadioButton
    Friend WithEvents rbtniv3 As SySObjects.SySRadioButton
    Friend WithEvents rbtniv2 As SySObjects.SySRadioButton
End Class
