<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelCueContabilidad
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
        Me.lblTotReg = New System.Windows.Forms.Label()
        Me.dgvCuenta = New System.Windows.Forms.DataGridView()
        Me.cod_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rec_mov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tradicional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_depende = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtOpcion_1 = New SySObjects.SySRadioButton()
        Me.rbtOpcion_0 = New SySObjects.SySRadioButton()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTotReg
        '
        Me.lblTotReg.AutoSize = True
        Me.lblTotReg.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotReg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotReg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotReg.Location = New System.Drawing.Point(8, 480)
        Me.lblTotReg.Name = "lblTotReg"
        Me.lblTotReg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotReg.Size = New System.Drawing.Size(84, 13)
        Me.lblTotReg.TabIndex = 2
        Me.lblTotReg.Text = "Total Registros :"
        '
        'dgvCuenta
        '
        Me.dgvCuenta.AllowUserToAddRows = False
        Me.dgvCuenta.AllowUserToDeleteRows = False
        Me.dgvCuenta.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvCuenta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCuenta.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvCuenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCuenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_cue, Me.nom_cue, Me.nom_cue_niif, Me.rec_mov, Me.Niif, Me.Tradicional, Me.cod_depende})
        Me.dgvCuenta.Location = New System.Drawing.Point(3, 107)
        Me.dgvCuenta.Name = "dgvCuenta"
        Me.dgvCuenta.ReadOnly = True
        Me.dgvCuenta.RowHeadersWidth = 24
        Me.dgvCuenta.Size = New System.Drawing.Size(649, 361)
        Me.dgvCuenta.TabIndex = 1
        '
        'cod_cue
        '
        Me.cod_cue.DataPropertyName = "cod_cue"
        Me.cod_cue.HeaderText = "Código"
        Me.cod_cue.Name = "cod_cue"
        Me.cod_cue.ReadOnly = True
        '
        'nom_cue
        '
        Me.nom_cue.DataPropertyName = "nom_cue"
        Me.nom_cue.HeaderText = "Nombre Cuenta"
        Me.nom_cue.Name = "nom_cue"
        Me.nom_cue.ReadOnly = True
        Me.nom_cue.Width = 250
        '
        'nom_cue_niif
        '
        Me.nom_cue_niif.DataPropertyName = "nom_cue_niif"
        Me.nom_cue_niif.HeaderText = "Nombre Cuenta Niif"
        Me.nom_cue_niif.Name = "nom_cue_niif"
        Me.nom_cue_niif.ReadOnly = True
        Me.nom_cue_niif.Visible = False
        Me.nom_cue_niif.Width = 200
        '
        'rec_mov
        '
        Me.rec_mov.DataPropertyName = "rec_mov"
        Me.rec_mov.HeaderText = "Movim"
        Me.rec_mov.Name = "rec_mov"
        Me.rec_mov.ReadOnly = True
        '
        'Niif
        '
        Me.Niif.DataPropertyName = "niif"
        Me.Niif.HeaderText = "Ajuste Niif"
        Me.Niif.Name = "Niif"
        Me.Niif.ReadOnly = True
        '
        'Tradicional
        '
        Me.Tradicional.DataPropertyName = "tradicional"
        Me.Tradicional.HeaderText = "Tradicional"
        Me.Tradicional.Name = "Tradicional"
        Me.Tradicional.ReadOnly = True
        Me.Tradicional.Visible = False
        '
        'cod_depende
        '
        Me.cod_depende.DataPropertyName = "cod_depende"
        Me.cod_depende.HeaderText = "depende"
        Me.cod_depende.Name = "cod_depende"
        Me.cod_depende.ReadOnly = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(335, 481)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(235, 481)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(389, 31)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 26)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseCompatibleTextRendering = True
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.btnBuscar)
        Me.GroupBox1.Location = New System.Drawing.Point(87, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(484, 95)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(307, -35)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(51, 27)
        Me.Panel2.TabIndex = 7
        Me.Panel2.Visible = False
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
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(132, 50)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(251, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0.0R
        Me.txtCodigo.SyS.MinValue = 0.0R
        Me.txtCodigo.TabIndex = 2
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Window
        Me.txtNombre.Location = New System.Drawing.Point(133, 22)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(251, 20)
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0.0R
        Me.txtNombre.SyS.MinValue = 0.0R
        Me.txtNombre.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtOpcion_1)
        Me.Panel1.Controls.Add(Me.rbtOpcion_0)
        Me.Panel1.Location = New System.Drawing.Point(4, 18)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(120, 56)
        Me.Panel1.TabIndex = 0
        '
        'rbtOpcion_1
        '
        Me.rbtOpcion_1.AutoSize = True
        Me.rbtOpcion_1.Location = New System.Drawing.Point(8, 32)
        Me.rbtOpcion_1.Name = "rbtOpcion_1"
        Me.rbtOpcion_1.Size = New System.Drawing.Size(98, 17)
        Me.rbtOpcion_1.SyS.AutoTab = True
        Me.rbtOpcion_1.TabIndex = 1
        Me.rbtOpcion_1.Text = "Código Cuenta:"
        Me.rbtOpcion_1.UseVisualStyleBackColor = True
        '
        'rbtOpcion_0
        '
        Me.rbtOpcion_0.AutoSize = True
        Me.rbtOpcion_0.Checked = True
        Me.rbtOpcion_0.Location = New System.Drawing.Point(9, 4)
        Me.rbtOpcion_0.Name = "rbtOpcion_0"
        Me.rbtOpcion_0.Size = New System.Drawing.Size(102, 17)
        Me.rbtOpcion_0.SyS.AutoTab = True
        Me.rbtOpcion_0.TabIndex = 0
        Me.rbtOpcion_0.TabStop = True
        Me.rbtOpcion_0.Text = "Nombre Cuenta:"
        Me.rbtOpcion_0.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cod_cue"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "nom_cue"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nombre Cuenta"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 420
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "rec_mov"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Movim"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 200
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "rec_mov"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Movim"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "niif"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Niif"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "tradicional"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Tradicional"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "cod_depende"
        Me.DataGridViewTextBoxColumn7.HeaderText = "depende"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'frmSelCueContabilidad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(659, 519)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvCuenta)
        Me.Controls.Add(Me.lblTotReg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelCueContabilidad"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cuentas de Contabilidad"
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblTotReg As System.Windows.Forms.Label
    Friend WithEvents dgvCuenta As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Private WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtOpcion_1 As SySObjects.SySRadioButton
    Friend WithEvents rbtOpcion_0 As SySObjects.SySRadioButton
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
    Friend WithEvents cod_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cue_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rec_mov As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tradicional As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_depende As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
