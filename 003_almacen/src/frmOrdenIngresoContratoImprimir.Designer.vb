<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdenIngresoContratoImprimir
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtResumenProveedor = New SySObjects.SySRadioButton
        Me.rbtResumen = New SySObjects.SySRadioButton
        Me.rbtContratoSuministro = New SySObjects.SySRadioButton
        Me.tbc = New System.Windows.Forms.TabControl
        Me.tbpContratoSuministro = New System.Windows.Forms.TabPage
        Me.txtHasta = New SySObjects.SySTextBox
        Me.txtDesde = New SySObjects.SySTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.mskFechaHasta = New SySObjects.SySMaskedTextBox
        Me.mskFechaDesde = New SySObjects.SySMaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkFechaOrden = New SySObjects.SySCheckBox
        Me.chkNumOrden = New SySObjects.SySCheckBox
        Me.tbpProveedor = New System.Windows.Forms.TabPage
        Me.chkIncluirProveedores = New SySObjects.SySCheckBox
        Me.lblNombre = New System.Windows.Forms.Label
        Me.txtTercero = New SySObjects.SySTextBox
        Me.btnSeleccionarTercero = New System.Windows.Forms.Button
        Me.txtIdentificacionTercero = New SySObjects.SySTextBox
        Me.lblIdentificacion = New System.Windows.Forms.Label
        Me.chkTodosProveedores = New SySObjects.SySCheckBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.tbc.SuspendLayout()
        Me.tbpContratoSuministro.SuspendLayout()
        Me.tbpProveedor.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtResumenProveedor)
        Me.GroupBox1.Controls.Add(Me.rbtResumen)
        Me.GroupBox1.Controls.Add(Me.rbtContratoSuministro)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 88)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'rbtResumenProveedor
        '
        Me.rbtResumenProveedor.AutoSize = True
        Me.rbtResumenProveedor.Location = New System.Drawing.Point(12, 64)
        Me.rbtResumenProveedor.Name = "rbtResumenProveedor"
        Me.rbtResumenProveedor.Size = New System.Drawing.Size(151, 17)
        Me.rbtResumenProveedor.SyS.AutoTab = True
        Me.rbtResumenProveedor.TabIndex = 2
        Me.rbtResumenProveedor.TabStop = True
        Me.rbtResumenProveedor.Text = "Resumen por Proveedores"
        Me.rbtResumenProveedor.UseVisualStyleBackColor = True
        '
        'rbtResumen
        '
        Me.rbtResumen.AutoSize = True
        Me.rbtResumen.Location = New System.Drawing.Point(12, 40)
        Me.rbtResumen.Name = "rbtResumen"
        Me.rbtResumen.Size = New System.Drawing.Size(70, 17)
        Me.rbtResumen.SyS.AutoTab = True
        Me.rbtResumen.TabIndex = 1
        Me.rbtResumen.TabStop = True
        Me.rbtResumen.Text = "Resumen"
        Me.rbtResumen.UseVisualStyleBackColor = True
        '
        'rbtContratoSuministro
        '
        Me.rbtContratoSuministro.AutoSize = True
        Me.rbtContratoSuministro.Checked = True
        Me.rbtContratoSuministro.Location = New System.Drawing.Point(12, 16)
        Me.rbtContratoSuministro.Name = "rbtContratoSuministro"
        Me.rbtContratoSuministro.Size = New System.Drawing.Size(116, 17)
        Me.rbtContratoSuministro.SyS.AutoTab = True
        Me.rbtContratoSuministro.TabIndex = 0
        Me.rbtContratoSuministro.TabStop = True
        Me.rbtContratoSuministro.Text = "Contrato Suministro"
        Me.rbtContratoSuministro.UseVisualStyleBackColor = True
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbpContratoSuministro)
        Me.tbc.Controls.Add(Me.tbpProveedor)
        Me.tbc.Location = New System.Drawing.Point(8, 104)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(420, 136)
        Me.tbc.TabIndex = 1
        '
        'tbpContratoSuministro
        '
        Me.tbpContratoSuministro.Controls.Add(Me.txtHasta)
        Me.tbpContratoSuministro.Controls.Add(Me.txtDesde)
        Me.tbpContratoSuministro.Controls.Add(Me.Label4)
        Me.tbpContratoSuministro.Controls.Add(Me.Label3)
        Me.tbpContratoSuministro.Controls.Add(Me.mskFechaHasta)
        Me.tbpContratoSuministro.Controls.Add(Me.mskFechaDesde)
        Me.tbpContratoSuministro.Controls.Add(Me.Label2)
        Me.tbpContratoSuministro.Controls.Add(Me.Label1)
        Me.tbpContratoSuministro.Controls.Add(Me.chkFechaOrden)
        Me.tbpContratoSuministro.Controls.Add(Me.chkNumOrden)
        Me.tbpContratoSuministro.Location = New System.Drawing.Point(4, 22)
        Me.tbpContratoSuministro.Name = "tbpContratoSuministro"
        Me.tbpContratoSuministro.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpContratoSuministro.Size = New System.Drawing.Size(412, 110)
        Me.tbpContratoSuministro.TabIndex = 0
        Me.tbpContratoSuministro.Text = "Contrato Suministro"
        Me.tbpContratoSuministro.UseVisualStyleBackColor = True
        '
        'txtHasta
        '
        Me.txtHasta.BackColor = System.Drawing.SystemColors.Control
        Me.txtHasta.Enabled = False
        Me.txtHasta.Location = New System.Drawing.Point(308, 27)
        Me.txtHasta.Name = "txtHasta"
        Me.txtHasta.Size = New System.Drawing.Size(92, 20)
        Me.txtHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtHasta.SyS.MaxValue = 0
        Me.txtHasta.SyS.MinValue = 0
        Me.txtHasta.TabIndex = 4
        '
        'txtDesde
        '
        Me.txtDesde.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesde.Enabled = False
        Me.txtDesde.Location = New System.Drawing.Point(164, 27)
        Me.txtDesde.Name = "txtDesde"
        Me.txtDesde.Size = New System.Drawing.Size(92, 20)
        Me.txtDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDesde.SyS.MaxValue = 0
        Me.txtDesde.SyS.MinValue = 0
        Me.txtDesde.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(268, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Hasta"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(120, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Desde:"
        '
        'mskFechaHasta
        '
        Me.mskFechaHasta.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaHasta.Enabled = False
        Me.mskFechaHasta.Location = New System.Drawing.Point(308, 63)
        Me.mskFechaHasta.Mask = "##/##/####"
        Me.mskFechaHasta.Name = "mskFechaHasta"
        Me.mskFechaHasta.Size = New System.Drawing.Size(92, 20)
        Me.mskFechaHasta.SyS.AllowNullValue = False
        Me.mskFechaHasta.SyS.AutoSelect = True
        Me.mskFechaHasta.SyS.AutoTab = False
        Me.mskFechaHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaHasta.SyS.MaxValue = ""
        Me.mskFechaHasta.SyS.MinValue = ""
        Me.mskFechaHasta.SyS.NullValue = ""
        Me.mskFechaHasta.TabIndex = 9
        '
        'mskFechaDesde
        '
        Me.mskFechaDesde.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaDesde.Enabled = False
        Me.mskFechaDesde.Location = New System.Drawing.Point(164, 63)
        Me.mskFechaDesde.Mask = "##/##/####"
        Me.mskFechaDesde.Name = "mskFechaDesde"
        Me.mskFechaDesde.Size = New System.Drawing.Size(92, 20)
        Me.mskFechaDesde.SyS.AllowNullValue = False
        Me.mskFechaDesde.SyS.AutoSelect = True
        Me.mskFechaDesde.SyS.AutoTab = True
        Me.mskFechaDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.mskFechaDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.mskFechaDesde.SyS.MaxValue = ""
        Me.mskFechaDesde.SyS.MinValue = ""
        Me.mskFechaDesde.SyS.NullValue = ""
        Me.mskFechaDesde.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hasta"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(120, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Desde:"
        '
        'chkFechaOrden
        '
        Me.chkFechaOrden.AutoSize = True
        Me.chkFechaOrden.Location = New System.Drawing.Point(8, 67)
        Me.chkFechaOrden.Name = "chkFechaOrden"
        Me.chkFechaOrden.Size = New System.Drawing.Size(56, 17)
        Me.chkFechaOrden.TabIndex = 5
        Me.chkFechaOrden.Text = "Fecha"
        Me.chkFechaOrden.UseVisualStyleBackColor = True
        '
        'chkNumOrden
        '
        Me.chkNumOrden.AutoSize = True
        Me.chkNumOrden.Location = New System.Drawing.Point(8, 31)
        Me.chkNumOrden.Name = "chkNumOrden"
        Me.chkNumOrden.Size = New System.Drawing.Size(110, 17)
        Me.chkNumOrden.TabIndex = 0
        Me.chkNumOrden.Text = "Numero de Orden"
        Me.chkNumOrden.UseVisualStyleBackColor = True
        '
        'tbpProveedor
        '
        Me.tbpProveedor.Controls.Add(Me.chkIncluirProveedores)
        Me.tbpProveedor.Controls.Add(Me.lblNombre)
        Me.tbpProveedor.Controls.Add(Me.txtTercero)
        Me.tbpProveedor.Controls.Add(Me.btnSeleccionarTercero)
        Me.tbpProveedor.Controls.Add(Me.txtIdentificacionTercero)
        Me.tbpProveedor.Controls.Add(Me.lblIdentificacion)
        Me.tbpProveedor.Controls.Add(Me.chkTodosProveedores)
        Me.tbpProveedor.Location = New System.Drawing.Point(4, 22)
        Me.tbpProveedor.Name = "tbpProveedor"
        Me.tbpProveedor.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpProveedor.Size = New System.Drawing.Size(412, 110)
        Me.tbpProveedor.TabIndex = 2
        Me.tbpProveedor.Text = "Proveedor"
        Me.tbpProveedor.UseVisualStyleBackColor = True
        '
        'chkIncluirProveedores
        '
        Me.chkIncluirProveedores.AutoSize = True
        Me.chkIncluirProveedores.Checked = True
        Me.chkIncluirProveedores.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncluirProveedores.Location = New System.Drawing.Point(8, 8)
        Me.chkIncluirProveedores.Name = "chkIncluirProveedores"
        Me.chkIncluirProveedores.Size = New System.Drawing.Size(117, 17)
        Me.chkIncluirProveedores.TabIndex = 6
        Me.chkIncluirProveedores.Text = "Incluir Proveedores"
        Me.chkIncluirProveedores.UseVisualStyleBackColor = True
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Location = New System.Drawing.Point(144, 56)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(59, 13)
        Me.lblNombre.TabIndex = 4
        Me.lblNombre.Text = "Proveedor:"
        '
        'txtTercero
        '
        Me.txtTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtTercero.Enabled = False
        Me.txtTercero.Location = New System.Drawing.Point(144, 80)
        Me.txtTercero.Name = "txtTercero"
        Me.txtTercero.Size = New System.Drawing.Size(256, 20)
        Me.txtTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtTercero.SyS.MaxValue = 0
        Me.txtTercero.SyS.MinValue = 0
        Me.txtTercero.TabIndex = 5
        '
        'btnSeleccionarTercero
        '
        Me.btnSeleccionarTercero.Enabled = False
        Me.btnSeleccionarTercero.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleccionarTercero.Location = New System.Drawing.Point(108, 76)
        Me.btnSeleccionarTercero.Name = "btnSeleccionarTercero"
        Me.btnSeleccionarTercero.Size = New System.Drawing.Size(28, 26)
        Me.btnSeleccionarTercero.TabIndex = 3
        Me.btnSeleccionarTercero.Text = "..."
        Me.btnSeleccionarTercero.UseVisualStyleBackColor = True
        '
        'txtIdentificacionTercero
        '
        Me.txtIdentificacionTercero.BackColor = System.Drawing.SystemColors.Control
        Me.txtIdentificacionTercero.Enabled = False
        Me.txtIdentificacionTercero.Location = New System.Drawing.Point(16, 80)
        Me.txtIdentificacionTercero.MaxLength = 15
        Me.txtIdentificacionTercero.Name = "txtIdentificacionTercero"
        Me.txtIdentificacionTercero.Size = New System.Drawing.Size(84, 20)
        Me.txtIdentificacionTercero.SyS.AutoTab = False
        Me.txtIdentificacionTercero.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtIdentificacionTercero.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtIdentificacionTercero.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Text
        Me.txtIdentificacionTercero.SyS.MaxValue = 9.2233720368547758E+18
        Me.txtIdentificacionTercero.SyS.MinValue = -9.2233720368547758E+18
        Me.txtIdentificacionTercero.TabIndex = 2
        '
        'lblIdentificacion
        '
        Me.lblIdentificacion.AutoSize = True
        Me.lblIdentificacion.Location = New System.Drawing.Point(12, 56)
        Me.lblIdentificacion.Name = "lblIdentificacion"
        Me.lblIdentificacion.Size = New System.Drawing.Size(73, 13)
        Me.lblIdentificacion.TabIndex = 1
        Me.lblIdentificacion.Text = "Identificación:"
        '
        'chkTodosProveedores
        '
        Me.chkTodosProveedores.AutoSize = True
        Me.chkTodosProveedores.Checked = True
        Me.chkTodosProveedores.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTodosProveedores.Location = New System.Drawing.Point(16, 32)
        Me.chkTodosProveedores.Name = "chkTodosProveedores"
        Me.chkTodosProveedores.Size = New System.Drawing.Size(56, 17)
        Me.chkTodosProveedores.TabIndex = 0
        Me.chkTodosProveedores.Text = "Todos"
        Me.chkTodosProveedores.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(221, 244)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 17
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(125, 244)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 16
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmOrdenIngresoContratoImprimir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 276)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrdenIngresoContratoImprimir"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir - Contrato de Suministro"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbc.ResumeLayout(False)
        Me.tbpContratoSuministro.ResumeLayout(False)
        Me.tbpContratoSuministro.PerformLayout()
        Me.tbpProveedor.ResumeLayout(False)
        Me.tbpProveedor.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtResumenProveedor As SySObjects.SySRadioButton
    Friend WithEvents rbtResumen As SySObjects.SySRadioButton
    Friend WithEvents rbtContratoSuministro As SySObjects.SySRadioButton
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents tbpContratoSuministro As System.Windows.Forms.TabPage
    Friend WithEvents mskFechaDesde As SySObjects.SySMaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkFechaOrden As SySObjects.SySCheckBox
    Friend WithEvents chkNumOrden As SySObjects.SySCheckBox
    Friend WithEvents txtHasta As SySObjects.SySTextBox
    Friend WithEvents txtDesde As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskFechaHasta As SySObjects.SySMaskedTextBox
    Friend WithEvents tbpProveedor As System.Windows.Forms.TabPage
    Friend WithEvents chkTodosProveedores As SySObjects.SySCheckBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtTercero As SySObjects.SySTextBox
    Friend WithEvents btnSeleccionarTercero As System.Windows.Forms.Button
    Friend WithEvents txtIdentificacionTercero As SySObjects.SySTextBox
    Friend WithEvents lblIdentificacion As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents chkIncluirProveedores As SySObjects.SySCheckBox
End Class
