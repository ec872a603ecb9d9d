<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeleccionarCuenta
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
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.txtCodigoDepende = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtCuenta = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtBuscar_2 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_0 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_1 = New SySObjects.SySRadioButton()
        Me.dgvCuenta = New System.Windows.Forms.DataGridView()
        Me.cod_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_depende = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.niv_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(564, 81)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 28)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseCompatibleTextRendering = True
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionar.Location = New System.Drawing.Point(564, 43)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(105, 28)
        Me.btnSeleccionar.TabIndex = 1
        Me.btnSeleccionar.Text = "&Seleccionar"
        Me.btnSeleccionar.UseCompatibleTextRendering = True
        Me.btnSeleccionar.UseVisualStyleBackColor = True
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.Panel1)
        Me.grp.Controls.Add(Me.txtCodigoDepende)
        Me.grp.Controls.Add(Me.txtCodigo)
        Me.grp.Controls.Add(Me.txtCuenta)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(32, 4)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(514, 147)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.rbtno)
        Me.Panel1.Controls.Add(Me.rbtsi)
        Me.Panel1.Location = New System.Drawing.Point(153, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(231, 42)
        Me.Panel1.TabIndex = 6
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
        Me.rbtno.SyS.AutoTab = True
        Me.rbtno.Size = New System.Drawing.Size(41, 17)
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
        Me.rbtsi.SyS.AutoTab = True
        Me.rbtsi.Size = New System.Drawing.Size(35, 17)
        Me.rbtsi.TabIndex = 0
        Me.rbtsi.Text = "SI"
        Me.rbtsi.UseVisualStyleBackColor = True
        '
        'txtCodigoDepende
        '
        Me.txtCodigoDepende.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoDepende.Enabled = False
        Me.txtCodigoDepende.Location = New System.Drawing.Point(136, 112)
        Me.txtCodigoDepende.MaxLength = 20
        Me.txtCodigoDepende.Name = "txtCodigoDepende"
        Me.txtCodigoDepende.Size = New System.Drawing.Size(268, 20)
        Me.txtCodigoDepende.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigoDepende.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigoDepende.SyS.DataType = CType(2, SySObjects.SySTextBox.TextBoxDataType)
        Me.txtCodigoDepende.SyS.FormatText = Nothing
        Me.txtCodigoDepende.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigoDepende.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigoDepende.TabIndex = 5
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(136, 84)
        Me.txtCodigo.MaxLength = 20
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(268, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.DataType = CType(2, SySObjects.SySTextBox.TextBoxDataType)
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigo.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigo.TabIndex = 2
        '
        'txtCuenta
        '
        Me.txtCuenta.Location = New System.Drawing.Point(136, 56)
        Me.txtCuenta.MaxLength = 200
        Me.txtCuenta.Name = "txtCuenta"
        Me.txtCuenta.Size = New System.Drawing.Size(268, 20)
        Me.txtCuenta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuenta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuenta.SyS.FormatText = Nothing
        Me.txtCuenta.SyS.MaxValue = 0R
        Me.txtCuenta.SyS.MinValue = 0R
        Me.txtCuenta.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(416, 76)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnBuscar.TabIndex = 4
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtBuscar_2)
        Me.panel2.Controls.Add(Me.rbtBuscar_0)
        Me.panel2.Controls.Add(Me.rbtBuscar_1)
        Me.panel2.Location = New System.Drawing.Point(8, 44)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(120, 96)
        Me.panel2.TabIndex = 0
        '
        'rbtBuscar_2
        '
        Me.rbtBuscar_2.AutoSize = True
        Me.rbtBuscar_2.Location = New System.Drawing.Point(12, 68)
        Me.rbtBuscar_2.Name = "rbtBuscar_2"
        Me.rbtBuscar_2.SyS.AutoTab = True
        Me.rbtBuscar_2.Size = New System.Drawing.Size(92, 17)
        Me.rbtBuscar_2.TabIndex = 2
        Me.rbtBuscar_2.Text = "Cód. depende"
        Me.rbtBuscar_2.UseVisualStyleBackColor = True
        '
        'rbtBuscar_0
        '
        Me.rbtBuscar_0.AutoSize = True
        Me.rbtBuscar_0.Checked = True
        Me.rbtBuscar_0.Location = New System.Drawing.Point(12, 12)
        Me.rbtBuscar_0.Name = "rbtBuscar_0"
        Me.rbtBuscar_0.SyS.AutoTab = True
        Me.rbtBuscar_0.Size = New System.Drawing.Size(59, 17)
        Me.rbtBuscar_0.TabIndex = 0
        Me.rbtBuscar_0.TabStop = True
        Me.rbtBuscar_0.Text = "Cuenta"
        Me.rbtBuscar_0.UseVisualStyleBackColor = True
        '
        'rbtBuscar_1
        '
        Me.rbtBuscar_1.AutoSize = True
        Me.rbtBuscar_1.Location = New System.Drawing.Point(12, 40)
        Me.rbtBuscar_1.Name = "rbtBuscar_1"
        Me.rbtBuscar_1.SyS.AutoTab = True
        Me.rbtBuscar_1.Size = New System.Drawing.Size(58, 17)
        Me.rbtBuscar_1.TabIndex = 1
        Me.rbtBuscar_1.Text = "Código"
        Me.rbtBuscar_1.UseVisualStyleBackColor = True
        '
        'dgvCuenta
        '
        Me.dgvCuenta.AllowUserToAddRows = False
        Me.dgvCuenta.AllowUserToDeleteRows = False
        Me.dgvCuenta.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvCuenta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCuenta.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvCuenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_cue, Me.cod_depende, Me.nom_cue, Me.niv_cuenta})
        Me.dgvCuenta.Location = New System.Drawing.Point(4, 157)
        Me.dgvCuenta.Name = "dgvCuenta"
        Me.dgvCuenta.ReadOnly = True
        Me.dgvCuenta.RowHeadersWidth = 24
        Me.dgvCuenta.RowTemplate.Height = 18
        Me.dgvCuenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCuenta.Size = New System.Drawing.Size(692, 211)
        Me.dgvCuenta.TabIndex = 3
        '
        'cod_cue
        '
        Me.cod_cue.DataPropertyName = "cod_cue"
        Me.cod_cue.HeaderText = "Código"
        Me.cod_cue.Name = "cod_cue"
        Me.cod_cue.ReadOnly = True
        '
        'cod_depende
        '
        Me.cod_depende.DataPropertyName = "cod_depende"
        Me.cod_depende.HeaderText = "Cód. depende"
        Me.cod_depende.Name = "cod_depende"
        Me.cod_depende.ReadOnly = True
        '
        'nom_cue
        '
        Me.nom_cue.DataPropertyName = "nom_cue"
        Me.nom_cue.HeaderText = "Cuenta"
        Me.nom_cue.Name = "nom_cue"
        Me.nom_cue.ReadOnly = True
        Me.nom_cue.Width = 350
        '
        'niv_cuenta
        '
        Me.niv_cuenta.DataPropertyName = "niv_cuenta"
        Me.niv_cuenta.HeaderText = "Nivel"
        Me.niv_cuenta.Name = "niv_cuenta"
        Me.niv_cuenta.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cod_cue"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "cod_depende"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cód. depende"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "nom_cue"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Cuenta"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 350
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "niv_cuenta"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Nivel"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'frmSeleccionarCuenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(701, 375)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnSeleccionar)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.dgvCuenta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSeleccionarCuenta"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar cuentas"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnSeleccionar As System.Windows.Forms.Button
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvCuenta As System.Windows.Forms.DataGridView
    Friend WithEvents rbtBuscar_0 As SySObjects.SySRadioButton
    Friend WithEvents rbtBuscar_1 As SySObjects.SySRadioButton
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents txtCuenta As SySObjects.SySTextBox
    Private WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents txtCodigoDepende As SySObjects.SySTextBox
    Friend WithEvents rbtBuscar_2 As SySObjects.SySRadioButton
    Friend WithEvents cod_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_depende As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents niv_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
