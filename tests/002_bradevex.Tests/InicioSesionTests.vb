''' <summary>BRA-01: the login lists the catalogue's company, opens its database and accepts the admin user.</summary>
Public Class InicioSesionTests
    ''' <summary>
    ''' Shows the login through its default form instance and pumps messages until the year list has
    ''' items, then waits for the form's "Hilo" worker to end. Both loops share one deadline, so the
    ''' whole wait is at most 60 seconds and not 60 per loop. The form is returned even if the
    ''' deadline passes, and the calling test's assertions then report what is missing.
    ''' </summary>
    Private Shared Function Abrir() As frmInicioSesion2
        Dim f = Global.bradevex.My.MyProject.Forms.frmInicioSesion2
        Ui.Show(f)
        Dim hasta = Now.AddSeconds(60)
        ' The year list being filled is the sign that the company catalogue has been read. Ui.Pump
        ' keeps the form's message loop running so that work posted back to the form can arrive.
        Do While Ui.Ctl(Of ComboBox)(f, "cboAño").Items.Count = 0 AndAlso Now < hasta
            Ui.Pump(200)
        Loop
        ' The login opens the company database on its own thread: let it end before the test goes on.
        Dim hilo = TryCast(Ui.Member(f, "Hilo"), System.Threading.Thread)
        ' TryCast gives Nothing when the member is not a Thread, so this loop is then skipped.
        Do While hilo IsNot Nothing AndAlso hilo.IsAlive AndAlso Now < hasta
            Ui.Pump(200)
        Loop
        Return f
    End Function

    <Fact>
    Public Sub LoginAceptaAdmin()
        ' Messages raised during the run are collected in a.Messages, and the empty check at the
        ' end makes any message shown during login a failure.
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir()
                           ' The expected text is the catalogue description that
                           ' ConexionGuardadaSeListaEnElLogin renames and restores in its Finally
                           ' block, so this test depends on that restore.
                           Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", Ui.Ctl(Of ComboBox)(f, "cboBaseDatos").Text)
                           Assert.Equal(CStr(Anno), Ui.Ctl(Of ComboBox)(f, "cboAño").Text)
                           ' The name is typed in upper case, yet the user global is expected to
                           ' be lower-case "admin", so the global does not simply copy the typed
                           ' text.
                           Ui.Ctl(Of TextBox)(f, "txtUsuario").Text = "ADMIN"
                           Ui.Ctl(Of TextBox)(f, "txtContraseña").Text = "admin"
                           ' btnAceptar's checks in its order; the click itself opens mdinomina, whose licence check ends the program.
                           Assert.True(CBool(Ui.Invoke(f, "f_blnDatosCorrectos")))
                           Assert.True(CBool(Ui.Invoke(f, "f_blnUsuarioActivo")))
                           ' The user, connection, connection-string and year globals asserted
                           ' next are read only after these three checks have run in this order.
                           Assert.True(f.f_blnConexionExitosa())
                           Assert.Equal("admin", Variables.g_strNombreUsuario)
                           Assert.Equal(ConnectionState.Open, Variables.cn.State)
                           Assert.Contains("Data Source=127.0.0.1;", Variables.g_strConexion)
                           Assert.Equal(Anno, Variables.g_intAño)
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub

    <Fact>
    Public Sub LoginRechazaContraseñaErrada()
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir()
                           Ui.Ctl(Of TextBox)(f, "txtUsuario").Text = "admin"
                           Ui.Ctl(Of TextBox)(f, "txtContraseña").Text = "otra"
                           ' With the wrong password the check must return False, and the NotEmpty
                           ' assertion below requires the refusal to show at least one message.
                           Assert.False(f.f_blnConexionExitosa())
                       End Sub)
        Assert.NotEmpty(a.Messages)
    End Sub

    ''' <summary>BRA-02: the login's "Conexión..." dialog points the catalogue entry at a database of the server; the login lists it.</summary>
    <Fact>
    Public Sub ConexionGuardadaSeListaEnElLogin()
        Dim listada As String = ""
        Try
            ' The OnForm handler claims only the connection dialog by returning True and returns
            ' False for any other form. Its filling is posted with BeginInvoke, so it runs once
            ' the dialog's own loop is up.
            Dim a = Ui.Run(Sub(ans)
                               Dim f = Abrir()
                               ans.OnForm = Function(d)
                                                If Not TypeOf d Is frmPropiedadesConexionRed Then Return False
                                                d.BeginInvoke(New Action(Sub()
                                                                             Dim c = DirectCast(d, frmPropiedadesConexionRed)
                                                                             Try
                                                                                 c.rbtMetodoConexionManual.Checked = True
                                                                                 c.txtNombreEquipoRemoto.Text = Servidor
                                                                                 ' The choice of database must come after this click,
                                                                                 ' because the click is what fills cboBaseDatos.
                                                                                 c.btnBuscarBdFireBird.PerformClick()     ' lists the server's databases
                                                                                 Elegir(c.cboBaseDatos, BaseDatos)
                                                                                 c.txtDescripcion.Text = "EMPRESA DE PRUEBA RENOMBRADA"
                                                                                 c.btnGuardar.PerformClick()
                                                                             Catch ex As Exception
                                                                                 ans.Messages.Add("Error: " & ex.ToString())
                                                                             End Try
                                                                             ' A dialog still visible after Guardar means the
                                                                             ' save did not go through. The message records this,
                                                                             ' and Close keeps the modal dialog from holding the
                                                                             ' test.
                                                                             If c.Visible Then ans.Messages.Add("the dialog kept the data") : c.Close()
                                                                         End Sub))
                                                Return True
                                            End Function
                               ' The login's Designer keeps the button hidden (Visible False): its click handler is run.
                               Ui.Invoke(f, "btnOpcionesRed_Click", f, EventArgs.Empty)
                               ' This is read after the dialog has closed, so the login's list
                               ' already reflects the saved entry.
                               listada = Ui.Ctl(Of ComboBox)(f, "cboBaseDatos").Text
                           End Sub)
            Assert.True("EMPRESA DE PRUEBA RENOMBRADA" = listada, "listed: " & listada & "; messages: " & String.Join(" | ", a.Messages))
        Finally
            ' The description is restored directly in the Firebird catalogue, even when the
            ' assertion fails, so that later logins find the original company name.
            Using c As New FirebirdSql.Data.FirebirdClient.FbConnection(Variables.g_strFb),
                  cmd As New FirebirdSql.Data.FirebirdClient.FbCommand("UPDATE servidor_db SET descripcion = 'COMERCIALIZADORA DEL VALLE DE PRUEBAS' WHERE base_datos = 'sys_empresa'", c)
                c.Open()
                cmd.ExecuteNonQuery()
            End Using
        End Try
    End Sub

    ''' <summary>BRA-03: a double click on the login's logo opens the network diagnostics: ping and trace to this machine.</summary>
    <Fact>
    Public Sub DiagnosticoDeRed()
        Dim ping As String = "", traza As String = "", traza2 As String = ""
        Ui.Run(Sub(ans)
                   Dim f = Abrir()
                   ' This handler uses the same pattern as the connection test: only frmReconexion
                   ' is taken, and its steps are posted to run inside the form's loop.
                   ans.OnForm = Function(d)
                                    If Not TypeOf d Is frmReconexion Then Return False
                                    d.BeginInvoke(New Action(Sub()
                                                                 Dim r = DirectCast(d, frmReconexion)
                                                                 r.txtNombreIPRemotoPING.Text = "127.0.0.1"
                                                                 r.btnPing.PerformClick()
                                                                 ping = r.txtResumenPING.Text
                                                                 ' The trace tab is selected on its TabControl before
                                                                 ' its fields are filled and its button is clicked.
                                                                 DirectCast(r.tbpTraza.Parent, TabControl).SelectedTab = r.tbpTraza
                                                                 r.txtNombreIPRemotoTRAZA.Text = "127.0.0.1"
                                                                 r.btnTraza.PerformClick()
                                                                 traza = r.txtResumenTRAZA.Text
                                                                 ' an address of this machine that has no name: its hop shows the address
                                                                 r.txtNombreIPRemotoTRAZA.Text = "127.0.0.2"
                                                                 r.btnTraza.PerformClick()
                                                                 traza2 = r.txtResumenTRAZA.Text
                                                                 r.Close()
                                                             End Sub))
                                    Return True
                                End Function
                   ' The logo's double-click handler is invoked directly with the form as sender,
                   ' rather than by simulating a click.
                   Ui.Invoke(f, "picLogin_DoubleClick", f, EventArgs.Empty)
               End Sub, DialogResult.Yes)
        Assert.Contains("Ping realizado con éxito", ping)
        Assert.Contains("127.0.0.1", traza)
        Assert.Contains("127.0.0.2", traza2)
    End Sub

    ''' <summary>A user whose full name is empty (NULL) logs in with every user global set.</summary>
    <Fact>
    Public Sub LoginSinNombreCompleto()
        ' The password hash is built the way an SQL MD5() stores it: each of the 16 digest bytes
        ' becomes two lower-case hex digits, giving 32 characters.
        Dim clave = String.Concat(Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes("sinnombre")).Select(Function(b) b.ToString("x2")))
        ' The delete runs before the insert so that an earlier aborted run leaving row 29501
        ' behind does not make the insert fail.
        Sql("DELETE FROM seg_usuario WHERE ide_usuario = 29501")
        Sql("INSERT INTO seg_usuario (ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES (29501, 'sinnombre', NULL, @p0, 'N', 'S')", clave)
        Try
            Dim ok As Boolean, ide As Integer
            Dim a = Ui.Run(Sub(ans)
                               Dim f = Abrir()
                               Ui.Ctl(Of TextBox)(f, "txtUsuario").Text = "sinnombre"
                               Ui.Ctl(Of TextBox)(f, "txtContraseña").Text = "sinnombre"
                               ok = f.f_blnConexionExitosa()
                               ' The id global is converted with CInt so it can be compared with
                               ' the integer 29501.
                               ide = CInt(Variables.g_intIdeUsuario)
                           End Sub)
            Assert.True(ok, "refused; messages: " & String.Join(" | ", a.Messages))
            Assert.Equal(29501, ide)
            Assert.Empty(a.Messages)
        Finally
            Sql("DELETE FROM seg_usuario WHERE ide_usuario = 29501")
        End Try
    End Sub

    ''' <summary>BRA-01: the company's years reach the login's year list on the form's own thread, not on the connection worker's.</summary>
    <Fact>
    Public Sub ListaDeAñosSeLlenaEnElHiloDelFormulario()
        ' The thread id starts at -1, which matches no real managed thread id if the run never
        ' sets it.
        Dim hilos As New List(Of Integer), propio As Integer = -1
        Ui.Run(Sub(ans)
                   propio = Threading.Thread.CurrentThread.ManagedThreadId
                   ' The handler is attached before Abrir shows the form, on the same default
                   ' instance, so that even the first fill of the year list is recorded.
                   AddHandler Ui.Ctl(Of ComboBox)(Global.bradevex.My.MyProject.Forms.frmInicioSesion2, "cboAño").SelectedIndexChanged,
                       Sub() hilos.Add(Threading.Thread.CurrentThread.ManagedThreadId)
                   Abrir()
               End Sub)
        ' The Count > 0 test is needed because All returns True on an empty list, which would pass
        ' even if the list never changed.
        Assert.True(hilos.Count > 0 AndAlso hilos.All(Function(h) h = propio), "form's thread " & propio & ", year list changed on " & String.Join(", ", hilos))
    End Sub

    ''' <summary>BRA-01: once the connection worker has opened the database, the cross-thread checks it turned off are on again.</summary>
    <Fact>
    Public Sub TrasConectarVuelvenLasComprobacionesEntreHilos()
        Dim activas As Boolean
        Ui.Run(Sub()
                   Abrir()
                   ' CheckForIllegalCrossThreadCalls is a shared Control setting. It is read only
                   ' after Abrir has waited for the connection worker to end.
                   activas = Control.CheckForIllegalCrossThreadCalls
               End Sub)
        Assert.True(activas)
    End Sub
End Class
