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
        Me.nom_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rec_movimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(563, 48)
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
        Me.btnSeleccionar.Location = New System.Drawing.Point(563, 10)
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
        Me.grp.Location = New System.Drawing.Point(32, 4)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(514, 76)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtCodigo
        '
        Me.txtCodigo.SyS.AdditionalChar = ""
        Me.txtCodigo.SyS.AllowNegative = False
        Me.txtCodigo.SyS.AllowNullValue = False
        Me.txtCodigo.SyS.AutoSelect = True
        Me.txtCodigo.SyS.AutoTab = True
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtCodigo.Location = New System.Drawing.Point(100, 48)
        Me.txtCodigo.MaxLength = 20
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.SyS.NullValue = ""
        Me.txtCodigo.SyS.OmitChar = ""
        Me.txtCodigo.SyS.PadLeft = ""
        Me.txtCodigo.SyS.PadRight = ""
        Me.txtCodigo.Size = New System.Drawing.Size(292, 20)
        Me.txtCodigo.TabIndex = 2
        Me.txtCodigo.SyS.TotalWidthLeft = 0
        Me.txtCodigo.SyS.TotalWidthLeft = 0
        Me.txtCodigo.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
        '
        'txtCuenta
        '
        Me.txtCuenta.SyS.AdditionalChar = ""
        Me.txtCuenta.SyS.AllowNegative = False
        Me.txtCuenta.SyS.AllowNullValue = False
        Me.txtCuenta.SyS.AutoSelect = True
        Me.txtCuenta.SyS.AutoTab = True
        Me.txtCuenta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCuenta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCuenta.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.String
        Me.txtCuenta.SyS.FormatText = Nothing
        Me.txtCuenta.SyS.FormatType = SySObjects.SySTextBox.FormatTypes.None
        Me.txtCuenta.Location = New System.Drawing.Point(100, 20)
        Me.txtCuenta.MaxLength = 200
        Me.txtCuenta.Name = "txtCuenta"
        Me.txtCuenta.SyS.NullValue = ""
        Me.txtCuenta.SyS.OmitChar = ""
        Me.txtCuenta.SyS.PadLeft = ""
        Me.txtCuenta.SyS.PadRight = ""
        Me.txtCuenta.Size = New System.Drawing.Size(292, 20)
        Me.txtCuenta.TabIndex = 1
        Me.txtCuenta.SyS.TotalWidthLeft = 0
        Me.txtCuenta.SyS.TotalWidthLeft = 0
        Me.txtCuenta.SyS.Trim = SySObjects.SySTextBox.TrimChars.Both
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
        Me.dgvCuenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_contabilidad, Me.cod_cuenta, Me.nom_cuenta, Me.rec_movimiento})
        Me.dgvCuenta.Location = New System.Drawing.Point(4, 88)
        Me.dgvCuenta.Name = "dgvCuenta"
        Me.dgvCuenta.ReadOnly = True
        Me.dgvCuenta.RowTemplate.Height = 18
        Me.dgvCuenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCuenta.Size = New System.Drawing.Size(692, 280)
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
        Me.cod_cuenta.Width = 120
        '
        'nom_cuenta
        '
        Me.nom_cuenta.DataPropertyName = "nom_cue"
        Me.nom_cuenta.HeaderText = "Cuenta"
        Me.nom_cuenta.Name = "nom_cuenta"
        Me.nom_cuenta.ReadOnly = True
        Me.nom_cuenta.Width = 450
        '
        'rec_movimiento
        '
        Me.rec_movimiento.DataPropertyName = "rec_mov"
        Me.rec_movimiento.HeaderText = "Movim."
        Me.rec_movimiento.Name = "rec_movimiento"
        Me.rec_movimiento.ReadOnly = True
        Me.rec_movimiento.Width = 50
        '
        'frmSelCueContabilidad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(701, 375)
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
    Friend WithEvents ide_contabilidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rec_movimiento As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
