Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>Strongly typed access to the images of Recurso.resx.</summary>
    Friend Class Recurso

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("configuracion.Recurso", GetType(Recurso).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property aceptar16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("aceptar16"), System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
