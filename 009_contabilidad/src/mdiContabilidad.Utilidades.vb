Partial Public Class mdiContabilidad

    ''' <summary>
    ''' The open MDI child whose Tag equals Etiqueta (the voucher type its menu item stored), or Nothing.
    ''' </summary>
    Private Function FormularioAbierto(ByVal Etiqueta As String) As Form
        For Each frm As Form In Me.MdiChildren
            If Convert.ToString(frm.Tag) = Etiqueta Then Return frm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Currency names for amounts in words, from the first row of the moneda table.
    ''' </summary>
    Private Sub moneda()
        On Error GoTo L0
        Dim dtMoneda As DataTable = SqlS.f_dtDataTable("SELECT * FROM moneda", g_strConexion)
        monedapais = dtMoneda.Rows(0).Item("nom_moneda")
        monedapais1 = dtMoneda.Rows(0).Item("nom_moneda1")
L0:     pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Records the installed version of this program (ide_programa 11) and keeps it for the status bar.
    ''' </summary>
    Private Sub Actualizar_Version()
        m_strVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        Try
            g_Tran = cn.BeginTransaction()
            Dim cmd As New SqlClient.SqlCommand("UPDATE version SET ver_instalada = @ver, nom_programa = @nom WHERE ide_programa = @ide", cn, g_Tran)
            cmd.Parameters.AddWithValue("@ver", m_strVersion)
            cmd.Parameters.AddWithValue("@nom", NOMBRE_PROGRAMA)
            cmd.Parameters.AddWithValue("@ide", PROGRAMA)
            If cmd.ExecuteNonQuery() = 0 Then
                cmd.CommandText = "INSERT INTO version (ide_programa, nom_programa, ver_instalada) VALUES (@ide, @nom, @ver)"
                cmd.ExecuteNonQuery()
            End If
            g_Tran.Commit()
        Catch ex As Exception
            SqlS.DeshacerTransaccion(g_Tran)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, g_strApp)
        End Try
    End Sub
End Class
