<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCertificadoRetenciones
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
        Me.dgvTercero = New System.Windows.Forms.DataGridView()
        Me.Cod_Ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nit_Ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_Ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtNit = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtBuscar_2 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_1 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_0 = New SySObjects.SySRadioButton()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mskFecha = New SySObjects.SySMaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAño = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grp2 = New System.Windows.Forms.GroupBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvTercero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.stb.SuspendLayout()
        Me.grp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvTercero
        '
        Me.dgvTercero.AllowUserToAddRows = False
        Me.dgvTercero.AllowUserToDeleteRows = False
        Me.dgvTercero.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvTercero.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTercero.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvTercero.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvTercero.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cod_Ter, Me.Nit_Ter, Me.Nom_Ter})
        Me.dgvTercero.Location = New System.Drawing.Point(4, 128)
        Me.dgvTercero.Name = "dgvTercero"
        Me.dgvTercero.ReadOnly = True
        Me.dgvTercero.RowHeadersWidth = 24
        Me.dgvTercero.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvTercero.RowTemplate.Height = 18
        Me.dgvTercero.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTercero.Size = New System.Drawing.Size(656, 248)
        Me.dgvTercero.TabIndex = 1
        '
        'Cod_Ter
        '
        Me.Cod_Ter.DataPropertyName = "Cod_Ter"
        Me.Cod_Ter.HeaderText = "Código"
        Me.Cod_Ter.Name = "Cod_Ter"
        Me.Cod_Ter.ReadOnly = True
        '
        'Nit_Ter
        '
        Me.Nit_Ter.DataPropertyName = "Nit_Ter"
        Me.Nit_Ter.HeaderText = "C.C. - NIT"
        Me.Nit_Ter.Name = "Nit_Ter"
        Me.Nit_Ter.ReadOnly = True
        Me.Nit_Ter.Width = 110
        '
        'Nom_Ter
        '
        Me.Nom_Ter.DataPropertyName = "Nom_Ter"
        Me.Nom_Ter.HeaderText = "Nombre"
        Me.Nom_Ter.Name = "Nom_Ter"
        Me.Nom_Ter.ReadOnly = True
        Me.Nom_Ter.Width = 365
        '
        'grp
        '
        Me.grp.Controls.Add(Me.txtNit)
        Me.grp.Controls.Add(Me.txtCodigo)
        Me.grp.Controls.Add(Me.txtNombre)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(72, 12)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(520, 109)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtNit
        '
        Me.txtNit.BackColor = System.Drawing.SystemColors.Control
        Me.txtNit.Enabled = False
        Me.txtNit.Location = New System.Drawing.Point(152, 80)
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Size = New System.Drawing.Size(256, 20)
        Me.txtNit.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNit.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNit.SyS.FormatText = Nothing
        Me.txtNit.SyS.MaxValue = 0R
        Me.txtNit.SyS.MinValue = 0R
        Me.txtNit.TabIndex = 3
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(152, 52)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(256, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0R
        Me.txtCodigo.SyS.MinValue = 0R
        Me.txtCodigo.TabIndex = 2
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(152, 24)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(256, 20)
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0R
        Me.txtNombre.SyS.MinValue = 0R
        Me.txtNombre.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(420, 42)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnBuscar.TabIndex = 4
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtBuscar_2)
        Me.panel2.Controls.Add(Me.rbtBuscar_1)
        Me.panel2.Controls.Add(Me.rbtBuscar_0)
        Me.panel2.Location = New System.Drawing.Point(8, 19)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(140, 81)
        Me.panel2.TabIndex = 0
        '
        'rbtBuscar_2
        '
        Me.rbtBuscar_2.AutoSize = True
        Me.rbtBuscar_2.Location = New System.Drawing.Point(15, 60)
        Me.rbtBuscar_2.Name = "rbtBuscar_2"
        Me.rbtBuscar_2.Size = New System.Drawing.Size(72, 17)
        Me.rbtBuscar_2.SyS.AutoTab = True
        Me.rbtBuscar_2.TabIndex = 2
        Me.rbtBuscar_2.Text = "C.C. - NIT"
        Me.rbtBuscar_2.UseVisualStyleBackColor = True
        '
        'rbtBuscar_1
        '
        Me.rbtBuscar_1.AutoSize = True
        Me.rbtBuscar_1.Location = New System.Drawing.Point(15, 33)
        Me.rbtBuscar_1.Name = "rbtBuscar_1"
        Me.rbtBuscar_1.Size = New System.Drawing.Size(58, 17)
        Me.rbtBuscar_1.SyS.AutoTab = True
        Me.rbtBuscar_1.TabIndex = 1
        Me.rbtBuscar_1.Text = "Código"
        Me.rbtBuscar_1.UseVisualStyleBackColor = True
        '
        'rbtBuscar_0
        '
        Me.rbtBuscar_0.AutoSize = True
        Me.rbtBuscar_0.Checked = True
        Me.rbtBuscar_0.Location = New System.Drawing.Point(15, 6)
        Me.rbtBuscar_0.Name = "rbtBuscar_0"
        Me.rbtBuscar_0.Size = New System.Drawing.Size(98, 17)
        Me.rbtBuscar_0.SyS.AutoTab = True
        Me.rbtBuscar_0.TabIndex = 0
        Me.rbtBuscar_0.TabStop = True
        Me.rbtBuscar_0.Text = "Nombre tercero"
        Me.rbtBuscar_0.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(339, 436)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Enabled = False
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(235, 436)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.stb.Location = New System.Drawing.Point(0, 471)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(665, 22)
        Me.stb.TabIndex = 17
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
        'mskFecha
        '
        Me.mskFecha.Location = New System.Drawing.Point(178, 21)
        Me.mskFecha.Mask = "##/##/####"
        Me.mskFecha.Name = "mskFecha"
        Me.mskFecha.Size = New System.Drawing.Size(112, 20)
        Me.mskFecha.SyS.AllowNullValue = False
        Me.mskFecha.SyS.AutoSelect = True
        Me.mskFecha.SyS.AutoTab = True
        Me.mskFecha.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFecha.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFecha.SyS.MaxValue = ""
        Me.mskFecha.SyS.MinValue = ""
        Me.mskFecha.SyS.NullValue = ""
        Me.mskFecha.TabIndex = 1
        Me.mskFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFecha.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(134, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Fecha:"
        '
        'txtAño
        '
        Me.txtAño.Location = New System.Drawing.Point(410, 21)
        Me.txtAño.MaxLength = 4
        Me.txtAño.Name = "txtAño"
        Me.txtAño.Size = New System.Drawing.Size(112, 20)
        Me.txtAño.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAño.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAño.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.IntegerCol
        Me.txtAño.SyS.FormatText = Nothing
        Me.txtAño.SyS.MaxValue = 9.2233720368547758E+18R
        Me.txtAño.SyS.MinValue = -9.2233720368547758E+18R
        Me.txtAño.TabIndex = 3
        Me.txtAño.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(325, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Año retención:"
        '
        'grp2
        '
        Me.grp2.Controls.Add(Me.mskFecha)
        Me.grp2.Controls.Add(Me.txtAño)
        Me.grp2.Controls.Add(Me.Label2)
        Me.grp2.Controls.Add(Me.Label1)
        Me.grp2.Location = New System.Drawing.Point(4, 376)
        Me.grp2.Name = "grp2"
        Me.grp2.Size = New System.Drawing.Size(656, 56)
        Me.grp2.TabIndex = 2
        Me.grp2.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Cod_Ter"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Nit_Ter"
        Me.DataGridViewTextBoxColumn2.HeaderText = "N.I.T./Itentificación"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 110
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Nom_Ter"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 365
        '
        'frmCertificadoRetenciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(665, 493)
        Me.Controls.Add(Me.grp2)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.dgvTercero)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCertificadoRetenciones"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Certificado de retenciones"
        CType(Me.dgvTercero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.grp2.ResumeLayout(False)
        Me.grp2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvTercero As System.Windows.Forms.DataGridView
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Friend WithEvents txtNit As SySObjects.SySTextBox
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Private WithEvents btnBuscar As System.Windows.Forms.Button
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbtBuscar_2 As SySObjects.SySRadioButton
    Friend WithEvents rbtBuscar_1 As SySObjects.SySRadioButton
    Friend WithEvents rbtBuscar_0 As SySObjects.SySRadioButton
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents stb As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mskFecha As SySObjects.SySMaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAño As SySObjects.SySTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grp2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cod_Ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nit_Ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nom_Ter As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
