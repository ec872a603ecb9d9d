<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmprogramaseleccionar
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
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.dgvCentroCosto = New System.Windows.Forms.DataGridView()
        Me.cbogrupo = New SySObjects.SySComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dgvSubgrupo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_estrategias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_estrategias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_tactica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_tactica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_estrategias1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asignar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dgvCentroCosto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSubgrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(205, 372)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 25)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(109, 372)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 25)
        Me.btnAceptar.TabIndex = 2
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'dgvCentroCosto
        '
        Me.dgvCentroCosto.AllowUserToAddRows = False
        Me.dgvCentroCosto.AllowUserToDeleteRows = False
        Me.dgvCentroCosto.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvCentroCosto.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCentroCosto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCentroCosto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_estrategias, Me.nom_estrategias})
        Me.dgvCentroCosto.Location = New System.Drawing.Point(5, 43)
        Me.dgvCentroCosto.Name = "dgvCentroCosto"
        Me.dgvCentroCosto.ReadOnly = True
        Me.dgvCentroCosto.RowHeadersWidth = 24
        Me.dgvCentroCosto.RowTemplate.Height = 18
        Me.dgvCentroCosto.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.dgvCentroCosto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCentroCosto.Size = New System.Drawing.Size(402, 116)
        Me.dgvCentroCosto.StandardTab = True
        Me.dgvCentroCosto.TabIndex = 1
        '
        'cbogrupo
        '
        Me.cbogrupo.BackColor = System.Drawing.Color.White
        Me.cbogrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbogrupo.FormattingEnabled = True
        Me.cbogrupo.Location = New System.Drawing.Point(73, 12)
        Me.cbogrupo.Name = "cbogrupo"
        Me.cbogrupo.Size = New System.Drawing.Size(231, 21)
        Me.cbogrupo.SyS.AllowNullValue = False
        Me.cbogrupo.SyS.AutoTab = True
        Me.cbogrupo.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cbogrupo.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cbogrupo.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Programa:"
        '
        'Button1
        '
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(310, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 25)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Buscar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dgvSubgrupo
        '
        Me.dgvSubgrupo.AllowUserToAddRows = False
        Me.dgvSubgrupo.AllowUserToDeleteRows = False
        Me.dgvSubgrupo.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvSubgrupo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSubgrupo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_tactica, Me.nom_tactica, Me.cod_estrategias1, Me.asignar})
        Me.dgvSubgrupo.Location = New System.Drawing.Point(5, 156)
        Me.dgvSubgrupo.Name = "dgvSubgrupo"
        Me.dgvSubgrupo.RowTemplate.Height = 18
        Me.dgvSubgrupo.Size = New System.Drawing.Size(402, 198)
        Me.dgvSubgrupo.TabIndex = 10
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cod_indicador"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "nom_indicador"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Indicador"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 250
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "magnitudes"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Unidad Medida"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "des_indicador"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Descripcion"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 250
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "cod_estrategias"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Estrategia"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'cod_estrategias
        '
        Me.cod_estrategias.DataPropertyName = "cod_estrategias"
        Me.cod_estrategias.HeaderText = "Código"
        Me.cod_estrategias.Name = "cod_estrategias"
        Me.cod_estrategias.ReadOnly = True
        Me.cod_estrategias.Width = 80
        '
        'nom_estrategias
        '
        Me.nom_estrategias.DataPropertyName = "nom_estrategias"
        Me.nom_estrategias.HeaderText = "Proyecto"
        Me.nom_estrategias.Name = "nom_estrategias"
        Me.nom_estrategias.ReadOnly = True
        Me.nom_estrategias.Width = 350
        '
        'cod_tactica
        '
        Me.cod_tactica.DataPropertyName = "cod_tactica"
        Me.cod_tactica.HeaderText = "Código"
        Me.cod_tactica.Name = "cod_tactica"
        Me.cod_tactica.ReadOnly = True
        Me.cod_tactica.Width = 40
        '
        'nom_tactica
        '
        Me.nom_tactica.DataPropertyName = "nom_tactica"
        Me.nom_tactica.HeaderText = "Actividad"
        Me.nom_tactica.Name = "nom_tactica"
        Me.nom_tactica.ReadOnly = True
        Me.nom_tactica.Width = 250
        '
        'cod_estrategias1
        '
        Me.cod_estrategias1.DataPropertyName = "cod_estrategias"
        Me.cod_estrategias1.HeaderText = "Estrategia"
        Me.cod_estrategias1.Name = "cod_estrategias1"
        Me.cod_estrategias1.ReadOnly = True
        Me.cod_estrategias1.Visible = False
        '
        'asignar
        '
        Me.asignar.HeaderText = "Asignar"
        Me.asignar.Name = "asignar"
        Me.asignar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.asignar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'frmprogramaseleccionar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(409, 410)
        Me.Controls.Add(Me.dgvSubgrupo)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbogrupo)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvCentroCosto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmprogramaseleccionar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Programa/Subprogramas "
        CType(Me.dgvCentroCosto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSubgrupo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents dgvCentroCosto As System.Windows.Forms.DataGridView
    Friend WithEvents cbogrupo As SySObjects.SySComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSubgrupo As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_estrategias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_estrategias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_tactica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_tactica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_estrategias1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents asignar As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
