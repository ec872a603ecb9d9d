''' <summary>CFG-00: the login lists the catalogue's companies, connects, checks the user and opens the main form.</summary>
Public Class InicioSesionTests
    ''' <summary>
    ''' Shows the login, waits up to 300 pumps of 100 ms (about 30 seconds) for the year list to
    ''' fill, types the credentials and clicks Aceptar. Mdi receives the visible main form, or
    ''' Nothing when the login did not get through; message boxes are answered OK.
    ''' </summary>
    Private Shared Function Login(Usuario As String, Clave As String, ByRef Mdi As Form) As DialogAnswerer
        Dim Resultado As Form = Nothing
        Dim a = Ui.Run(Sub(r)
                           Dim f = Ui.Show(Forma("frmInicioSesion2"))
                           Dim Años = Ui.Ctl(Of ComboBox)(f, "cboAño")
                           ' The year list is filled only after the company connects, so the
                           ' credentials are not typed before that.
                           For i = 1 To 300
                               If Años.Items.Count > 0 Then Exit For
                               Ui.Pump(100)
                           Next
                           Texto(f, "txtUsuario").Text = Usuario
                           Texto(f, "txtContraseña").Text = Clave
                           Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                           Ui.Pump(500)
                           ' Only a visible mdisysconfiguracion counts as a successful login.
                           Resultado = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Name = "mdisysconfiguracion" AndAlso x.Visible)
                       End Sub, DialogResult.OK)
        Mdi = Resultado
        Return a
    End Function

    <Fact>
    Public Sub AdminEntraConLaEmpresaDelCatalogo()
        Dim Mdi As Form = Nothing
        ' The user is typed in upper case, while the global asserted below holds it in lower case.
        Dim a = Login("ADMIN", "admin", Mdi)
        ' On failure the assertion prints the messages shown during the login.
        Assert.True(Mdi IsNot Nothing, "main form not shown: " & String.Join(" | ", a.Messages))
        Assert.Equal("admin", CStr(Ui.GetGlobal(Programa, "g_strNombreUsuario")))
        Assert.Equal("sys_empresa", CStr(Ui.GetGlobal(Programa, "g_strBaseDatos")))
        Assert.Equal(2026, CInt(Ui.GetGlobal(Programa, "g_intAñoTrabajo")))
        Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", CStr(Ui.GetGlobal(Programa, "g_strNombreEntidad")))
    End Sub

    <Fact>
    Public Sub ContraseñaErradaNoEntra()
        Dim Mdi As Form = Nothing
        ' A wrong password is refused with a message that names the user in upper case.
        Dim a = Login("admin", "otra", Mdi)
        Assert.Null(Mdi)
        Assert.Contains("La contraseña de ADMIN es incorrecta.", a.Messages)
    End Sub

    ''' <summary>The company's years reach the login's year list on the form's own thread, not on the connection worker's.</summary>
    <Fact>
    Public Sub ListaDeAñosSeLlenaEnElHiloDelFormulario()
        ' Hilos collects the thread of each change of the year list; Propio is the thread that
        ' runs the form.
        Dim Hilos As New List(Of Integer), Propio As Integer = -1
        Ui.Run(Sub(r)
                   Propio = Threading.Thread.CurrentThread.ManagedThreadId
                   Dim f = Forma("frmInicioSesion2")
                   ' The handler is attached before Show so that the first fill of the list is
                   ' recorded too.
                   AddHandler Ui.Ctl(Of ComboBox)(f, "cboAño").SelectedIndexChanged, Sub() Hilos.Add(Threading.Thread.CurrentThread.ManagedThreadId)
                   Ui.Show(f)
                   For i = 1 To 300
                       ' Waits until the list has items and the form's timer tmr has stopped.
                       If Ui.Ctl(Of ComboBox)(f, "cboAño").Items.Count > 0 AndAlso Not DirectCast(Ui.Member(f, "tmr"), Timer).Enabled Then Exit For
                       Ui.Pump(100)
                   Next
               End Sub)
        ' At least one change must have happened, and every change on the form's own thread.
        Assert.True(Hilos.Count > 0 AndAlso Hilos.All(Function(h) h = Propio), "form's thread " & Propio & ", year list changed on " & String.Join(", ", Hilos))
    End Sub

    ''' <summary>A company of the catalogue on a host that answers the ping but runs no database server: the connection times
    ''' out, the login warns, and is back once the user, who reads the warning for two seconds, clicks OK.</summary>
    <Fact>
    Public Sub EmpresaSinServidorAvisaYVuelveAlLogin()
        ' Ide and Base give the added catalogue row a unique id and database name; Fb is kept
        ' outside Ui.Run for the cleanup in Finally.
        Dim Ide = Codigo(), Base = "sys_sin_servidor" & Ide, Fb As String = Nothing, Visible = False
        Try
            Dim a = Ui.Run(Sub(r)
                               ' This local Abrir hides the shared Abrir helper inside the test:
                               ' it shows the login and waits until it has connected.
                               Dim Abrir = Function()
                                               Dim l = Ui.Show(Forma("frmInicioSesion2"))
                                               For i = 1 To 300                          ' connected to the first company
                                                   If Ui.Ctl(Of ComboBox)(l, "cboAño").Items.Count > 0 AndAlso Not DirectCast(Ui.Member(l, "tmr"), Timer).Enabled Then Exit For
                                                   Ui.Pump(100)
                                               Next
                                               Return l
                                           End Function
                               ' The first login is opened and closed only to obtain the
                               ' catalogue's connection string from g_strFb.
                               Abrir().Close()
                               Fb = CStr(Ui.GetGlobal(Programa, "g_strFb"))
                               Using c As New FirebirdSql.Data.FirebirdClient.FbConnection(Fb),
                                     cmd As New FirebirdSql.Data.FirebirdClient.FbCommand("INSERT INTO servidor_db (ide_servidor, servidor, base_datos, descripcion) VALUES (@p0, '127.0.0.2', @p1, @p1)", c)
                                   c.Open() : cmd.Parameters.AddWithValue("@p0", CInt(Ide)) : cmd.Parameters.AddWithValue("@p1", Base) : cmd.ExecuteNonQuery()
                               End Using
                               Dim f = Abrir()
                               ' Lector is the answerer's timer that clicks OK; it is stopped so
                               ' the warning stays open. Lee starts it again once a modal window
                               ' has been visible for over two seconds: first seen at t, Desde
                               ' becomes t, and the first tick after t plus 2 seconds stops Lee
                               ' and starts Lector.
                               Dim Lector = DirectCast(Ui.Member(r, "m_Timer"), Timer), Desde = Date.MaxValue
                               Dim Lee As New Timer With {.Interval = 100}               ' the user reads the warning two seconds before OK
                               AddHandler Lee.Tick, Sub()
                                                        If Not Application.OpenForms.Cast(Of Form)().Any(Function(x) x.Modal AndAlso x.Visible) Then Return
                                                        If Desde = Date.MaxValue Then Desde = Now
                                                        If Now > Desde.AddSeconds(2) Then Lee.Stop() : Lector.Start()
                                                    End Sub
                               Lector.Stop() : Lee.Start()
                               Dim Empresas = Ui.Ctl(Of ComboBox)(f, "cboBaseDatos")
                               ' Choosing the added company is what starts the connection attempt.
                               Empresas.SelectedIndex = Empresas.FindStringExact(Base)
                               ' Up to 900 pumps of 100 ms (90 seconds) for the connection to time
                               ' out and the first message to appear.
                               For i = 1 To 900                                          ' until the connection times out and the warning is read
                                   If r.Messages.Count > 0 Then Exit For
                                   Ui.Pump(100)
                               Next
                               ' Covers the two seconds of reading plus the click, so the login
                               ' can show again before Visible is read.
                               Ui.Pump(2500)
                               Visible = f.Visible
                           End Sub, DialogResult.OK)
            Assert.Contains(a.Messages, Function(m) m.StartsWith("Se ha encontrado una excepción"))
            Assert.True(Visible, "login left hidden")
        Finally
            ' The added catalogue row is deleted by its database name whether or not the test
            ' passed.
            Using c As New FirebirdSql.Data.FirebirdClient.FbConnection(Fb),
                  cmd As New FirebirdSql.Data.FirebirdClient.FbCommand("DELETE FROM servidor_db WHERE base_datos = @p0", c)
                c.Open() : cmd.Parameters.AddWithValue("@p0", Base) : cmd.ExecuteNonQuery()
            End Using
        End Try
    End Sub
End Class
