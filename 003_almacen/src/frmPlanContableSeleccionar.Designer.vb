<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanContableSeleccionar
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
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvPlanContable = New System.Windows.Forms.DataGridView()
        Me.anno_con = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cue_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nat_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rec_mov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aux_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tradicional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._Frame1_1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.txtCuenta = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtCuenta = New SySObjects.SySRadioButton()
        Me.rbtCodigo = New SySObjects.SySRadioButton()
        CType(Me.dgvPlanContable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Frame1_1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(438, 33)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 26)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'dgvPlanContable
        '
        Me.dgvPlanContable.AllowUserToAddRows = False
        Me.dgvPlanContable.AllowUserToDeleteRows = False
        Me.dgvPlanContable.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPlanContable.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPlanContable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPlanContable.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvPlanContable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.anno_con, Me.cod_cue, Me.cod_cue_niif, Me.nom_cue, Me.nom_cue_niif, Me.nat_cue, Me.rec_mov, Me.aux_ter, Me.tradicional})
        Me.dgvPlanContable.Location = New System.Drawing.Point(3, 119)
        Me.dgvPlanContable.Name = "dgvPlanContable"
        Me.dgvPlanContable.ReadOnly = True
        Me.dgvPlanContable.RowHeadersWidth = 24
        Me.dgvPlanContable.RowTemplate.Height = 18
        Me.dgvPlanContable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPlanContable.Size = New System.Drawing.Size(718, 181)
        Me.dgvPlanContable.StandardTab = True
        Me.dgvPlanContable.TabIndex = 1
        '
        'anno_con
        '
        Me.anno_con.DataPropertyName = "anno_con"
        Me.anno_con.HeaderText = "Año"
        Me.anno_con.Name = "anno_con"
        Me.anno_con.ReadOnly = True
        Me.anno_con.Width = 50
        '
        'cod_cue
        '
        Me.cod_cue.DataPropertyName = "cod_cue"
        Me.cod_cue.HeaderText = "Código"
        Me.cod_cue.Name = "cod_cue"
        Me.cod_cue.ReadOnly = True
        Me.cod_cue.Width = 80
        '
        'cod_cue_niif
        '
        Me.cod_cue_niif.DataPropertyName = "cod_cue_niif"
        Me.cod_cue_niif.HeaderText = "Codigo NIIF"
        Me.cod_cue_niif.Name = "cod_cue_niif"
        Me.cod_cue_niif.ReadOnly = True
        Me.cod_cue_niif.Visible = False
        '
        'nom_cue
        '
        Me.nom_cue.DataPropertyName = "nom_cue"
        Me.nom_cue.HeaderText = "Cuenta"
        Me.nom_cue.Name = "nom_cue"
        Me.nom_cue.ReadOnly = True
        Me.nom_cue.Width = 350
        '
        'nom_cue_niif
        '
        Me.nom_cue_niif.DataPropertyName = "nom_cue_niif"
        Me.nom_cue_niif.HeaderText = "Cuenta NIIF"
        Me.nom_cue_niif.Name = "nom_cue_niif"
        Me.nom_cue_niif.ReadOnly = True
        Me.nom_cue_niif.Visible = False
        Me.nom_cue_niif.Width = 150
        '
        'nat_cue
        '
        Me.nat_cue.DataPropertyName = "nat_cue"
        Me.nat_cue.HeaderText = "Naturaleza"
        Me.nat_cue.Name = "nat_cue"
        Me.nat_cue.ReadOnly = True
        Me.nat_cue.Width = 50
        '
        'rec_mov
        '
        Me.rec_mov.DataPropertyName = "rec_mov"
        Me.rec_mov.HeaderText = "Recibe movimiento"
        Me.rec_mov.Name = "rec_mov"
        Me.rec_mov.ReadOnly = True
        Me.rec_mov.Width = 50
        '
        'aux_ter
        '
        Me.aux_ter.DataPropertyName = "aux_ter"
        Me.aux_ter.HeaderText = "Auxiliar tercero"
        Me.aux_ter.Name = "aux_ter"
        Me.aux_ter.ReadOnly = True
        '
        'tradicional
        '
        Me.tradicional.DataPropertyName = "tradicional"
        Me.tradicional.HeaderText = "TRADICIONAL"
        Me.tradicional.Name = "tradicional"
        Me.tradicional.ReadOnly = True
        Me.tradicional.Visible = False
        '
        '_Frame1_1
        '
        Me._Frame1_1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me._Frame1_1.Controls.Add(Me.Panel2)
        Me._Frame1_1.Controls.Add(Me.Button1)
        Me._Frame1_1.Controls.Add(Me.btnSeleccionar)
        Me._Frame1_1.Controls.Add(Me.txtCuenta)
        Me._Frame1_1.Controls.Add(Me.txtCodigo)
        Me._Frame1_1.Controls.Add(Me.btnBuscar)
        Me._Frame1_1.Controls.Add(Me.Panel1)
        Me._Frame1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_1.Location = New System.Drawing.Point(8, 7)
        Me._Frame1_1.Name = "_Frame1_1"
        Me._Frame1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_1.Size = New System.Drawing.Size(655, 106)
        Me._Frame1_1.TabIndex = 0
        Me._Frame1_1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(157, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(32, 15)
        Me.Panel2.TabIndex = 8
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
        Me.rbtsi.Location = New System.Drawing.Point(15, 3)
        Me.rbtsi.Name = "rbtsi"
        Me.rbtsi.Size = New System.Drawing.Size(35, 17)
        Me.rbtsi.SyS.AutoTab = True
        Me.rbtsi.TabIndex = 0
        Me.rbtsi.Text = "SI"
        Me.rbtsi.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(552, 64)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 26)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "&Cancelar"
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.Enabled = False
        Me.btnSeleccionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionar.Location = New System.Drawing.Point(552, 20)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(88, 26)
        Me.btnSeleccionar.TabIndex = 4
        Me.btnSeleccionar.Text = "&Seleccionar"
        Me.btnSeleccionar.UseCompatibleTextRendering = True
        Me.btnSeleccionar.UseVisualStyleBackColor = True
        '
        'txtCuenta
        '
        Me.txtCuenta.BackColor = System.Drawing.SystemColors.Control
        Me.txtCuenta.Enabled = False
        Me.txtCuenta.Location = New System.Drawing.Point(97, 46)
        Me.txtCuenta.Name = "txtCuenta"
        Me.txtCuenta.Size = New System.Drawing.Size(335, 20)
        Me.txtCuenta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuenta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuenta.SyS.FormatText = Nothing
        Me.txtCuenta.SyS.MaxValue = 0R
        Me.txtCuenta.SyS.MinValue = 0R
        Me.txtCuenta.TabIndex = 2
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(97, 21)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(335, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Number
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 9.223372036854776E+18R
        Me.txtCodigo.SyS.MinValue = -9.223372036854776E+18R
        Me.txtCodigo.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtCuenta)
        Me.Panel1.Controls.Add(Me.rbtCodigo)
        Me.Panel1.Location = New System.Drawing.Point(12, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(76, 56)
        Me.Panel1.TabIndex = 0
        '
        'rbtCuenta
        '
        Me.rbtCuenta.AutoSize = True
        Me.rbtCuenta.Location = New System.Drawing.Point(8, 32)
        Me.rbtCuenta.Name = "rbtCuenta"
        Me.rbtCuenta.Size = New System.Drawing.Size(62, 17)
        Me.rbtCuenta.SyS.AutoTab = True
        Me.rbtCuenta.TabIndex = 1
        Me.rbtCuenta.Text = "Cuenta:"
        Me.rbtCuenta.UseVisualStyleBackColor = True
        '
        'rbtCodigo
        '
        Me.rbtCodigo.AutoSize = True
        Me.rbtCodigo.Checked = True
        Me.rbtCodigo.Location = New System.Drawing.Point(8, 8)
        Me.rbtCodigo.Name = "rbtCodigo"
        Me.rbtCodigo.Size = New System.Drawing.Size(61, 17)
        Me.rbtCodigo.SyS.AutoTab = True
        Me.rbtCodigo.TabIndex = 0
        Me.rbtCodigo.TabStop = True
        Me.rbtCodigo.Text = "Código:"
        Me.rbtCodigo.UseVisualStyleBackColor = True
        '
        'frmPlanContableSeleccionar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(725, 304)
        Me.Controls.Add(Me.dgvPlanContable)
        Me.Controls.Add(Me._Frame1_1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlanContableSeleccionar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar plan contable"
        CType(Me.dgvPlanContable, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Frame1_1.ResumeLayout(False)
        Me._Frame1_1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvPlanContable As System.Windows.Forms.DataGridView
    Public WithEvents _Frame1_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtCuenta As SySObjects.SySTextBox
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents rbtCuenta As SySObjects.SySRadioButton
    Friend WithEvents rbtCodigo As SySObjects.SySRadioButton
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Private WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents btnSeleccionar As System.Windows.Forms.Button
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
    Friend WithEvents anno_con As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cue_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cue_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nat_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rec_mov As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aux_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tradicional As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
