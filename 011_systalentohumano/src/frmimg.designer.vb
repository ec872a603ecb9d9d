<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImg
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImg))
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "ok")
        Me.img.Images.SetKeyName(1, "prohibido")
        Me.img.Images.SetKeyName(2, "insertar_fila")
        Me.img.Images.SetKeyName(3, "eliminar_fila")
        Me.img.Images.SetKeyName(4, "modificar_fila")
        Me.img.Images.SetKeyName(5, "listado")
        Me.img.Images.SetKeyName(6, "nuevo")
        Me.img.Images.SetKeyName(7, "guardar")
        Me.img.Images.SetKeyName(8, "modificar")
        Me.img.Images.SetKeyName(9, "eliminar")
        Me.img.Images.SetKeyName(10, "buscar")
        Me.img.Images.SetKeyName(11, "imprimir")
        Me.img.Images.SetKeyName(12, "cerrar")
        Me.img.Images.SetKeyName(13, "flecha_abajo")
        Me.img.Images.SetKeyName(14, "flecha_arriba")
        Me.img.Images.SetKeyName(15, "refrescar")
        Me.img.Images.SetKeyName(16, "flecha_derecha")
        Me.img.Images.SetKeyName(17, "flecha_izquierda")
        Me.img.Images.SetKeyName(18, "salir")
        '
        'frmImg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(289, 78)
        Me.Name = "frmImg"
        Me.Text = "Imagenes"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents img As System.Windows.Forms.ImageList
End Class
