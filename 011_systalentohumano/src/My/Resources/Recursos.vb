Namespace My.Resources
    ''' <summary>
    ''' The button images under the name that the dialogs linked from 007_nomina read (My.Resources.Recursos).
    ''' </summary>
    Friend Class Recursos
        Friend Shared ReadOnly Property guardar16 As System.Drawing.Bitmap
            Get
                Return Resources.guardar16
            End Get
        End Property

        Friend Shared ReadOnly Property cancelar16 As System.Drawing.Bitmap
            Get
                Return Resources.cancelar16
            End Get
        End Property
    End Class
End Namespace
