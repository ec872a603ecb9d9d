''' <summary>
''' Case-insensitive substring test on trimmed strings that returns False when either string is
''' empty before trimming.
''' </summary>
Module Procedimientos
    Friend Function TextoContiene(Texto As String, CadenaBuscar As String) As Boolean
        TextoContiene = False
        If Texto.Length = 0 Then Exit Function
        If CadenaBuscar.Length = 0 Then Exit Function
        Dim mTexto As String = Texto.ToLower.Trim
        Dim mCadena As String = CadenaBuscar.ToLower.Trim
        If mTexto.Contains(mCadena) Then TextoContiene = True
    End Function

End Module
