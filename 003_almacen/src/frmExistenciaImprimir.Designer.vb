<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExistenciaImprimir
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtutilidadarticulo = New SySObjects.SySRadioButton()
        Me.rbtutilidad = New SySObjects.SySRadioButton()
        Me.rbtporentregarfactura = New SySObjects.SySRadioButton()
        Me.chkotro = New SySObjects.SySCheckBox()
        Me.rbtporentregar = New SySObjects.SySRadioButton()
        Me.chkseries = New SySObjects.SySCheckBox()
        Me.chkSaldoCero = New SySObjects.SySCheckBox()
        Me.rbtArticulosTopeMinimo = New SySObjects.SySRadioButton()
        Me.rbtArticuloTopeMaximo = New SySObjects.SySRadioButton()
        Me.rbtExistencias = New SySObjects.SySRadioButton()
        Me.rbtTarjetaKardex = New SySObjects.SySRadioButton()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpFecha = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskFechaHasta = New SySObjects.SySMaskedTextBox()
        Me.mskFechaDesde = New SySObjects.SySMaskedTextBox()
        Me.chkFechaOrden = New SySObjects.SySCheckBox()
        Me.tbpArticulo = New System.Windows.Forms.TabPage()
        Me.txtHasta = New SySObjects.SySTextBox()
        Me.txtDesde = New SySObjects.SySTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkArticulo = New SySObjects.SySCheckBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.tbc.SuspendLayout()
        Me.tbpFecha.SuspendLayout()
        Me.tbpArticulo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtutilidadarticulo)
        Me.GroupBox1.Controls.Add(Me.rbtutilidad)
        Me.GroupBox1.Controls.Add(Me.rbtporentregarfactura)
        Me.GroupBox1.Controls.Add(Me.chkotro)
        Me.GroupBox1.Controls.Add(Me.rbtporentregar)
        Me.GroupBox1.Controls.Add(Me.chkseries)
        Me.GroupBox1.Controls.Add(Me.chkSaldoCero)
        Me.GroupBox1.Controls.Add(Me.rbtArticulosTopeMinimo)
        Me.GroupBox1.Controls.Add(Me.rbtArticuloTopeMaximo)
        Me.GroupBox1.Controls.Add(Me.rbtExistencias)
        Me.GroupBox1.Controls.Add(Me.rbtTarjetaKardex)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 209)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'rbtutilidadarticulo
        '
        Me.rbtutilidadarticulo.AutoSize = True
        Me.rbtutilidadarticulo.Location = New System.Drawing.Point(109, 192)
        Me.rbtutilidadarticulo.Name = "rbtutilidadarticulo"
        Me.rbtutilidadarticulo.Size = New System.Drawing.Size(118, 17)
        Me.rbtutilidadarticulo.SyS.AutoTab = True
        Me.rbtutilidadarticulo.TabIndex = 10
        Me.rbtutilidadarticulo.TabStop = True
        Me.rbtutilidadarticulo.Text = "Utilidad por articulo "
        Me.rbtutilidadarticulo.UseVisualStyleBackColor = True
        '
        'rbtutilidad
        '
        Me.rbtutilidad.AutoSize = True
        Me.rbtutilidad.Location = New System.Drawing.Point(109, 172)
        Me.rbtutilidad.Name = "rbtutilidad"
        Me.rbtutilidad.Size = New System.Drawing.Size(159, 17)
        Me.rbtutilidad.SyS.AutoTab = True
        Me.rbtutilidad.TabIndex = 9
        Me.rbtutilidad.TabStop = True
        Me.rbtutilidad.Text = "Utilidad por articulo Facturas"
        Me.rbtutilidad.UseVisualStyleBackColor = True
        '
        'rbtporentregarfactura
        '
        Me.rbtporentregarfactura.AutoSize = True
        Me.rbtporentregarfactura.Location = New System.Drawing.Point(109, 148)
        Me.rbtporentregarfactura.Name = "rbtporentregarfactura"
        Me.rbtporentregarfactura.Size = New System.Drawing.Size(186, 17)
        Me.rbtporentregarfactura.SyS.AutoTab = True
        Me.rbtporentregarfactura.TabIndex = 8
        Me.rbtporentregarfactura.TabStop = True
        Me.rbtporentregarfactura.Text = "Artículos por Entregar Por Factura"
        Me.rbtporentregarfactura.UseVisualStyleBackColor = True
        '
        'chkotro
        '
        Me.chkotro.AutoSize = True
        Me.chkotro.Location = New System.Drawing.Point(12, 21)
        Me.chkotro.Name = "chkotro"
        Me.chkotro.Size = New System.Drawing.Size(35, 17)
        Me.chkotro.TabIndex = 7
        Me.chkotro.Text = "..."
        Me.chkotro.UseVisualStyleBackColor = True
        Me.chkotro.Visible = False
        '
        'rbtporentregar
        '
        Me.rbtporentregar.AutoSize = True
        Me.rbtporentregar.Location = New System.Drawing.Point(109, 125)
        Me.rbtporentregar.Name = "rbtporentregar"
        Me.rbtporentregar.Size = New System.Drawing.Size(128, 17)
        Me.rbtporentregar.SyS.AutoTab = True
        Me.rbtporentregar.TabIndex = 6
        Me.rbtporentregar.TabStop = True
        Me.rbtporentregar.Text = "Artículos por Entregar"
        Me.rbtporentregar.UseVisualStyleBackColor = True
        '
        'chkseries
        '
        Me.chkseries.AutoSize = True
        Me.chkseries.Enabled = False
        Me.chkseries.Location = New System.Drawing.Point(201, 48)
        Me.chkseries.Name = "chkseries"
        Me.chkseries.Size = New System.Drawing.Size(117, 17)
        Me.chkseries.TabIndex = 5
        Me.chkseries.Text = "Articulos con series"
        Me.chkseries.UseVisualStyleBackColor = True
        '
        'chkSaldoCero
        '
        Me.chkSaldoCero.AutoSize = True
        Me.chkSaldoCero.Enabled = False
        Me.chkSaldoCero.Location = New System.Drawing.Point(322, 48)
        Me.chkSaldoCero.Name = "chkSaldoCero"
        Me.chkSaldoCero.Size = New System.Drawing.Size(94, 17)
        Me.chkSaldoCero.TabIndex = 4
        Me.chkSaldoCero.Text = "Saldos cero(0)"
        Me.chkSaldoCero.UseVisualStyleBackColor = True
        '
        'rbtArticulosTopeMinimo
        '
        Me.rbtArticulosTopeMinimo.AutoSize = True
        Me.rbtArticulosTopeMinimo.Location = New System.Drawing.Point(109, 100)
        Me.rbtArticulosTopeMinimo.Name = "rbtArticulosTopeMinimo"
        Me.rbtArticulosTopeMinimo.Size = New System.Drawing.Size(149, 17)
        Me.rbtArticulosTopeMinimo.SyS.AutoTab = True
        Me.rbtArticulosTopeMinimo.TabIndex = 3
        Me.rbtArticulosTopeMinimo.TabStop = True
        Me.rbtArticulosTopeMinimo.Text = "Artículos con tope mínimo"
        Me.rbtArticulosTopeMinimo.UseVisualStyleBackColor = True
        '
        'rbtArticuloTopeMaximo
        '
        Me.rbtArticuloTopeMaximo.AutoSize = True
        Me.rbtArticuloTopeMaximo.Location = New System.Drawing.Point(109, 72)
        Me.rbtArticuloTopeMaximo.Name = "rbtArticuloTopeMaximo"
        Me.rbtArticuloTopeMaximo.Size = New System.Drawing.Size(145, 17)
        Me.rbtArticuloTopeMaximo.SyS.AutoTab = True
        Me.rbtArticuloTopeMaximo.TabIndex = 2
        Me.rbtArticuloTopeMaximo.TabStop = True
        Me.rbtArticuloTopeMaximo.Text = "Artículo con tope máximo"
        Me.rbtArticuloTopeMaximo.UseVisualStyleBackColor = True
        '
        'rbtExistencias
        '
        Me.rbtExistencias.AutoSize = True
        Me.rbtExistencias.Location = New System.Drawing.Point(109, 48)
        Me.rbtExistencias.Name = "rbtExistencias"
        Me.rbtExistencias.Size = New System.Drawing.Size(78, 17)
        Me.rbtExistencias.SyS.AutoTab = True
        Me.rbtExistencias.TabIndex = 1
        Me.rbtExistencias.TabStop = True
        Me.rbtExistencias.Text = "Existencias"
        Me.rbtExistencias.UseVisualStyleBackColor = True
        '
        'rbtTarjetaKardex
        '
        Me.rbtTarjetaKardex.AutoSize = True
        Me.rbtTarjetaKardex.Checked = True
        Me.rbtTarjetaKardex.Location = New System.Drawing.Point(109, 20)
        Me.rbtTarjetaKardex.Name = "rbtTarjetaKardex"
        Me.rbtTarjetaKardex.Size = New System.Drawing.Size(94, 17)
        Me.rbtTarjetaKardex.SyS.AutoTab = True
        Me.rbtTarjetaKardex.TabIndex = 0
        Me.rbtTarjetaKardex.TabStop = True
        Me.rbtTarjetaKardex.Text = "Tarjeta Kardex"
        Me.rbtTarjetaKardex.UseVisualStyleBackColor = True
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbpFecha)
        Me.tbc.Controls.Add(Me.tbpArticulo)
        Me.tbc.Location = New System.Drawing.Point(8, 223)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(420, 92)
        Me.tbc.TabIndex = 1
        '
        'tbpFecha
        '
        Me.tbpFecha.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpFecha.Controls.Add(Me.Label4)
        Me.tbpFecha.Controls.Add(Me.Label3)
        Me.tbpFecha.Controls.Add(Me.mskFechaHasta)
        Me.tbpFecha.Controls.Add(Me.mskFechaDesde)
        Me.tbpFecha.Controls.Add(Me.chkFechaOrden)
        Me.tbpFecha.Location = New System.Drawing.Point(4, 22)
        Me.tbpFecha.Name = "tbpFecha"
        Me.tbpFecha.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpFecha.Size = New System.Drawing.Size(412, 66)
        Me.tbpFecha.TabIndex = 0
        Me.tbpFecha.Text = "Fecha"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(222, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Hasta"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(58, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Desde:"
        '
        'mskFechaHasta
        '
        Me.mskFechaHasta.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaHasta.Enabled = False
        Me.mskFechaHasta.Location = New System.Drawing.Point(262, 28)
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
        Me.mskFechaHasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaHasta.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskFechaDesde
        '
        Me.mskFechaDesde.BackColor = System.Drawing.SystemColors.Control
        Me.mskFechaDesde.Enabled = False
        Me.mskFechaDesde.Location = New System.Drawing.Point(102, 28)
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
        Me.mskFechaDesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskFechaDesde.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'chkFechaOrden
        '
        Me.chkFechaOrden.AutoSize = True
        Me.chkFechaOrden.Location = New System.Drawing.Point(8, 8)
        Me.chkFechaOrden.Name = "chkFechaOrden"
        Me.chkFechaOrden.Size = New System.Drawing.Size(56, 17)
        Me.chkFechaOrden.TabIndex = 5
        Me.chkFechaOrden.Text = "Fecha"
        Me.chkFechaOrden.UseVisualStyleBackColor = True
        '
        'tbpArticulo
        '
        Me.tbpArticulo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tbpArticulo.Controls.Add(Me.txtHasta)
        Me.tbpArticulo.Controls.Add(Me.txtDesde)
        Me.tbpArticulo.Controls.Add(Me.Label2)
        Me.tbpArticulo.Controls.Add(Me.Label1)
        Me.tbpArticulo.Controls.Add(Me.chkArticulo)
        Me.tbpArticulo.Location = New System.Drawing.Point(4, 22)
        Me.tbpArticulo.Name = "tbpArticulo"
        Me.tbpArticulo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpArticulo.Size = New System.Drawing.Size(412, 66)
        Me.tbpArticulo.TabIndex = 1
        Me.tbpArticulo.Text = "Artículo"
        '
        'txtHasta
        '
        Me.txtHasta.BackColor = System.Drawing.SystemColors.Control
        Me.txtHasta.Enabled = False
        Me.txtHasta.Location = New System.Drawing.Point(262, 28)
        Me.txtHasta.Name = "txtHasta"
        Me.txtHasta.Size = New System.Drawing.Size(92, 20)
        Me.txtHasta.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtHasta.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtHasta.SyS.FormatText = Nothing
        Me.txtHasta.SyS.MaxValue = 0.0R
        Me.txtHasta.SyS.MinValue = 0.0R
        Me.txtHasta.TabIndex = 8
        '
        'txtDesde
        '
        Me.txtDesde.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesde.Enabled = False
        Me.txtDesde.Location = New System.Drawing.Point(102, 28)
        Me.txtDesde.Name = "txtDesde"
        Me.txtDesde.Size = New System.Drawing.Size(92, 20)
        Me.txtDesde.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtDesde.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtDesde.SyS.FormatText = Nothing
        Me.txtDesde.SyS.MaxValue = 0.0R
        Me.txtDesde.SyS.MinValue = 0.0R
        Me.txtDesde.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(222, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Hasta"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(58, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Desde:"
        '
        'chkArticulo
        '
        Me.chkArticulo.AutoSize = True
        Me.chkArticulo.Location = New System.Drawing.Point(8, 8)
        Me.chkArticulo.Name = "chkArticulo"
        Me.chkArticulo.Size = New System.Drawing.Size(63, 17)
        Me.chkArticulo.TabIndex = 0
        Me.chkArticulo.Text = "Artículo"
        Me.chkArticulo.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(217, 323)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 26)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(125, 323)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 26)
        Me.btnAceptar.TabIndex = 2
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmExistenciaImprimir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(433, 361)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExistenciaImprimir"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir - Existencias"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbc.ResumeLayout(False)
        Me.tbpFecha.ResumeLayout(False)
        Me.tbpFecha.PerformLayout()
        Me.tbpArticulo.ResumeLayout(False)
        Me.tbpArticulo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtArticulosTopeMinimo As SySObjects.SySRadioButton
    Friend WithEvents rbtArticuloTopeMaximo As SySObjects.SySRadioButton
    Friend WithEvents rbtExistencias As SySObjects.SySRadioButton
    Friend WithEvents rbtTarjetaKardex As SySObjects.SySRadioButton
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents tbpFecha As System.Windows.Forms.TabPage
    Friend WithEvents mskFechaDesde As SySObjects.SySMaskedTextBox
    Friend WithEvents chkFechaOrden As SySObjects.SySCheckBox
    Friend WithEvents tbpArticulo As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskFechaHasta As SySObjects.SySMaskedTextBox
    Friend WithEvents chkArticulo As SySObjects.SySCheckBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents chkSaldoCero As SySObjects.SySCheckBox
    Friend WithEvents txtHasta As SySObjects.SySTextBox
    Friend WithEvents txtDesde As SySObjects.SySTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkseries As SySObjects.SySCheckBox
    Friend WithEvents rbtporentregar As SySObjects.SySRadioButton
    Friend WithEvents chkotro As SySObjects.SySCheckBox
    Friend WithEvents rbtporentregarfactura As SySObjects.SySRadioButton
    Friend WithEvents rbtutilidad As SySObjects.SySRadioButton
    Friend WithEvents rbtutilidadarticulo As SySObjects.SySRadioButton
End Class
