Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTerceroSeleccionar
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
        Me.txtTercero = New SySObjects.SySTextBox()
        Me.txtIdentificacion = New SySObjects.SySTextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.rbtTercero = New System.Windows.Forms.RadioButton()
        Me.rbtIdentificacion = New System.Windows.Forms.RadioButton()
        Me.dgvTercero = New System.Windows.Forms.DataGridView()
        Me.cod_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nit_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_ter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btncrear = New System.Windows.Forms.Button()
        Me.grp.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.dgvTercero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(573, 47)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseCompatibleTextRendering = True
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.Enabled = False
        Me.btnSeleccionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionar.Location = New System.Drawing.Point(573, 11)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(88, 26)
        Me.btnSeleccionar.TabIndex = 1
        Me.btnSeleccionar.Text = "&Seleccionar"
        Me.btnSeleccionar.UseCompatibleTextRendering = True
        Me.btnSeleccionar.UseVisualStyleBackColor = True
        '
        'grp
        '
        Me.grp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grp.Controls.Add(Me.btncrear)
        Me.grp.Controls.Add(Me.txtTercero)
        Me.grp.Controls.Add(Me.txtIdentificacion)
        Me.grp.Controls.Add(Me.btnBuscar)
        Me.grp.Controls.Add(Me.panel2)
        Me.grp.Location = New System.Drawing.Point(39, 4)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(524, 76)
        Me.grp.TabIndex = 0
        Me.grp.TabStop = False
        '
        'txtTercero
        '
        Me.txtTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtTercero.Enabled = False
        Me.txtTercero.Location = New System.Drawing.Point(124, 44)
        Me.txtTercero.MaxLength = 0
        Me.txtTercero.Name = "txtTercero"
        Me.txtTercero.Size = New System.Drawing.Size(272, 20)
        Me.txtTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTercero.SyS.FormatText = Nothing
        Me.txtTercero.SyS.MaxValue = 0R
        Me.txtTercero.SyS.MinValue = 0R
        Me.txtTercero.TabIndex = 2
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.Location = New System.Drawing.Point(124, 20)
        Me.txtIdentificacion.MaxLength = 0
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(272, 20)
        Me.txtIdentificacion.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacion.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacion.SyS.FormatText = Nothing
        Me.txtIdentificacion.SyS.MaxValue = 0R
        Me.txtIdentificacion.SyS.MinValue = 0R
        Me.txtIdentificacion.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(413, 16)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(88, 26)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.rbtTercero)
        Me.panel2.Controls.Add(Me.rbtIdentificacion)
        Me.panel2.Location = New System.Drawing.Point(8, 8)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(112, 64)
        Me.panel2.TabIndex = 0
        '
        'rbtTercero
        '
        Me.rbtTercero.Location = New System.Drawing.Point(12, 37)
        Me.rbtTercero.Name = "rbtTercero"
        Me.rbtTercero.Size = New System.Drawing.Size(96, 20)
        Me.rbtTercero.TabIndex = 1
        Me.rbtTercero.TabStop = True
        Me.rbtTercero.Text = "Tercero:"
        Me.rbtTercero.UseVisualStyleBackColor = True
        '
        'rbtIdentificacion
        '
        Me.rbtIdentificacion.Checked = True
        Me.rbtIdentificacion.Location = New System.Drawing.Point(12, 11)
        Me.rbtIdentificacion.Name = "rbtIdentificacion"
        Me.rbtIdentificacion.Size = New System.Drawing.Size(96, 20)
        Me.rbtIdentificacion.TabIndex = 0
        Me.rbtIdentificacion.TabStop = True
        Me.rbtIdentificacion.Text = "Identificación"
        Me.rbtIdentificacion.UseVisualStyleBackColor = True
        '
        'dgvTercero
        '
        Me.dgvTercero.AllowUserToAddRows = False
        Me.dgvTercero.AllowUserToDeleteRows = False
        Me.dgvTercero.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvTercero.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTercero.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTercero.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgvTercero.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_ter, Me.nit_ter, Me.nom_ter})
        Me.dgvTercero.Location = New System.Drawing.Point(3, 88)
        Me.dgvTercero.Name = "dgvTercero"
        Me.dgvTercero.ReadOnly = True
        Me.dgvTercero.RowHeadersWidth = 24
        Me.dgvTercero.RowTemplate.Height = 18
        Me.dgvTercero.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTercero.Size = New System.Drawing.Size(697, 283)
        Me.dgvTercero.TabIndex = 3
        '
        'cod_ter
        '
        Me.cod_ter.DataPropertyName = "cod_ter"
        Me.cod_ter.HeaderText = "Código"
        Me.cod_ter.Name = "cod_ter"
        Me.cod_ter.ReadOnly = True
        Me.cod_ter.Width = 65
        '
        'nit_ter
        '
        Me.nit_ter.DataPropertyName = "nit_ter"
        Me.nit_ter.HeaderText = "Identificación"
        Me.nit_ter.Name = "nit_ter"
        Me.nit_ter.ReadOnly = True
        Me.nit_ter.Width = 95
        '
        'nom_ter
        '
        Me.nom_ter.DataPropertyName = "nom_ter"
        Me.nom_ter.HeaderText = "Tercero"
        Me.nom_ter.Name = "nom_ter"
        Me.nom_ter.ReadOnly = True
        Me.nom_ter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_ter.Width = 50
        '
        'btncrear
        '
        Me.btncrear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncrear.Location = New System.Drawing.Point(413, 47)
        Me.btncrear.Name = "btncrear"
        Me.btncrear.Size = New System.Drawing.Size(88, 26)
        Me.btncrear.TabIndex = 4
        Me.btncrear.Text = "&Crear.."
        Me.btncrear.UseVisualStyleBackColor = True
        '
        'frmTerceroSeleccionar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(701, 375)
        Me.Controls.Add(Me.dgvTercero)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnSeleccionar)
        Me.Controls.Add(Me.grp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTerceroSeleccionar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar terceros"
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        Me.panel2.ResumeLayout(False)
        CType(Me.dgvTercero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnCancelar As Button
    Private WithEvents btnSeleccionar As Button
    Private WithEvents grp As GroupBox
    Private WithEvents btnBuscar As Button
    Private WithEvents panel2 As Panel
    Private WithEvents rbtTercero As RadioButton
    Private WithEvents rbtIdentificacion As RadioButton
    Friend WithEvents dgvTercero As DataGridView
    Friend WithEvents txtIdentificacion As SySObjects.SySTextBox
    Friend WithEvents txtTercero As SySObjects.SySTextBox
    Friend WithEvents cod_ter As DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As DataGridViewTextBoxColumn
    Private WithEvents btncrear As Button
End Class
