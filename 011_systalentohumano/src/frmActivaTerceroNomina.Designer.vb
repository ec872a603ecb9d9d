<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivaTerceroNomina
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me.txtNombre = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtIdentificacion = New SySObjects.SySRadioButton()
        Me.rbtPersonal = New SySObjects.SySRadioButton()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvPersonal = New System.Windows.Forms.DataGridView()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pri_apellido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.seg_apellido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pri_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.otr_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.estado_tercero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvPersonal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.BackColor = System.Drawing.SystemColors.Control
        Me.grp.Controls.Add(Me.txtIdentificacion)
        Me.grp.Controls.Add(Me.txtNombre)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.Panel1)
        Me.grp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp.Location = New System.Drawing.Point(24, 20)
        Me.grp.Name = "grp"
        Me.grp.Padding = New System.Windows.Forms.Padding(0)
        Me.grp.RightToLeft = System.Windows.Forms.RightToLeft.[No]
        Me.grp.Size = New System.Drawing.Size(536, 72)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        Me.grp.Visible = False
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Control
        Me.txtIdentificacion.Enabled = False
        Me.txtIdentificacion.Location = New System.Drawing.Point(120, 42)
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(300, 20)
        Me.txtIdentificacion.SyS.AllowNullValue = True
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0.0R
        Me.txtIdentificacion.SyS.MinValue = 0.0R
        Me.txtIdentificacion.TabIndex = 3
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Window
        Me.txtNombre.Location = New System.Drawing.Point(120, 16)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(300, 20)
        Me.txtNombre.SyS.AllowNullValue = True
        Me.txtNombre.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtNombre.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtNombre.SyS.FormatText = Nothing
        Me.txtNombre.SyS.MaxValue = 0.0R
        Me.txtNombre.SyS.MinValue = 0.0R
        Me.txtNombre.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(432, 20)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnBuscar.TabIndex = 6
        Me.btnBuscar.Text = "&Buscar"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtIdentificacion)
        Me.Panel1.Controls.Add(Me.rbtPersonal)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(108, 60)
        Me.Panel1.TabIndex = 0
        '
        'rbtIdentificacion
        '
        Me.rbtIdentificacion.AutoSize = True
        Me.rbtIdentificacion.Location = New System.Drawing.Point(8, 34)
        Me.rbtIdentificacion.Name = "rbtIdentificacion"
        Me.rbtIdentificacion.Size = New System.Drawing.Size(88, 17)
        Me.rbtIdentificacion.SyS.AutoTab = True
        Me.rbtIdentificacion.TabIndex = 2
        Me.rbtIdentificacion.Text = "&Identificación"
        Me.rbtIdentificacion.UseVisualStyleBackColor = True
        '
        'rbtPersonal
        '
        Me.rbtPersonal.AutoSize = True
        Me.rbtPersonal.Checked = True
        Me.rbtPersonal.Location = New System.Drawing.Point(8, 8)
        Me.rbtPersonal.Name = "rbtPersonal"
        Me.rbtPersonal.Size = New System.Drawing.Size(62, 17)
        Me.rbtPersonal.SyS.AutoTab = True
        Me.rbtPersonal.TabIndex = 0
        Me.rbtPersonal.TabStop = True
        Me.rbtPersonal.Text = "&Nombre"
        Me.rbtPersonal.UseVisualStyleBackColor = True
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(596, 24)
        Me.MainMenu1.TabIndex = 16
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmModificar, Me.tsmSep2, Me.tsmBuscar, Me.tsmSep4, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmModificar.Size = New System.Drawing.Size(170, 22)
        Me.tsmModificar.Text = "&Modificar"
        '
        'tsmSep2
        '
        Me.tsmSep2.Name = "tsmSep2"
        Me.tsmSep2.Size = New System.Drawing.Size(167, 6)
        '
        'tsmBuscar
        '
        Me.tsmBuscar.Name = "tsmBuscar"
        Me.tsmBuscar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.tsmBuscar.Size = New System.Drawing.Size(170, 22)
        Me.tsmBuscar.Text = "&Buscar"
        '
        'tsmSep4
        '
        Me.tsmSep4.Name = "tsmSep4"
        Me.tsmSep4.Size = New System.Drawing.Size(167, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'dgvPersonal
        '
        Me.dgvPersonal.AllowUserToAddRows = False
        Me.dgvPersonal.AllowUserToDeleteRows = False
        Me.dgvPersonal.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPersonal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPersonal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_ter, Me.nit_ter, Me.pri_apellido, Me.seg_apellido, Me.pri_nombre, Me.otr_nombre, Me.estado_tercero})
        Me.dgvPersonal.Location = New System.Drawing.Point(12, 94)
        Me.dgvPersonal.Name = "dgvPersonal"
        Me.dgvPersonal.ReadOnly = True
        Me.dgvPersonal.RowHeadersWidth = 24
        Me.dgvPersonal.RowTemplate.Height = 18
        Me.dgvPersonal.Size = New System.Drawing.Size(577, 80)
        Me.dgvPersonal.TabIndex = 19
        '
        'sst
        '
        Me.sst.AutoSize = False
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotalRegistros, Me.stbRegistroXdeY})
        Me.sst.Location = New System.Drawing.Point(0, 182)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(596, 20)
        Me.sst.TabIndex = 20
        Me.sst.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 14)
        '
        'stbTotalRegistros
        '
        Me.stbTotalRegistros.AutoSize = False
        Me.stbTotalRegistros.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbTotalRegistros.Name = "stbTotalRegistros"
        Me.stbTotalRegistros.Size = New System.Drawing.Size(178, 15)
        Me.stbTotalRegistros.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbRegistroXdeY
        '
        Me.stbRegistroXdeY.AutoSize = False
        Me.stbRegistroXdeY.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbRegistroXdeY.Name = "stbRegistroXdeY"
        Me.stbRegistroXdeY.Size = New System.Drawing.Size(183, 15)
        Me.stbRegistroXdeY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cod_ter
        '
        Me.cod_ter.DataPropertyName = "cod_ter"
        Me.cod_ter.HeaderText = "Código"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cod_ter.Width = 46
        '
        'nit_ter
        '
        Me.nit_ter.DataPropertyName = "nit_ter"
        Me.nit_ter.HeaderText = "Identificación"
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        Me.nit_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'pri_apellido
        '
        Me.pri_apellido.DataPropertyName = "pri_apellido"
        Me.pri_apellido.HeaderText = "Primer apellido"
        Me.pri_apellido.Name = "pri_apellido"
        Me.pri_apellido.ReadOnly = True
        Me.pri_apellido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pri_apellido.Width = 150
        '
        'seg_apellido
        '
        Me.seg_apellido.DataPropertyName = "seg_apellido"
        Me.seg_apellido.HeaderText = "Segundo apellido"
        Me.seg_apellido.Name = "seg_apellido"
        Me.seg_apellido.ReadOnly = True
        Me.seg_apellido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.seg_apellido.Width = 150
        '
        'pri_nombre
        '
        Me.pri_nombre.DataPropertyName = "pri_nombre"
        Me.pri_nombre.HeaderText = "Primer nombre"
        Me.pri_nombre.Name = "pri_nombre"
        Me.pri_nombre.ReadOnly = True
        Me.pri_nombre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pri_nombre.Width = 150
        '
        'otr_nombre
        '
        Me.otr_nombre.DataPropertyName = "otr_nombre"
        Me.otr_nombre.HeaderText = "Otros nombres"
        Me.otr_nombre.Name = "otr_nombre"
        Me.otr_nombre.ReadOnly = True
        Me.otr_nombre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.otr_nombre.Width = 150
        '
        'estado_tercero
        '
        Me.estado_tercero.DataPropertyName = "est_tercero"
        Me.estado_tercero.HeaderText = "Estado"
        Me.estado_tercero.Name = "estado_tercero"
        Me.estado_tercero.ReadOnly = True
        Me.estado_tercero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.estado_tercero.Width = 150
        '
        'frmActivaTerceroNomina
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 202)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.dgvPersonal)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.grp)
        Me.Name = "frmActivaTerceroNomina"
        Me.Text = "Activar Tercero Nómina"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvPersonal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents grp As System.Windows.Forms.GroupBox
    Friend WithEvents txtNombre As SySObjects.SySTextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents rbtPersonal As SySObjects.SySRadioButton
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents rbtIdentificacion As SySObjects.SySRadioButton
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmBuscar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvPersonal As System.Windows.Forms.DataGridView
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotalRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbRegistroXdeY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pri_apellido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents seg_apellido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pri_nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents otr_nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents estado_tercero As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
