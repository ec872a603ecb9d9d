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
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtCuenta = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtCuenta = New SySObjects.SySRadioButton()
        Me.rbtCodigoCuenta = New SySObjects.SySRadioButton()
        Me.dgvCuenta = New System.Windows.Forms.DataGridView()
        Me.ide_contabilidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_cuenta_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_cuenta_niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rec_movimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tradicional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.niif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(563, 85)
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
        Me.btnSeleccionar.Location = New System.Drawing.Point(563, 47)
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
        Me.grp.Controls.Add(Me.txtCodigo)
        Me.grp.Controls.Add(Me.txtCuenta)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(32, 41)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(514, 76)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(100, 48)
        Me.txtCodigo.MaxLength = 20
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(292, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.IntegerV
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtCodigo.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Trim
        Me.txtCodigo.TabIndex = 2
        '
        'txtCuenta
        '
        Me.txtCuenta.Location = New System.Drawing.Point(100, 20)
        Me.txtCuenta.MaxLength = 200
        Me.txtCuenta.Name = "txtCuenta"
        Me.txtCuenta.Size = New System.Drawing.Size(292, 20)
        Me.txtCuenta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuenta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuenta.SyS.FormatText = Nothing
        Me.txtCuenta.SyS.MaxValue = 0.0R
        Me.txtCuenta.SyS.MinValue = 0.0R
        Me.txtCuenta.SyS.Trim = SySObjects.SySTextBox.TrimChars.Trim
        Me.txtCuenta.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(408, 28)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnBuscar.TabIndex = 4
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtCuenta)
        Me.panel2.Controls.Add(Me.rbtCodigoCuenta)
        Me.panel2.Location = New System.Drawing.Point(8, 8)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(84, 64)
        Me.panel2.TabIndex = 0
        '
        'rbtCuenta
        '
        Me.rbtCuenta.AutoSize = True
        Me.rbtCuenta.Checked = True
        Me.rbtCuenta.Location = New System.Drawing.Point(12, 12)
        Me.rbtCuenta.Name = "rbtCuenta"
        Me.rbtCuenta.Size = New System.Drawing.Size(59, 17)
        Me.rbtCuenta.SyS.AutoTab = True
        Me.rbtCuenta.TabIndex = 0
        Me.rbtCuenta.TabStop = True
        Me.rbtCuenta.Text = "Cuenta"
        Me.rbtCuenta.UseVisualStyleBackColor = True
        '
        'rbtCodigoCuenta
        '
        Me.rbtCodigoCuenta.AutoSize = True
        Me.rbtCodigoCuenta.Location = New System.Drawing.Point(12, 40)
        Me.rbtCodigoCuenta.Name = "rbtCodigoCuenta"
        Me.rbtCodigoCuenta.Size = New System.Drawing.Size(58, 17)
        Me.rbtCodigoCuenta.SyS.AutoTab = True
        Me.rbtCodigoCuenta.TabIndex = 1
        Me.rbtCodigoCuenta.Text = "Código"
        Me.rbtCodigoCuenta.UseVisualStyleBackColor = True
        '
        'dgvCuenta
        '
        Me.dgvCuenta.AllowUserToAddRows = False
        Me.dgvCuenta.AllowUserToDeleteRows = False
        Me.dgvCuenta.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvCuenta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCuenta.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvCuenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_contabilidad, Me.cod_cuenta, Me.cod_cuenta_niif, Me.nom_cuenta, Me.nom_cuenta_niif, Me.rec_movimiento, Me.tradicional, Me.niif})
        Me.dgvCuenta.Location = New System.Drawing.Point(4, 127)
        Me.dgvCuenta.Name = "dgvCuenta"
        Me.dgvCuenta.ReadOnly = True
        Me.dgvCuenta.RowTemplate.Height = 18
        Me.dgvCuenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCuenta.Size = New System.Drawing.Size(692, 241)
        Me.dgvCuenta.TabIndex = 3
        '
        'ide_contabilidad
        '
        Me.ide_contabilidad.DataPropertyName = "ide_contabilidad"
        Me.ide_contabilidad.HeaderText = "ide_contabilidad"
        Me.ide_contabilidad.Name = "ide_contabilidad"
        Me.ide_contabilidad.ReadOnly = True
        Me.ide_contabilidad.Visible = False
        '
        'cod_cuenta
        '
        Me.cod_cuenta.DataPropertyName = "cod_cue"
        Me.cod_cuenta.HeaderText = "Código"
        Me.cod_cuenta.Name = "cod_cuenta"
        Me.cod_cuenta.ReadOnly = True
        Me.cod_cuenta.Width = 80
        '
        'cod_cuenta_niif
        '
        Me.cod_cuenta_niif.DataPropertyName = "cod_cue_niif"
        Me.cod_cuenta_niif.HeaderText = "Codigo NIIF"
        Me.cod_cuenta_niif.Name = "cod_cuenta_niif"
        Me.cod_cuenta_niif.ReadOnly = True
        '
        'nom_cuenta
        '
        Me.nom_cuenta.DataPropertyName = "nom_cue"
        Me.nom_cuenta.HeaderText = "Cuenta"
        Me.nom_cuenta.Name = "nom_cuenta"
        Me.nom_cuenta.ReadOnly = True
        Me.nom_cuenta.Width = 250
        '
        'nom_cuenta_niif
        '
        Me.nom_cuenta_niif.DataPropertyName = "nom_cue_niif"
        Me.nom_cuenta_niif.HeaderText = "Cuenta NIIF"
        Me.nom_cuenta_niif.Name = "nom_cuenta_niif"
        Me.nom_cuenta_niif.ReadOnly = True
        Me.nom_cuenta_niif.Width = 250
        '
        'rec_movimiento
        '
        Me.rec_movimiento.DataPropertyName = "rec_mov"
        Me.rec_movimiento.HeaderText = "Movim."
        Me.rec_movimiento.Name = "rec_movimiento"
        Me.rec_movimiento.ReadOnly = True
        Me.rec_movimiento.Width = 50
        '
        'tradicional
        '
        Me.tradicional.DataPropertyName = "tradicional"
        Me.tradicional.HeaderText = "tradicional"
        Me.tradicional.Name = "tradicional"
        Me.tradicional.ReadOnly = True
        '
        'niif
        '
        Me.niif.DataPropertyName = "niif"
        Me.niif.HeaderText = "NIIF"
        Me.niif.Name = "niif"
        Me.niif.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.rbtno)
        Me.Panel1.Controls.Add(Me.rbtsi)
        Me.Panel1.Location = New System.Drawing.Point(207, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(231, 42)
        Me.Panel1.TabIndex = 8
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
        'frmSelCueContabilidad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(701, 375)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnSeleccionar)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.dgvCuenta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelCueContabilidad"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar cuentas contabilidad"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnSeleccionar As System.Windows.Forms.Button
   
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvCuenta As System.Windows.Forms.DataGridView
    Friend WithEvents rbtCuenta As SySObjects.SySRadioButton
    Friend WithEvents rbtCodigoCuenta As SySObjects.SySRadioButton
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents txtCuenta As SySObjects.SySTextBox
    Private WithEvents btnBuscar As System.Windows.Forms.Button
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
    Friend WithEvents ide_contabilidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rec_movimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tradicional As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents niif As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
