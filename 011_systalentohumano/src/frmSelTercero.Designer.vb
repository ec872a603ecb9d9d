<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelTercero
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
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.dgvTercero = New System.Windows.Forms.DataGridView()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtNit = New SySObjects.SySTextBox()
        Me.txtCodigo = New SySObjects.SySTextBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtBuscar_2 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_1 = New SySObjects.SySRadioButton()
        Me.rbtBuscar_0 = New SySObjects.SySRadioButton()
        Me.Cod_Ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nit_Ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_Ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.apellidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvTercero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(539, 68)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 28)
        Me.btnCancelar.TabIndex = 6
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(539, 32)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(105, 28)
        Me.btnAceptar.TabIndex = 5
        Me.btnAceptar.Text = "Seleccionar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'dgvTercero
        '
        Me.dgvTercero.AllowUserToAddRows = False
        Me.dgvTercero.AllowUserToDeleteRows = False
        Me.dgvTercero.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvTercero.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTercero.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvTercero.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cod_Ter, Me.Nit_Ter, Me.Nom_Ter, Me.apellidos})
        Me.dgvTercero.Location = New System.Drawing.Point(4, 128)
        Me.dgvTercero.Name = "dgvTercero"
        Me.dgvTercero.ReadOnly = True
        Me.dgvTercero.RowHeadersWidth = 24
        Me.dgvTercero.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvTercero.RowTemplate.Height = 18
        Me.dgvTercero.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTercero.Size = New System.Drawing.Size(656, 284)
        Me.dgvTercero.TabIndex = 1
        '
        'grp
        '
        Me.grp.Controls.Add(Me.txtNit)
        Me.grp.Controls.Add(Me.txtCodigo)
        Me.grp.Controls.Add(Me.txtNombre)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(21, 12)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(504, 109)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtNit
        '
        Me.txtNit.BackColor = System.Drawing.SystemColors.Control
        Me.txtNit.Enabled = False
        Me.txtNit.Location = New System.Drawing.Point(132, 48)
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Size = New System.Drawing.Size(256, 20)
        Me.txtNit.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNit.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNit.SyS.FormatText = Nothing
        Me.txtNit.SyS.MaxValue = 0R
        Me.txtNit.SyS.MinValue = 0R
        Me.txtNit.TabIndex = 2
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(132, 76)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(256, 20)
        Me.txtCodigo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtCodigo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtCodigo.SyS.FormatText = Nothing
        Me.txtCodigo.SyS.MaxValue = 0R
        Me.txtCodigo.SyS.MinValue = 0R
        Me.txtCodigo.TabIndex = 3
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(132, 20)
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
        Me.btnBuscar.Location = New System.Drawing.Point(400, 40)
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
        Me.panel2.Location = New System.Drawing.Point(8, 16)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(116, 85)
        Me.panel2.TabIndex = 0
        '
        'rbtBuscar_2
        '
        Me.rbtBuscar_2.AutoSize = True
        Me.rbtBuscar_2.Location = New System.Drawing.Point(16, 36)
        Me.rbtBuscar_2.Name = "rbtBuscar_2"
        Me.rbtBuscar_2.Size = New System.Drawing.Size(91, 17)
        Me.rbtBuscar_2.SyS.AutoTab = True
        Me.rbtBuscar_2.TabIndex = 1
        Me.rbtBuscar_2.Text = "Identificación:"
        Me.rbtBuscar_2.UseVisualStyleBackColor = True
        '
        'rbtBuscar_1
        '
        Me.rbtBuscar_1.AutoSize = True
        Me.rbtBuscar_1.Location = New System.Drawing.Point(16, 64)
        Me.rbtBuscar_1.Name = "rbtBuscar_1"
        Me.rbtBuscar_1.Size = New System.Drawing.Size(61, 17)
        Me.rbtBuscar_1.SyS.AutoTab = True
        Me.rbtBuscar_1.TabIndex = 2
        Me.rbtBuscar_1.Text = "Código:"
        Me.rbtBuscar_1.UseVisualStyleBackColor = True
        '
        'rbtBuscar_0
        '
        Me.rbtBuscar_0.AutoSize = True
        Me.rbtBuscar_0.Checked = True
        Me.rbtBuscar_0.Location = New System.Drawing.Point(16, 8)
        Me.rbtBuscar_0.Name = "rbtBuscar_0"
        Me.rbtBuscar_0.Size = New System.Drawing.Size(65, 17)
        Me.rbtBuscar_0.SyS.AutoTab = True
        Me.rbtBuscar_0.TabIndex = 0
        Me.rbtBuscar_0.TabStop = True
        Me.rbtBuscar_0.Text = "Nombre:"
        Me.rbtBuscar_0.UseVisualStyleBackColor = True
        '
        'Cod_Ter
        '
        Me.Cod_Ter.DataPropertyName = "Cod_Ter"
        Me.Cod_Ter.HeaderText = "Código"
        Me.Cod_Ter.Name = "Cod_Ter"
        Me.Cod_Ter.ReadOnly = True
        Me.Cod_Ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Nit_Ter
        '
        Me.Nit_Ter.DataPropertyName = "Nit_Ter"
        Me.Nit_Ter.HeaderText = "Itentificación"
        Me.Nit_Ter.Name = "Nit_Ter"
        Me.Nit_Ter.ReadOnly = True
        Me.Nit_Ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Nit_Ter.Width = 90
        '
        'Nom_Ter
        '
        Me.Nom_Ter.DataPropertyName = "Nom_Ter"
        Me.Nom_Ter.HeaderText = "Nombre"
        Me.Nom_Ter.Name = "Nom_Ter"
        Me.Nom_Ter.ReadOnly = True
        Me.Nom_Ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Nom_Ter.Width = 210
        '
        'apellidos
        '
        Me.apellidos.DataPropertyName = "apellidos"
        Me.apellidos.HeaderText = "Apellidos"
        Me.apellidos.Name = "apellidos"
        Me.apellidos.ReadOnly = True
        Me.apellidos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.apellidos.Width = 210
        '
        'frmSelTercero
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(665, 415)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.dgvTercero)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelTercero"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Terceros"
        CType(Me.dgvTercero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents dgvTercero As System.Windows.Forms.DataGridView
    Private WithEvents grp As System.Windows.Forms.GroupBox
    Private WithEvents btnBuscar As System.Windows.Forms.Button
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbtBuscar_2 As SySObjects.SySRadioButton
    Friend WithEvents rbtBuscar_1 As SySObjects.SySRadioButton
    Friend WithEvents rbtBuscar_0 As SySObjects.SySRadioButton
    Friend WithEvents txtNit As SySObjects.SySTextBox
    Friend WithEvents txtCodigo As SySObjects.SySTextBox
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents Cod_Ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nit_Ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nom_Ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents apellidos As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
