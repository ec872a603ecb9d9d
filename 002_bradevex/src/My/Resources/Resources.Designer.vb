Option Strict On
Option Explicit On

Namespace My.Resources

    ' The program's images, all kept in My/Resources/Resources.resx (blank placeholders).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("bradevex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property nuevo24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("nuevo24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property modificar24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("modificar24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property eliminar24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("eliminar24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cerrar24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("cerrar24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property salir24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("salir24"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module

    Friend Class Recursos

        Friend Shared ReadOnly Property aceptar16() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("aceptar16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property buscar16() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("buscar16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property buscar24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("buscar24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property cancelar16() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("cancelar16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property cerrar24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("cerrar24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property eliminar24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("eliminar24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property exportar16() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("exportar16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property guardar16() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("guardar16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property imprimir24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("imprimir24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property modificar24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("modificar24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property nuevo24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("nuevo24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property prohibido16() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("prohibido16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property salir24() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("salir24"), System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    Friend Class Recurso

        Friend Shared ReadOnly Property aceptar16() As System.Drawing.Bitmap
            Get
                Return CType(Resources.ResourceManager.GetObject("aceptar16"), System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
