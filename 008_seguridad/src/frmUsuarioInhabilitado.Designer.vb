<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuarioInhabilitado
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsuarioInhabilitado))
        Me.tvwUsuario = New System.Windows.Forms.TreeView()
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbProgramas = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnRefrescar = New System.Windows.Forms.Button()
        Me.btnCambiarEstado = New System.Windows.Forms.Button()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvwUsuario
        '
        Me.tvwUsuario.CheckBoxes = True
        Me.tvwUsuario.FullRowSelect = True
        Me.tvwUsuario.HideSelection = False
        Me.tvwUsuario.ImageIndex = 0
        Me.tvwUsuario.ImageList = Me.img
        Me.tvwUsuario.ItemHeight = 18
        Me.tvwUsuario.Location = New System.Drawing.Point(4, 8)
        Me.tvwUsuario.Name = "tvwUsuario"
        Me.tvwUsuario.SelectedImageIndex = 1
        Me.tvwUsuario.Size = New System.Drawing.Size(368, 388)
        Me.tvwUsuario.TabIndex = 3
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "sys")
        Me.img.Images.SetKeyName(1, "syschec")
        Me.img.Images.SetKeyName(2, "usuario")
        Me.img.Images.SetKeyName(3, "usuariochec")
        Me.img.Images.SetKeyName(4, "opcion")
        Me.img.Images.SetKeyName(5, "opcionchec")
        Me.img.Images.SetKeyName(6, "desactivar")
        '
        'sst
        '
        Me.sst.AutoSize = False
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbProgramas, Me.stbTotalRegistros, Me.stbRegistroXdeY})
        Me.sst.Location = New System.Drawing.Point(0, 452)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(378, 20)
        Me.sst.TabIndex = 19
        Me.sst.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 14)
        '
        'stbProgramas
        '
        Me.stbProgramas.AutoSize = False
        Me.stbProgramas.Name = "stbProgramas"
        Me.stbProgramas.Size = New System.Drawing.Size(125, 15)
        Me.stbProgramas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(252, 412)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(120, 28)
        Me.btnCancelar.TabIndex = 20
        Me.btnCancelar.Text = "&Cerrar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnRefrescar
        '
        Me.btnRefrescar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefrescar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefrescar.Location = New System.Drawing.Point(128, 412)
        Me.btnRefrescar.Name = "btnRefrescar"
        Me.btnRefrescar.Size = New System.Drawing.Size(120, 28)
        Me.btnRefrescar.TabIndex = 20
        Me.btnRefrescar.Text = "&Refrescar"
        Me.btnRefrescar.UseVisualStyleBackColor = True
        '
        'btnCambiarEstado
        '
        Me.btnCambiarEstado.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCambiarEstado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCambiarEstado.Location = New System.Drawing.Point(4, 412)
        Me.btnCambiarEstado.Name = "btnCambiarEstado"
        Me.btnCambiarEstado.Size = New System.Drawing.Size(120, 28)
        Me.btnCambiarEstado.TabIndex = 20
        Me.btnCambiarEstado.Text = "Cambiar &Estado"
        Me.btnCambiarEstado.UseVisualStyleBackColor = True
        '
        'frmUsuarioInhabilitado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 472)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnRefrescar)
        Me.Controls.Add(Me.btnCambiarEstado)
        Me.Controls.Add(Me.tvwUsuario)
        Me.Controls.Add(Me.sst)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsuarioInhabilitado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Usuarios Inhabilitados"
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvwUsuario As System.Windows.Forms.TreeView
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotalRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbRegistroXdeY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents stbProgramas As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnCambiarEstado As System.Windows.Forms.Button
    Friend WithEvents btnRefrescar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
