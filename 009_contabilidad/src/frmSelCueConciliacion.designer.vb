<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelCueConciliacion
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTotReg = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtOpcion_1 = New SySObjects.SySRadioButton()
        Me.rbtOpcion_0 = New SySObjects.SySRadioButton()
        Me.dgvCuenta = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nat_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rec_mov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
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
        Me.lblTotReg.Size = New System.Drawing.Size(79, 13)
        Me.lblTotReg.TabIndex = 2
        Me.lblTotReg.Text = "Total registros :"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(351, 481)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(247, 481)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseCompatibleTextRendering = True
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(380, 60)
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
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.btnBuscar)
        Me.GroupBox1.Location = New System.Drawing.Point(104, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(481, 110)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Window
        Me.txtNombre.Location = New System.Drawing.Point(120, 80)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0R
        Me.txtNombre.SyS.MinValue = 0R
        Me.txtNombre.Size = New System.Drawing.Size(251, 20)
        Me.txtNombre.TabIndex = 2
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(121, 52)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0R
        Me.txtCodigo.SyS.MinValue = 0R
        Me.txtCodigo.Size = New System.Drawing.Size(251, 20)
        Me.txtCodigo.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtOpcion_1)
        Me.Panel1.Controls.Add(Me.rbtOpcion_0)
        Me.Panel1.Location = New System.Drawing.Point(4, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(108, 56)
        Me.Panel1.TabIndex = 0
        '
        'rbtOpcion_1
        '
        Me.rbtOpcion_1.AutoSize = True
        Me.rbtOpcion_1.Checked = True
        Me.rbtOpcion_1.Location = New System.Drawing.Point(8, 32)
        Me.rbtOpcion_1.Name = "rbtOpcion_1"
        Me.rbtOpcion_1.Size = New System.Drawing.Size(59, 17)
        Me.rbtOpcion_1.SyS.AutoTab = True
        Me.rbtOpcion_1.TabIndex = 1
        Me.rbtOpcion_1.TabStop = True
        Me.rbtOpcion_1.Text = "Cuenta"
        Me.rbtOpcion_1.UseVisualStyleBackColor = True
        '
        'rbtOpcion_0
        '
        Me.rbtOpcion_0.AutoSize = True
        Me.rbtOpcion_0.Location = New System.Drawing.Point(9, 4)
        Me.rbtOpcion_0.Name = "rbtOpcion_0"
        Me.rbtOpcion_0.Size = New System.Drawing.Size(58, 17)
        Me.rbtOpcion_0.SyS.AutoTab = True
        Me.rbtOpcion_0.TabIndex = 0
        Me.rbtOpcion_0.Text = "Código"
        Me.rbtOpcion_0.UseVisualStyleBackColor = True
        '
        'dgvCuenta
        '
        Me.dgvCuenta.AllowUserToAddRows = False
        Me.dgvCuenta.AllowUserToDeleteRows = False
        Me.dgvCuenta.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvCuenta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCuenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCuenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_cue, Me.nom_cue, Me.nom_cue_niif, Me.Nat_cue, Me.rec_mov, Me.niif})
        Me.dgvCuenta.Location = New System.Drawing.Point(8, 117)
        Me.dgvCuenta.Name = "dgvCuenta"
        Me.dgvCuenta.ReadOnly = True
        Me.dgvCuenta.RowHeadersWidth = 24
        Me.dgvCuenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCuenta.Size = New System.Drawing.Size(673, 351)
        Me.dgvCuenta.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(131, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(206, 42)
        Me.Panel2.TabIndex = 19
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
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 250
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "nom_cue_niif"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nombre NIIF"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 250
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Nat_cue"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn4.HeaderText = "Ntza"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "rec_mov"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn5.HeaderText = "Mov."
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 50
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
        Me.nom_cue.HeaderText = "Nombre"
        Me.nom_cue.Name = "nom_cue"
        Me.nom_cue.ReadOnly = True
        Me.nom_cue.Width = 250
        '
        'nom_cue_niif
        '
        Me.nom_cue_niif.DataPropertyName = "nom_cue_niif"
        Me.nom_cue_niif.HeaderText = "Nombre NIIF"
        Me.nom_cue_niif.Name = "nom_cue_niif"
        Me.nom_cue_niif.ReadOnly = True
        Me.nom_cue_niif.Width = 250
        '
        'Nat_cue
        '
        Me.Nat_cue.DataPropertyName = "Nat_cue"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nat_cue.DefaultCellStyle = DataGridViewCellStyle4
        Me.Nat_cue.HeaderText = "Ntza"
        Me.Nat_cue.Name = "Nat_cue"
        Me.Nat_cue.ReadOnly = True
        Me.Nat_cue.Width = 50
        '
        'rec_mov
        '
        Me.rec_mov.DataPropertyName = "rec_mov"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.rec_mov.DefaultCellStyle = DataGridViewCellStyle5
        Me.rec_mov.HeaderText = "Mov."
        Me.rec_mov.Name = "rec_mov"
        Me.rec_mov.ReadOnly = True
        Me.rec_mov.Width = 50
        '
        'niif
        '
        Me.niif.DataPropertyName = "niif"
        Me.niif.HeaderText = "NIIF"
        Me.niif.Name = "niif"
        Me.niif.ReadOnly = True
        '
        'frmSelCueConciliacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(689, 519)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvCuenta)
        Me.Controls.Add(Me.lblTotReg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelCueConciliacion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selección de cuenta"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents lblTotReg As Label
    Friend WithEvents btnCancelar As Button
    Private WithEvents btnAceptar As Button
    Private WithEvents btnBuscar As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbtOpcion_1 As SySObjects.SySRadioButton
    Friend WithEvents rbtOpcion_0 As SySObjects.SySRadioButton
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents dgvCuenta As DataGridView
    Private WithEvents Panel2 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
    Friend WithEvents cod_cue As DataGridViewTextBoxColumn
    Friend WithEvents nom_cue As DataGridViewTextBoxColumn
    Friend WithEvents nom_cue_niif As DataGridViewTextBoxColumn
    Friend WithEvents Nat_cue As DataGridViewTextBoxColumn
    Friend WithEvents rec_mov As DataGridViewTextBoxColumn
    Friend WithEvents niif As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
End Class
