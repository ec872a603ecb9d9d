''' <summary>The start (login), TH-07 job assignments, TH-02 payroll state, TH-01 sections, TH-08 user data, TH-09/10/12/14/15.</summary>
Public Class TalentoHumanoTests

    ''' <summary>A payroll person with a current assignment, two positions, a section and a cost centre.</summary>
    Private Shared Sub Persona(n As Integer)
        ' Seeds the person with code "P" & n. Its NIT and identification are both CStr(n), since
        ' @p1 is reused. Its name is "PERSONA " & n, its current position is "A" & n and its
        ' monthly salary is 1000000. For example, n = 57 gives P57 with identification 57. The
        ' later searches by identification and by name find the person through these values.
        Ejecutar("INSERT INTO tercero(cod_ter, nit_ter, num_identificacion, nom_ter, pri_nombre, pri_apellido, cod_tipo, est_tercero, cod_cargo, salario_mensual) " &
                 "VALUES(@p0, @p1, @p1, @p2, 'PERSONA', @p1, 'T', '1', @p3, 1000000)", "P" & n, CStr(n), "PERSONA " & n, "A" & n)
        ' One statement inserts both positions, "A" & n (AUXILIAR) and "B" & n (JEFE). Only "A" &
        ' n is tied to the person and to the assignment below.
        Ejecutar("INSERT INTO cargo(cod_cargo, nom_cargo) VALUES(@p0, @p1), (@p2, @p3)", "A" & n, "AUXILIAR " & n, "B" & n, "JEFE " & n)
        ' The section's id is n itself and it has no payroll class. The new-assignment test picks
        ' it in cboSeccion by CStr(n).
        Ejecutar("INSERT INTO nom_nomina_seccion(ide_seccion, nom_seccion, ide_clase_nomina) VALUES(@p0, @p1, NULL)", n, "SECCION " & n)
        Ejecutar("INSERT INTO centro_costo(cod_centro_costo, nom_centro_costo) VALUES(@p0, @p1)", "C" & n, "CENTRO " & n)
        ' The assignment's id is also n, because @p0 serves both ide_tercero_cargo and
        ' ide_seccion. The person is their own current boss, since @p1 is used twice and @p4 gives
        ' the boss's name. The row is current ('S') from 2020-01-01 with basic salary 1000000.
        ' Later asserts read this row back by ide_tercero_cargo = n.
        Ejecutar("INSERT INTO thu_tercero_cargo(ide_tercero_cargo, cod_ter, cod_cargo, ide_seccion, cod_centro_costo, cod_tercero_jefe_actual, nom_tercero_jefe_actual, fec_ingreso, car_actual, sal_basico) " &
                 "VALUES(@p0, @p1, @p2, @p0, @p3, @p1, @p4, '2020-01-01', 'S', 1000000)", n, "P" & n, "A" & n, "C" & n, "PERSONA " & n)
    End Sub

    ''' <summary>
    ''' Creates a second assignment for the seeded person through the registration form. It then
    ''' checks that the earlier row is closed with car_actual N and an exit date, and that the
    ''' person's row takes the new position and salary.
    ''' </summary>
    <Fact>
    Public Sub NuevaAsignacion_CierraLaAnteriorYActualizaLaPersona()
        ' Opens the program's connection and fills the session globals as the seeded admin. Every
        ' test here starts this way except the login test, which builds the session through its
        ' form.
        Sesion.Iniciar()
        ' n keys every row this test seeds, and each assert below reads rows back by it.
        Dim n = Unico()
        Persona(n)
        ' r.OnForm receives each dialog that opens, and returning True claims it. The second
        ' argument is the answer given to the message boxes, whose texts are the Messages asserted
        ' afterwards.
        Dim a = Ui.Run(Sub(r)
                           Ui.Item(Ui.Show(Of mdiMenu)(Frm.mdiMenu), "tsmAsignacionLaboral").PerformClick()
                           r.OnForm = Function(d)
                                          ' The forms are told apart in order: the new position
                                          ' opened by btnCrearCargos, then the person selector,
                                          ' then the assignment form. Any other form returns False
                                          ' and stays unclaimed.
                                          Dim c = TryCast(d, frmCargoRegistro)                   ' the "..." button's new position
                                          If c IsNot Nothing Then
                                              ' The filling is posted with BeginInvoke, so it runs
                                              ' on the dialog's message loop after OnForm has
                                              ' returned True.
                                              d.BeginInvoke(Sub()
                                                                ' The new position code is "9" & n; for n = 57 it is
                                                                ' 957. That is the code later read from cargo and
                                                                ' from the person's cod_cargo.
                                                                c.txtCodigo.Text = "9" & n : c.txtCargo.Text = "DIRECTOR " & n : c.txtnivel.Text = "1"
                                                                Ui.Ctl(Of Button)(c, "btnAceptar").PerformClick()
                                                            End Sub)
                                              Return True
                                          End If
                                          ' The person selector is opened by the "..." button
                                          ' inside txtNITTercero, and the person is found by name.
                                          If TypeOf d Is frmTerceroSeleccionar Then
                                              d.BeginInvoke(Sub() Seleccionar(d, "PERSONA " & n))
                                              Return True
                                          End If
                                          Dim f = TryCast(d, frmAsignacionLaboralRegistro)
                                          If f Is Nothing Then Return False
                                          d.BeginInvoke(Sub()
                                                            ' The steps run in order: pick the person, create
                                                            ' the position (its dialog is handled above), then
                                                            ' choose section, cost centre and boss by their ids.
                                                            Ui.Ctl(Of Button)(f.txtNITTercero, "Button").PerformClick()      ' "..." to pick the person
                                                            f.btnCrearCargos.PerformClick()
                                                            Elegir(f.cboSeccion, CStr(n)) : Elegir(f.cboCentroCosto, "C" & n) : Elegir(f.cboJefeActual, "P" & n)
                                                            ' Dates are day/month/year: entry 1 Feb 2025 and
                                                            ' exit 31 Jan 2025. The checks below expect
                                                            ' 2025-01-31 as the exit date of the earlier row n,
                                                            ' the day before the new entry.
                                                            f.mskFechaIngreso.Text = "01/02/2025" : f.mskFechaEgreso.Text = "31/01/2025"
                                                            f.txtValorSalario.Text = "2500000"
                                                            f.rbtCargoActualSi.Checked = True
                                                            ' Aceptar saves after the save question is answered
                                                            ' Yes, and Cancelar then closes the form.
                                                            f.btnAceptar.PerformClick()
                                                            f.btnCancelar.PerformClick()
                                                        End Sub)
                                          Return True
                                      End Function
                           ' Nuevo opens the assignment form, and the whole handler chain above
                           ' runs inside this call before the grid is read.
                           Frm.frmAsignacionLaboral.tsmNuevo.PerformClick()
                           ' Only the grid rows of person "P" & n are kept.
                           Dim l = Frm.frmAsignacionLaboral.dgvPersonal.Rows.Cast(Of DataGridViewRow).Where(Function(f) CStr(f.Cells("cod_ter").Value) = "P" & n)   ' the list shows both, the new one current
                           ' Each row is turned into "name state" and sorted, so the order of the
                           ' grid does not matter. The old position must now be N and the new
                           ' DIRECTOR S.
                           Assert.Equal({"AUXILIAR " & n & " N", "DIRECTOR " & n & " S"}, l.Select(Function(f) f.Cells("nom_cargo").Value & " " & f.Cells("car_actual").Value).OrderBy(Function(x) x))
                       End Sub, DialogResult.Yes)
        ' Every recorded message must be the save question, asked once for the new position and
        ' once for the assignment.
        Assert.All(a.Messages, Sub(m) Assert.Equal("Desea guardar los cambios realizados?", m))          ' the position's and the assignment's
        Assert.Equal("DIRECTOR " & n, Valor("SELECT nom_cargo FROM cargo WHERE cod_cargo=@p0", "9" & n))
        ' The earlier assignment, row n, is no longer current.
        Assert.Equal("N", Valor("SELECT car_actual FROM thu_tercero_cargo WHERE ide_tercero_cargo=@p0", n))
        Assert.Equal("2025-01-31", Valor("SELECT DATE_FORMAT(fec_egreso, '%Y-%m-%d') FROM thu_tercero_cargo WHERE ide_tercero_cargo=@p0", n))
        Assert.Equal("S", Valor("SELECT car_actual FROM thu_tercero_cargo WHERE cod_ter=@p0 AND cod_cargo=@p1", "P" & n, "9" & n))
        ' The person's row now carries the new position 9n and the salary typed into
        ' txtValorSalario, read back with two decimals.
        Assert.Equal("9" & n & " 2500000.00", Valor("SELECT CONCAT(cod_cargo, ' ', salario_mensual) FROM tercero WHERE cod_ter=@p0", "P" & n))
    End Sub

    ''' <summary>TH-07 on the listed current assignment: Modificar its salary, Imprimir the list, Eliminar it.</summary>
    <Fact>
    Public Sub Asignacion_SeModificaImprimeYElimina()
        Sesion.Iniciar()
        Dim n = Unico()
        Persona(n)
        ' filas starts at -1, so the final check of 1 also proves that the report form was shown.
        Dim filas = -1
        Dim a = Ui.Run(Sub(r)
                   Ui.Item(Ui.Show(Of mdiMenu)(Frm.mdiMenu), "tsmAsignacionLaboral").PerformClick()
                   Dim l = Frm.frmAsignacionLaboral
                   l.rbtNit.Checked = True : l.txtNit.Text = CStr(n)
                   ' The handler is called directly because PerformClick does nothing on a button
                   ' that is hidden, as happens when the search panel is folded.
                   l.btnBuscar_Click(l.btnBuscar, EventArgs.Empty)
                   r.OnForm = Function(d)
                                  ' The report's row count is recorded. Returning False leaves the
                                  ' report form unclaimed.
                                  If TypeOf d Is frmReporteNet Then
                                      filas = DirectCast(d, frmReporteNet).g_Reporte.Rows.Count
                                      Return False
                                  End If
                                  Dim f = TryCast(d, frmAsignacionLaboralRegistro)
                                  If f Is Nothing Then Return False
                                  d.BeginInvoke(Sub()
                                                    f.txtValorSalario.Text = "3000000"
                                                    f.btnAceptar.PerformClick()
                                                End Sub)
                                  Return True
                              End Function
                   l.tsmModificar.PerformClick()
                   ' The salary changed on the current assignment is also carried to the person's
                   ' monthly salary, so both read 3000000.00.
                   Assert.Equal("3000000.00 3000000.00", Valor("SELECT CONCAT(c.sal_basico, ' ', t.salario_mensual) FROM thu_tercero_cargo c JOIN tercero t ON t.cod_ter=c.cod_ter WHERE c.ide_tercero_cargo=@p0", n))
                   l.tsmImprimir.PerformClick()
                   ' The delete question is answered Yes, and the grid empties because the search
                   ' had found only this one assignment.
                   l.tsmEliminar.PerformClick()
                   Assert.Equal(0, l.dgvPersonal.RowCount)
               End Sub, DialogResult.Yes)
        Assert.Equal(1, filas)
        ' The exact order is the save question, then the delete question; printing adds no
        ' message.
        Assert.Equal({"Desea guardar los cambios realizados?", "Desea eliminar el registro seleccionado."}, a.Messages)
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM thu_tercero_cargo WHERE ide_tercero_cargo=@p0", n))
    End Sub

    <Fact>
    Public Sub ActivarTerceroNomina_CambiaSuEstado()
        Sesion.Iniciar()
        Dim n = Unico()
        Persona(n)
        ' No answer argument is given; the only dialog handled here is the state form.
        Ui.Run(Sub(a)
                   Ui.Item(Ui.Show(Of mdiMenu)(Frm.mdiMenu), "tsmActivarTerceroNomina").PerformClick()
                   Dim l = Frm.frmActivaTerceroNomina
                   l.rbtIdentificacion.Checked = True : l.txtIdentificacion.Text = CStr(n)
                   l.btnBuscar_Click(l.btnBuscar, EventArgs.Empty)
                   a.OnForm = Function(d)
                                  Dim f = TryCast(d, frmActivaTerceroNominaRegistro)
                                  If f Is Nothing Then Return False
                                  d.BeginInvoke(Sub()
                                                    ' List index 2 is Retirado, stored as code '3', so
                                                    ' the index is one less than the code. Index 2 gives
                                                    ' '3', which the check below reads.
                                                    f.cboEstado.SelectedIndex = 2          ' Retirado
                                                    f.btnAceptar.PerformClick()
                                                End Sub)
                                  Return True
                              End Function
                   l.tsmModificar.PerformClick()
                   ' The grid is refreshed after the edit and shows the new state's text.
                   Assert.Equal("Retirado", l.dgvPersonal.Rows(0).Cells("estado_tercero").Value)
               End Sub)
        Assert.Equal("3", Valor("SELECT est_tercero FROM tercero WHERE cod_ter=@p0", "P" & n))
    End Sub

    <Fact>
    Public Sub Menu_AcercaDeYVentanas()
        Sesion.Iniciar()
        Ui.Run(Sub(a)
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Dim texto = ""
                   a.OnForm = Function(d)
                                  ' Only frmAbout is inspected. Its product label is read and
                                  ' False is returned, so the form is not claimed.
                                  If TypeOf d IsNot frmAbout Then Return False
                                  texto = DirectCast(d, frmAbout).lblProducto.Text
                                  Return False
                              End Function
                   Ui.Item(m, "AcercaDe").PerformClick()
                   Assert.Equal("Talento Humano", texto)
               End Sub)
    End Sub
    ''' <summary>The start: the login lists the catalogue's company, the seeded admin logs in and the main window opens.</summary>
    <Fact>
    Public Sub Inicio_ElAdministradorIngresaAlMenu()
        ' The program's connection is closed and the user and database are cleared, so the login
        ' form has to set them itself; Sesion.Iniciar is not called.
        If cn.State <> ConnectionState.Closed Then cn.Close()
        g_strNombreUsuario = "" : g_strBaseDatos = ""
        Dim empresas As String() = Nothing
        Dim a = Ui.Run(Sub()
                           Dim f = Ui.Show(Of frmInicioSesion2)(Frm.frmInicioSesion2)
                           empresas = f.cboBaseDatos.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
                           f.txtUsuario.Text = "admin" : f.txtContraseña.Text = "admin"
                           f.btnAceptar.PerformClick()
                           ' Pumping messages for 300 ms gives the main window time to open after
                           ' Aceptar.
                           Ui.Pump(300)
                           Assert.True(Frm.mdiMenu.Visible)
                           ' The status bar shows the user who logged in, and g_strBaseDatos holds
                           ' the database the login chose.
                           Assert.Equal("admin sys_empresa", Frm.mdiMenu.sstGeneral.Items("tsbUsuario").Text & " " & g_strBaseDatos)
                       End Sub)
        ' The catalogue must list exactly one company.
        Assert.Equal({"COMERCIALIZADORA DEL VALLE DE PRUEBAS"}, empresas)
        ' The login must raise no message box.
        Assert.Empty(a.Messages)
    End Sub

    <Fact>
    Public Sub MenuPrincipal_AbreConLaEntidadYSinErrores()
        Sesion.Iniciar()
        Dim a = Ui.Run(Sub()
                           Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                           Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", g_strNombreEntidad)
                           Assert.Equal("admin", m.sstGeneral.Items("tsbUsuario").Text)
                       End Sub)
        Assert.Empty(a.Messages)
        ' The version table must hold an installed version for program 22.
        Assert.NotEqual("", Valor("SELECT ver_instalada FROM version WHERE ide_programa=22"))
    End Sub

    <Fact>
    Public Sub Seccion_SeCreaRenombraYElimina()
        Sesion.Iniciar()
        Dim n = Unico()
        ' A payroll class keyed by n is seeded so that the new section can pick it.
        Ejecutar("INSERT INTO nom_clase_nomina(ide_clase_nomina, nom_clase_nomina) VALUES(@p0, @p1)", n, "CLASE " & n)
        Dim a = Ui.Run(Sub(r)
                           Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                           Ui.Item(m, "tsmSeccionPersonal").PerformClick()
                           r.OnForm = Function(d)
                                          Dim f = TryCast(d, frmSeccionRegistro)
                                          If f Is Nothing Then Return False
                                          d.BeginInvoke(Sub()
                                                            ' The same form serves Nuevo and Modificar, and an
                                                            ' enabled class list marks Nuevo.
                                                            If f.cboClaseNomina.Enabled Then                ' Nuevo
                                                                Elegir(f.cboClaseNomina, CStr(n))
                                                                f.txtNombreSeccion.Text = "SECCION NUEVA " & n
                                                            Else                                            ' Modificar: the class stays
                                                                f.txtNombreSeccion.Text = "SECCION CAMBIADA " & n
                                                            End If
                                                            f.btnAceptar.PerformClick()
                                                        End Sub)
                                          Return True
                                      End Function
                           Dim g = Frm.frmSeccion.dgvSeccion
                           ' Fila finds a grid row by section name. SingleOrDefault returns
                           ' Nothing when none matches, which the final Assert.Null relies on, and
                           ' it throws if two rows share the name.
                           Dim Fila = Function(nombre As String) g.Rows.Cast(Of DataGridViewRow).SingleOrDefault(Function(x) CStr(x.Cells("nom_seccion").Value) = nombre)
                           ' Toolbar buttons are found by name on the main window's tsBarra, and
                           ' Last() takes the last item when several share a name.
                           m.tsBarra.Items.Find("tsbNuevo", False).Last().PerformClick()
                           g.CurrentCell = Fila("SECCION NUEVA " & n).Cells("nom_seccion")
                           m.tsBarra.Items.Find("tsbModificar", False).Last().PerformClick()
                           ' After the rename, the section still belongs to class n.
                           Assert.Equal(CStr(n), Valor("SELECT ide_clase_nomina FROM nom_nomina_seccion WHERE nom_seccion=@p0", "SECCION CAMBIADA " & n))
                           g.CurrentCell = Fila("SECCION CAMBIADA " & n).Cells("nom_seccion")
                           m.tsBarra.Items.Find("tsbEliminar", False).Last().PerformClick()
                           Assert.Null(Fila("SECCION CAMBIADA " & n))
                       End Sub, DialogResult.Yes)
        ' The last message is the delete question, answered Yes.
        Assert.Equal("Desea eliminar el registro seleccionado.", a.LastMessage)
        ' The pattern "SECCION % n" covers both the new and the renamed name, so neither may
        ' remain.
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM nom_nomina_seccion WHERE nom_seccion LIKE @p0", "SECCION % " & n))
    End Sub

    <Fact>
    Public Sub DatosDeUsuario_CambiaNombreYContraseñaDelQueIngreso()
        Sesion.Iniciar()
        Dim n = Unico()
        ' A non-admin user n is seeded with the MD5 of "vieja" as its password. The session
        ' globals are then switched to this user, so the dialog edits the user who is logged in.
        Ejecutar("INSERT INTO seg_usuario(ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES(@p0, @p1, 'ANTES', @p2, 'N', 'S')", n, "usu" & n, pg.MD5("vieja"))
        g_strNombreUsuario = "usu" & n : g_strNombreCompleto = "ANTES" : g_intIdeUsuario = n
        Ui.Run(Sub(a)
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   a.OnForm = Function(d)
                                  Dim f = TryCast(d, frmUsuarioSistemaModificar)
                                  If f Is Nothing Then Return False
                                  d.BeginInvoke(Sub()
                                                    ' The old password must match the stored hash before
                                                    ' the new name and password are accepted.
                                                    f.txtContraseñaAnterior.Text = "vieja" : f.txtUsuarioNombreCompletoNuevo.Text = "DESPUES"
                                                    f.txtContraseña.Text = "nueva" : f.txtConfirmarContraseña.Text = "nueva"
                                                    Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                End Sub)
                                  Return True
                              End Function
                   Ui.Item(m, "mnuModificarUsuario").PerformClick()
                   ' The status bar picks up the new full name at once.
                   Assert.Equal("DESPUES", m.sstGeneral.Items("tsbNomCompleto").Text)
               End Sub, DialogResult.Yes)
        ' The hash is computed with the same pg.MD5 the seed used, so the stored value equals it
        ' only if "nueva" was saved.
        Assert.Equal("DESPUES " & pg.MD5("nueva"), Valor("SELECT CONCAT(nom_completo, ' ', con_usuario) FROM seg_usuario WHERE ide_usuario=@p0", n))
    End Sub
    <Fact>
    Public Sub Herramientas_ReconectaRefrescaYSale()
        Sesion.Iniciar()
        Dim a = Ui.Run(Sub(r)
                           Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                           Ui.Item(m, "tsmReconectar").PerformClick()
                           Assert.Equal(ConnectionState.Open, cn.State)
                           ' The entity name is cleared so that the refresh must set it again.
                           g_strNombreEntidad = ""
                           Ui.Item(m, "tmsRefrescarDatosEntidad").PerformClick()
                           Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", g_strNombreEntidad)
                           ' Salir hides the main window, with its question answered Yes.
                           Ui.Item(m, "tsmSalir").PerformClick()
                           Assert.False(m.Visible)
                       End Sub, DialogResult.Yes)
        ' Contains is used because other messages may be recorded besides the reconnect notice.
        Assert.Contains("Conexión reestablecida.", a.Messages)
    End Sub
    <Fact>
    Public Sub HojasDeVida_BuscaPersonalPorNombre()
        Sesion.Iniciar()
        Dim n = Unico()
        Persona(n)
        Dim a = Ui.Run(Sub()
                           Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                           Ui.Item(m, "tsmPersonal").PerformClick()
                           Dim f = Frm.frmPersonal
                           f.rbtPersonal.Checked = True
                           f.txtNombre.Text = "PERSONA " & n
                           ' Index 0 is Activo, the seeded state '1'.
                           f.cboEstado.SelectedIndex = 0                       ' Activo
                           f.btnBuscar_Click(f.btnBuscar, EventArgs.Empty)    ' the search button (its panel may be folded)
                           Assert.Equal(1, f.dgvPersonal.RowCount)
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub

    ''' <summary>TH-14: the status-bar link hands its text to the system's shell-execute. Mono 6.8 runs that name from
    ''' PATH and never reaches xdg-open (its runtime gives up once the name is not found), so a recorder under that
    ''' name on PATH stands for the browser here.</summary>
    <Fact>
    Public Sub EnlaceDeLaBarra_AbreLaPaginaDelProveedor()
        Sesion.Iniciar()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "web" & Unico()), abierto = IO.Path.Combine(dir, "abierto")
        IO.Directory.CreateDirectory(dir)
        ' A script named after the link's text writes its own name into abierto. The xdg-open
        ' script writes its argument instead, so both paths leave the link's text in the file.
        IO.File.WriteAllText(IO.Path.Combine(dir, "www.proveedor.example"), "#!/bin/sh" & vbLf & "basename ""$0"" > '" & abierto & "'" & vbLf)
        IO.File.WriteAllText(IO.Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & abierto & "'" & vbLf)   ' for a runtime that does reach it
        ' chmod makes both scripts executable. UseShellExecute is False so that chmod runs
        ' directly in that folder.
        Process.Start(New ProcessStartInfo("chmod", "+x www.proveedor.example xdg-open") With {.UseShellExecute = False, .WorkingDirectory = dir}).WaitForExit()
        Dim ruta = Environment.GetEnvironmentVariable("PATH")
        ' The folder goes first on the colon-separated PATH so the scripts are found before
        ' anything else with those names.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & ruta)
        Try
            Dim a = Ui.Run(Sub() Ui.Show(Of mdiMenu)(Frm.mdiMenu).tsbLinkSyS.PerformClick())
            Assert.Empty(a.Messages)
            ' The launch is asynchronous, so the test polls up to 50 times at 100 ms each, about 5
            ' seconds in all.
            For i = 1 To 50
                If IO.File.Exists(abierto) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("www.proveedor.example", IO.File.ReadAllText(abierto).Trim())
        Finally
            ' PATH is restored even when an assert fails.
            Environment.SetEnvironmentVariable("PATH", ruta)
        End Try
    End Sub

    ''' <summary>TH-03: the status list's "3. Retirado" finds the retired staff.</summary>
    <Fact>
    Public Sub HojasDeVida_BuscaPersonalRetirado()
        Sesion.Iniciar()
        Dim n = Unico()
        Persona(n)
        ' The person is set to state '3' directly in the database.
        Ejecutar("UPDATE tercero SET est_tercero='3' WHERE cod_ter=@p0", "P" & n)
        Dim a = Ui.Run(Sub()
                           Ui.Item(Ui.Show(Of mdiMenu)(Frm.mdiMenu), "tsmPersonal").PerformClick()
                           Dim f = Frm.frmPersonal
                           f.rbtPersonal.Checked = True
                           f.txtNombre.Text = "PERSONA " & n
                           ' Index 2 maps to code '3', the state seeded above.
                           f.cboEstado.SelectedIndex = 2                       ' 3. Retirado
                           f.btnBuscar_Click(f.btnBuscar, EventArgs.Empty)
                           Assert.Equal(1, f.dgvPersonal.RowCount)
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub

    ''' <summary>TH-02: the opened search group stays open after the user goes to another window, comes back and resizes.</summary>
    <Fact>
    Public Sub ActivarTerceroNomina_ElBuscadorSigueAbiertoAlVolver()
        Sesion.Iniciar()
        Ui.Run(Sub()
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Ui.Item(m, "tsmActivarTerceroNomina").PerformClick()
                   Dim l = Frm.frmActivaTerceroNomina
                   ' Buscar opens the search group. Going to another window, then activating this
                   ' one and restoring its size, repeats the user's path; each Pump lets those
                   ' events run.
                   l.tsmBuscar.PerformClick()
                   Ui.Item(m, "tsmPersonal").PerformClick()
                   l.Activate() : Ui.Pump(200)
                   l.WindowState = FormWindowState.Normal : Ui.Pump(100)
                   Assert.True(l.grp.Visible)
               End Sub)
    End Sub

    ''' <summary>TH-07: editing an assignment shows the time in the position; mid-March to early May borrows a month.</summary>
    <Fact>
    Public Sub Asignacion_TiempoEnElCargoConMesIncompleto()
        Sesion.Iniciar()
        Dim n = Unico()
        Persona(n)
        Dim tiempo = ""
        Ui.Run(Sub(r)
                   Ui.Item(Ui.Show(Of mdiMenu)(Frm.mdiMenu), "tsmAsignacionLaboral").PerformClick()
                   Dim l = Frm.frmAsignacionLaboral
                   l.rbtNit.Checked = True : l.txtNit.Text = CStr(n)
                   l.btnBuscar_Click(l.btnBuscar, EventArgs.Empty)
                   r.OnForm = Function(d)
                                  Dim f = TryCast(d, frmAsignacionLaboralRegistro)
                                  If f Is Nothing Then Return False
                                  d.BeginInvoke(Sub()
                                                    ' From 15 Mar to 15 Apr 2020 is one month, and from
                                                    ' 15 Apr to 10 May is 25 days. Because day 10 is
                                                    ' before day 15, the second month is not complete,
                                                    ' which gives 1 month and 25 days.
                                                    f.mskFechaIngreso.Text = "15/03/2020" : f.mskFechaEgreso.Text = "10/05/2020"
                                                    ' Setting Text does not raise the leave event, so
                                                    ' the calculation is called directly.
                                                    f.TiempoCargo()                                ' as leaving a date box does
                                                    tiempo = f.lblTiempo.Text
                                                    ' Cancelar closes the form without saving.
                                                    f.btnCancelar.PerformClick()
                                                End Sub)
                                  Return True
                              End Function
                   l.tsmModificar.PerformClick()
               End Sub)
        ' StartsWith allows extra text after the computed time.
        Assert.StartsWith("1 Mes y 25 Días.", tiempo)
    End Sub
End Class
