''' <summary>SEG-02 the connection catalogue dialog (login's "Conexión..." button) and what the login then lists.</summary>
Public Class ConexionTests
    <Fact>
    Public Sub ConexionNueva_SeGuardaEnElCatalogoQueLeeElLogin()
        Sesion.Iniciar()
        ' Unico() gives each run its own database name, so the entry added here and the DELETE in
        ' Finally never touch the catalogue's existing rows.
        Dim n = Unico(), base = "sys_prueba" & n
        Dim listadas As New List(Of String)
        Try
            Ui.Run(Sub(a)
                       Dim f = Frm.frmPropiedadesConexionRed
                       ' The default database is set before Show, as the login's button does; the
                       ' checks after Run expect "sys_empresa" listed beside the new entry.
                       f.strBaseDatosPredeterminada = "sys_empresa"           ' as btnOpcionesRed_Click
                       Ui.Show(Of frmPropiedadesConexionRed)(f)
                       f.txtIP.Text = "127.0.0.1" : f.cboBaseDatos.Text = base : f.txtDescripcion.Text = "PRUEBA " & n
                       f.btnAsignarConexion.PerformClick()
                       f.btnGuardar.PerformClick()
                       Assert.Equal(DialogResult.OK, f.DialogResult)
                       Assert.Contains("\..\firebird\gerencie.gdb;", g_strFb)   ' the file the login reads
                       ' The catalogue is read through g_strFb while still inside Run; the names
                       ' are kept, trimmed, in listadas for the checks made after Run returns.
                       For Each r As DataRow In Fb.f_dtDataTable("SELECT base_datos FROM servidor_db", g_strFb).Rows
                           listadas.Add(CStr(r(0)).Trim)
                       Next
                   End Sub, DialogResult.OK)
            Assert.Contains(base, listadas)
            Assert.Contains("sys_empresa", listadas)
        Finally
            ' cnFb is reopened only when closed, so the cleanup DELETE runs even when the dialog
            ' or an assertion has failed.
            If cnFb.State <> ConnectionState.Open Then cnFb.Open()
            Dim cmd As New FirebirdSql.Data.FirebirdClient.FbCommand("DELETE FROM servidor_db WHERE base_datos=@p0", cnFb)
            cmd.Parameters.AddWithValue("@p0", base)
            cmd.ExecuteNonQuery()
        End Try
    End Sub
End Class
