' Writes a byte array into a single column of a table with a parameterized UPDATE. When the caller
' passes a transaction, the write joins it.
Imports System.Data.SqlClient

Module Procedimientos

    Friend Sub GuardarImagen(ByVal abImagen() As Byte, ByVal Tabla As String, ByVal Campo As String, ByVal cn As SqlConnection, Optional ByVal tran As SqlTransaction = Nothing)
        ' Guarda un SqlParameter individual
        Dim cmd As SqlCommand = Nothing

        ' A command run on a connection that has an open transaction must carry that transaction,
        ' or ExecuteNonQuery fails.
        If tran Is Nothing Then
            cmd = New SqlCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn)
        Else
            cmd = New SqlCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn, tran)
        End If

        ' The parameter takes its name from the column and its size from the array length.
        Dim param As SqlParameter = New SqlParameter("@" & Campo, SqlDbType.Image, abImagen.Length)
        param.Value = abImagen
        cmd.Parameters.Add(param)
        cmd.ExecuteNonQuery()
    End Sub

End Module
