Namespace My.Resources
    ''' <summary>
    ''' The button images under the name the shared About dialog reads.
    ''' </summary>
    Friend Class Recurso
        Inherits Recursos
    End Class
End Namespace
