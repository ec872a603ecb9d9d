<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAporteParafiscal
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.dgvAporteParafiscal = New System.Windows.Forms.DataGridView
        Me.ide_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.año_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.val_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.por_parafiscal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_cuenta_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_cuenta_presupuesto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_cuenta_debito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_cuenta_debito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_cuenta_credito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_cuenta_credito_causacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cod_cuenta_banco_pago = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nom_cuenta_banco_pago = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cboSeccion = New SySObjects.SySComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.MainMenu1.SuspendLayout()
        CType(Me.dgvAporteParafiscal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(748, 24)
        Me.MainMenu1.TabIndex = 11
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmSep1, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep3, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmNuevo.Size = New System.Drawing.Size(170, 22)
        Me.tsmNuevo.Text = "&Nuevo"
        '
        'tsmSep1
        '
        Me.tsmSep1.Name = "tsmSep1"
        Me.tsmSep1.Size = New System.Drawing.Size(167, 6)
        '
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmModificar.Size = New System.Drawing.Size(170, 22)
        Me.tsmModificar.Text = "&Modificar"
        '
        'tsmEliminar
        '
        Me.tsmEliminar.Name = "tsmEliminar"
        Me.tsmEliminar.Size = New System.Drawing.Size(170, 22)
        Me.tsmEliminar.Text = "&Eliminar"
        '
        'tsmSep3
        '
        Me.tsmSep3.Name = "tsmSep3"
        Me.tsmSep3.Size = New System.Drawing.Size(167, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'dgvAporteParafiscal
        '
        Me.dgvAporteParafiscal.AllowUserToAddRows = False
        Me.dgvAporteParafiscal.AllowUserToDeleteRows = False
        Me.dgvAporteParafiscal.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvAporteParafiscal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAporteParafiscal.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvAporteParafiscal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAporteParafiscal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_parafiscal, Me.año_parafiscal, Me.nom_parafiscal, Me.val_parafiscal, Me.por_parafiscal, Me.cod_cuenta_presupuesto, Me.nom_cuenta_presupuesto, Me.cod_cuenta_debito_causacion, Me.nom_cuenta_debito_causacion, Me.cod_cuenta_credito_causacion, Me.nom_cuenta_credito_causacion, Me.cod_cuenta_banco_pago, Me.nom_cuenta_banco_pago})
        Me.dgvAporteParafiscal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAporteParafiscal.Location = New System.Drawing.Point(3, 48)
        Me.dgvAporteParafiscal.Name = "dgvAporteParafiscal"
        Me.dgvAporteParafiscal.ReadOnly = True
        Me.dgvAporteParafiscal.RowTemplate.Height = 18
        Me.dgvAporteParafiscal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAporteParafiscal.Size = New System.Drawing.Size(742, 374)
        Me.dgvAporteParafiscal.TabIndex = 12
        '
        'ide_parafiscal
        '
        Me.ide_parafiscal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ide_parafiscal.DataPropertyName = "ide_parafiscal"
        Me.ide_parafiscal.HeaderText = "Ide"
        Me.ide_parafiscal.Name = "ide_parafiscal"
        Me.ide_parafiscal.ReadOnly = True
        Me.ide_parafiscal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_parafiscal.Width = 50
        '
        'año_parafiscal
        '
        Me.año_parafiscal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.año_parafiscal.DataPropertyName = "año_parafiscal"
        Me.año_parafiscal.HeaderText = "Año"
        Me.año_parafiscal.Name = "año_parafiscal"
        Me.año_parafiscal.ReadOnly = True
        Me.año_parafiscal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.año_parafiscal.Width = 50
        '
        'nom_parafiscal
        '
        Me.nom_parafiscal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.nom_parafiscal.DataPropertyName = "nom_parafiscal"
        Me.nom_parafiscal.HeaderText = "Aporte parafiscal"
        Me.nom_parafiscal.Name = "nom_parafiscal"
        Me.nom_parafiscal.ReadOnly = True
        Me.nom_parafiscal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_parafiscal.Width = 200
        '
        'val_parafiscal
        '
        Me.val_parafiscal.DataPropertyName = "val_parafiscal"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.val_parafiscal.DefaultCellStyle = DataGridViewCellStyle2
        Me.val_parafiscal.HeaderText = "Valor"
        Me.val_parafiscal.Name = "val_parafiscal"
        Me.val_parafiscal.ReadOnly = True
        '
        'por_parafiscal
        '
        Me.por_parafiscal.DataPropertyName = "por_parafiscal"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N4"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.por_parafiscal.DefaultCellStyle = DataGridViewCellStyle3
        Me.por_parafiscal.HeaderText = "Porcentaje"
        Me.por_parafiscal.Name = "por_parafiscal"
        Me.por_parafiscal.ReadOnly = True
        Me.por_parafiscal.Width = 70
        '
        'cod_cuenta_presupuesto
        '
        Me.cod_cuenta_presupuesto.DataPropertyName = "cod_cuenta_presupuesto"
        Me.cod_cuenta_presupuesto.HeaderText = "Cód. presupuesto"
        Me.cod_cuenta_presupuesto.Name = "cod_cuenta_presupuesto"
        Me.cod_cuenta_presupuesto.ReadOnly = True
        '
        'nom_cuenta_presupuesto
        '
        Me.nom_cuenta_presupuesto.DataPropertyName = "nom_cuenta_presupuesto"
        Me.nom_cuenta_presupuesto.HeaderText = "Cuenta presupuesto"
        Me.nom_cuenta_presupuesto.Name = "nom_cuenta_presupuesto"
        Me.nom_cuenta_presupuesto.ReadOnly = True
        Me.nom_cuenta_presupuesto.Width = 200
        '
        'cod_cuenta_debito_causacion
        '
        Me.cod_cuenta_debito_causacion.DataPropertyName = "cod_cuenta_debito_causacion"
        Me.cod_cuenta_debito_causacion.HeaderText = "Cód. débito causación"
        Me.cod_cuenta_debito_causacion.Name = "cod_cuenta_debito_causacion"
        Me.cod_cuenta_debito_causacion.ReadOnly = True
        '
        'nom_cuenta_debito_causacion
        '
        Me.nom_cuenta_debito_causacion.DataPropertyName = "nom_cuenta_debito_causacion"
        Me.nom_cuenta_debito_causacion.HeaderText = "Cuenta débito causación"
        Me.nom_cuenta_debito_causacion.Name = "nom_cuenta_debito_causacion"
        Me.nom_cuenta_debito_causacion.ReadOnly = True
        Me.nom_cuenta_debito_causacion.Width = 200
        '
        'cod_cuenta_credito_causacion
        '
        Me.cod_cuenta_credito_causacion.DataPropertyName = "cod_cuenta_credito_causacion"
        Me.cod_cuenta_credito_causacion.HeaderText = "Cód. crédito causación"
        Me.cod_cuenta_credito_causacion.Name = "cod_cuenta_credito_causacion"
        Me.cod_cuenta_credito_causacion.ReadOnly = True
        '
        'nom_cuenta_credito_causacion
        '
        Me.nom_cuenta_credito_causacion.DataPropertyName = "nom_cuenta_credito_causacion"
        Me.nom_cuenta_credito_causacion.HeaderText = "Cuenta crédito causación"
        Me.nom_cuenta_credito_causacion.Name = "nom_cuenta_credito_causacion"
        Me.nom_cuenta_credito_causacion.ReadOnly = True
        Me.nom_cuenta_credito_causacion.Width = 200
        '
        'cod_cuenta_banco_pago
        '
        Me.cod_cuenta_banco_pago.DataPropertyName = "cod_cuenta_banco_pago"
        Me.cod_cuenta_banco_pago.HeaderText = "Cód. cuenta banco pago"
        Me.cod_cuenta_banco_pago.Name = "cod_cuenta_banco_pago"
        Me.cod_cuenta_banco_pago.ReadOnly = True
        '
        'nom_cuenta_banco_pago
        '
        Me.nom_cuenta_banco_pago.DataPropertyName = "nom_cuenta_banco_pago"
        Me.nom_cuenta_banco_pago.HeaderText = "Nombre cuenta banco pago"
        Me.nom_cuenta_banco_pago.Name = "nom_cuenta_banco_pago"
        Me.nom_cuenta_banco_pago.ReadOnly = True
        Me.nom_cuenta_banco_pago.Width = 200
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.dgvAporteParafiscal, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(748, 425)
        Me.TableLayoutPanel1.TabIndex = 15
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cboSeccion)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(742, 39)
        Me.Panel1.TabIndex = 13
        '
        'cboSeccion
        '
        Me.cboSeccion.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(237, 8)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(376, 21)
        Me.cboSeccion.SyS.AllowNullValue = False
        Me.cboSeccion.SyS.AutoTab = True
        Me.cboSeccion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboSeccion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboSeccion.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(129, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(103, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Sección de Nómina:"
        '
        'frmAporteParafiscal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(748, 425)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmAporteParafiscal"
        Me.Text = "Aportes parafiscales"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.dgvAporteParafiscal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvAporteParafiscal As System.Windows.Forms.DataGridView
    Friend WithEvents ide_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents año_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_presupuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_presupuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_debito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_debito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_credito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_credito_causacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cuenta_banco_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cuenta_banco_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Public WithEvents Label8 As System.Windows.Forms.Label
End Class
