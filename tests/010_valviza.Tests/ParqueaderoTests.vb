''' <summary>VAL-16/17: parking entry with its printed ticket, the exit charge with its ING voucher, the list's print and
''' deletion (unpaid entries only), and the rates.</summary>
Public Class ParqueaderoTests

    <Fact>
    Public Sub Parqueadero_EntradaImprimeTiqueteYLaSalidaCobraConComprobanteING()
        Sesion.Iniciar()
        ' Each run prints into its own temporary folder, named in CRYSTAL_PRINT_DIR. That way the
        ' Single() check below sees only this test's ticket file.
        Dim impresora = Path.Combine(Path.GetTempPath(), "valviza-impresora-" & Unico())
        Environment.SetEnvironmentVariable("CRYSTAL_PRINT_DIR", impresora)
        Dim placa = "ABC" & (Unico() Mod 1000)
        ' The ticket is set inside the registration handler and read later by the charge handler
        ' and the final queries, so it is declared outside the run.
        Dim ticket As String = ""
        ' The ING counter is read before the run. The charge is expected to write its voucher
        ' header under the next number, ing + 1.
        Dim ing = CInt(Valor("SELECT con_tmc FROM con_tipo_movimiento WHERE cod_tmc='ING'"))
        Dim tarifa = Valor("SELECT valor FROM alm_parqueadero_conf WHERE codigo='1'")   ' the first hour's rate
        Ui.Run(Sub(a)
                   Menu("tsmParqueadero")
                   Dim f = Frm.frmparqueadero
                   a.OnForm = Dialogo(Of frmparqueaderoregistro)(Sub(d)
                                                                     ' The ticket code is captured as the dialog
                                                                     ' generated it, before anything is typed.
                                                                     ticket = d.txtcodigo.Text
                                                                     d.txtIdentificacion.Text = placa
                                                                     d.btnGuardar.PerformClick()
                                                                 End Sub)
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Ui.Pump()
                   ' Reassigning OnForm before the Modificar click switches the handler to the
                   ' charge dialog. The search just before it refreshes the list that Modificar
                   ' acts on.
                   a.OnForm = Dialogo(Of frmparqueaderocobro)(Sub(d)
                                                                  d.txtcodigo.Text = ticket
                                                                  d.btnGuardar.PerformClick()
                                                              End Sub)
                   f.btnBuscar.PerformClick()
                   Ui.Item(f, "tsmModificar").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
        ' The ticket is charged moments after entry, so its stored value is the first hour's rate,
        ' joined here with the plate.
        Assert.Equal(placa & "/" & tarifa, Valor("SELECT CONCAT(cod_placa, '/', valor) FROM alm_parqueadero WHERE cod_ingreso=@p0", ticket))
        ' Single() fails if the folder holds no parqueadero file or several of them, so exactly
        ' one ticket must have been printed.
        Dim impreso = Directory.GetFiles(impresora, "parqueadero_*.txt").Single()
        Assert.Contains(placa, File.ReadAllText(impreso))
        ' The voucher must balance, with debits and credits each summing to the rate. With a rate
        ' of 5000.00 the query must yield 5000.00/5000.00.
        Assert.Equal(tarifa & "/" & tarifa, Valor("SELECT CONCAT(ROUND(SUM(d.deb_det), 2), '/', ROUND(SUM(d.cre_det), 2)) FROM con_detalle_movimiento d INNER JOIN con_encabezado_movimiento e ON d.id_enc = e.id_enc WHERE e.cod_tmc='ING' AND e.num_enc=@p0", ing + 1))
        ' Only the credit side (cre_det > 0) is checked, and it must land on account 417005.
        Assert.Equal("417005", Valor("SELECT d.cod_cue FROM con_detalle_movimiento d INNER JOIN con_encabezado_movimiento e ON d.id_enc = e.id_enc WHERE e.cod_tmc='ING' AND e.num_enc=@p0 AND d.cre_det > 0", ing + 1))
    End Sub

    <Fact>
    Public Sub Parqueadero_SeImprimeYSoloLoNoPagadoSeElimina()
        Sesion.Iniciar()
        Dim n = Unico(), placa = "P" & n
        ' Two entries share one plate. T<n>1 has a value of 3000, which counts as paid, and T<n>2
        ' has 0, which counts as unpaid. Both codes start with T<n>, the prefix searched below.
        Ejecutar("INSERT INTO alm_parqueadero (cod_ingreso, cod_placa, hora, fecha, valor) VALUES (@p0, @p2, '08:00', '20261201', 3000), (@p1, @p2, '09:00', '20261201', 0)", "T" & n & "1", "T" & n & "2", placa)
        ' Collects the report documents opened during the run, so the report file and its data can
        ' be checked afterwards.
        Dim vistos As New List(Of CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Dim r = Ui.Run(Sub(a)
                           Menu("tsmParqueadero")
                           Dim f = Frm.frmparqueadero
                           Ui.Ctl(Of RadioButton)(f, "rbtNumDoc").Checked = True
                           Ui.Ctl(Of TextBox)(f, "txtingreso").Text = "T" & n
                           f.btnBuscar.PerformClick()
                           a.OnForm = Reportes(vistos)
                           Ui.Item(f, "tsmImprimir").PerformClick()
                           Ui.Pump()
                           ' The first delete acts on the current row, the paid T<n>1, and must be
                           ' refused with the "ya fue pagado" message.
                           Ui.Item(f, "tsmEliminar").PerformClick()
                           Dim dgv = Ui.Ctl(Of DataGridView)(f, "dgvDatos")
                           ' Making the second row current selects the unpaid T<n>2, which the
                           ' second delete removes.
                           dgv.CurrentCell = dgv.Rows(1).Cells("cod_ingreso")
                           Ui.Item(f, "tsmEliminar").PerformClick()
                       End Sub, DialogResult.Yes)
        Assert.EndsWith("\Reportes\parqueadero.rpt", vistos.Single().FileName)
        Assert.Equal(placa, vistos.Single().Rows(0)("cod_placa"))
        Assert.Contains("el registro no puede ser eliminado por que ya fue pagado.", r.Messages)
        ' GROUP_CONCAT over the plate's rows must yield only T<n>1: the paid entry stays and the
        ' unpaid one is gone.
        Assert.Equal("T" & n & "1", Valor("SELECT GROUP_CONCAT(cod_ingreso) FROM alm_parqueadero WHERE cod_placa=@p0", placa))
    End Sub

    ''' <summary>Charges a ticket of two days ago (at this minute): 48 hours, each whole hour after the first at the hourly
    ''' rate, and only the working year's ING counter moves.</summary>
    <Fact>
    Public Sub Parqueadero_LaSalidaCobraLosDiasEnterosYSoloMueveElContadorDelAño()
        Sesion.Iniciar()
        Dim n = Unico(), ticket = "D" & n
        ' The entry is stamped at the current second and charged within the same minute, so the
        ' stay comes to exactly 48 hours and 0 minutes. Past second 45 the test waits until about
        ' two seconds into the next minute. At second 50, for example, it sleeps (62 - 50) = 12
        ' seconds.
        If Now.Second > 45 Then Threading.Thread.Sleep((62 - Now.Second) * 1000)
        ' The entry time is now and its date is two days back, so the stay spans 48 whole hours.
        Ejecutar("INSERT INTO alm_parqueadero (cod_ingreso, cod_placa, hora, fecha, valor) VALUES (@p0, @p1, @p2, @p3, 0)", ticket, "P" & n, Now.ToString("HH:mm:ss"), Today.AddDays(-2).ToString("yyyyMMdd"))
        ' Adds an ING counter row for the following year, set to 77, which the charge must leave
        ' as is. The Finally block deletes it.
        Ejecutar("INSERT INTO con_tipo_movimiento (id_tmc, cod_tmc, nom_tmc, con_tmc, anno) VALUES (@p0, 'ING', 'INGRESO', '77', @p1)", n, Anno + 1)
        Dim inv = Globalization.CultureInfo.InvariantCulture
        ' The expected charge is the first-hour rate plus 47 more hours at the hourly rate. With
        ' 5000 and 2500 that gives 5000 + 47 * 2500 = 122500.00. The invariant culture keeps the
        ' decimal point whatever the machine's culture is.
        Dim esperado = (Decimal.Parse(Valor("SELECT valor FROM alm_parqueadero_conf WHERE codigo='1'"), inv) + 47 * Decimal.Parse(Valor("SELECT valor_hora FROM alm_parqueadero_conf WHERE codigo='1'"), inv)).ToString("0.00", inv)
        Try
            Ui.Run(Sub(a)
                       Menu("tsmParqueadero")
                       a.OnForm = Dialogo(Of frmparqueaderocobro)(Sub(d)
                                                                      d.txtcodigo.Text = ticket
                                                                      d.btnGuardar.PerformClick()
                                                                  End Sub)
                       Frm.frmparqueadero.btnBuscar.PerformClick()
                       Ui.Item(Frm.frmparqueadero, "tsmModificar").PerformClick()
                       Ui.Pump()
                   End Sub, DialogResult.Yes)
            ' tiempo is stored as text with the hours and space-padded minutes, here "H: 48 M:
            ' 0".
            Assert.Equal("H: 48 M:  0/" & esperado, Valor("SELECT CONCAT(tiempo, '/', valor) FROM alm_parqueadero WHERE cod_ingreso=@p0", ticket))
            Assert.Equal("77", Valor("SELECT con_tmc FROM con_tipo_movimiento WHERE cod_tmc='ING' AND anno=@p0", Anno + 1))
        Finally
            ' Runs even when an assertion fails, so the extra year's counter row never leaks into
            ' later tests.
            Ejecutar("DELETE FROM con_tipo_movimiento WHERE cod_tmc='ING' AND anno=@p0", Anno + 1)
        End Try
    End Sub

    ''' <summary>Another station charges the ticket while this one has it loaded: saving here writes no second charge.</summary>
    <Fact>
    Public Sub Parqueadero_UnTiqueteYaCobradoEnOtraEstacionNoSeCobraDosVeces()
        Sesion.Iniciar()
        Dim n = Unico(), ticket = "E" & n
        ' An unpaid entry (value 0) dated today.
        Ejecutar("INSERT INTO alm_parqueadero (cod_ingreso, cod_placa, hora, fecha, valor) VALUES (@p0, @p1, '08:00', @p2, 0)", ticket, "P" & n, Today.ToString("yyyyMMdd"))
        ' The working year's ING counter before the run. Since no second charge is written, it
        ' must end unchanged.
        Dim ing = Valor("SELECT con_tmc FROM con_tipo_movimiento WHERE cod_tmc='ING' AND anno=@p0", Anno)
        Ui.Run(Sub(a)
                   Menu("tsmParqueadero")
                   a.OnForm = Dialogo(Of frmparqueaderocobro)(Sub(d)
                                                                  d.txtcodigo.Text = ticket
                                                                  ' The update runs after the ticket code is typed and
                                                                  ' before saving, standing in for the charge made at
                                                                  ' the other station.
                                                                  Ejecutar("UPDATE alm_parqueadero SET valor = 4000 WHERE cod_ingreso=@p0", ticket)
                                                                  d.btnGuardar.PerformClick()
                                                                  If Not d.IsDisposed Then d.Close()
                                                              End Sub)
                   Frm.frmparqueadero.btnBuscar.PerformClick()
                   Ui.Item(Frm.frmparqueadero, "tsmModificar").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
        ' The stored value must remain the other station's 4000.00, not this station's own
        ' calculation.
        Assert.Equal("4000.00", Valor("SELECT valor FROM alm_parqueadero WHERE cod_ingreso=@p0", ticket))
        Assert.Equal(ing, Valor("SELECT con_tmc FROM con_tipo_movimiento WHERE cod_tmc='ING' AND anno=@p0", Anno))
    End Sub

    <Fact>
    Public Sub Parqueadero_UnIngresoSinValorSeElimina()
        Sesion.Iniciar()
        Dim n = Unico()
        ' The valor column is left out, so the entry takes its default value instead of the 0 or
        ' 3000 used above.
        Ejecutar("INSERT INTO alm_parqueadero (cod_ingreso, cod_placa, hora, fecha) VALUES (@p0, @p1, '08:00', '20261201')", "N" & n, "P" & n)
        Ui.Run(Sub(a)
                   Menu("tsmParqueadero")
                   Dim f = Frm.frmparqueadero
                   Ui.Ctl(Of RadioButton)(f, "rbtNumDoc").Checked = True
                   Ui.Ctl(Of TextBox)(f, "txtingreso").Text = "N" & n
                   f.btnBuscar.PerformClick()
                   Dim dgv = Ui.Ctl(Of DataGridView)(f, "dgvDatos")
                   ' The search lists only this entry, and it is made current before the delete.
                   dgv.CurrentCell = dgv.Rows(0).Cells("cod_ingreso")
                   Ui.Item(f, "tsmEliminar").PerformClick()
               End Sub, DialogResult.Yes)
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM alm_parqueadero WHERE cod_ingreso=@p0", "N" & n))
    End Sub
End Class

''' <summary>
''' Each test here writes the configuration row with codigo '1', the row the parking tests read
''' their rates from.
''' </summary>
Public Class ParqueaderoConfiguracionTests
    ''' <summary>The parking configuration as the user fills it: the schedule, debit 110505, the credit account typed, the rates and the note; then Aceptar.</summary>
    Private Shared Function Configuracion(horario As String, credito As String) As Func(Of Form, Boolean)
        ' Returns a form handler that can be chained with OrElse, as the picker tests below do.
        ' Close() after Aceptar ends the dialog even if accepting left it open.
        Return Dialogo(Of frmconfiguracion)(Sub(d)
                                                d.txthorario.Text = horario
                                                Tercero(d.txtCodigoContable, "110505", d.txtObservacion)
                                                Tercero(d.txtCodigoContablei, credito, d.txtObservacion)
                                                d.txtvalor.Text = "5000"
                                                d.txtvalorhora.Text = "2500"
                                                d.txtObservacion.Text = "CONSERVE SU TIQUETE"
                                                Ui.Ctl(Of Button)(d, "btnAceptar").PerformClick()
                                                d.Close()
                                            End Sub)
    End Function

    <Fact>
    Public Sub Configuracion_GuardaTarifasYCuentasEnLaFilaUno()
        Sesion.Iniciar()
        Dim r = Ui.Run(Sub(a)
                           a.OnForm = Configuracion("LUNES A SABADO", "417005")
                           Menu("tsmConfiguracionParqueadero")
                       End Sub, DialogResult.Yes)
        ' Exactly one configuration row must exist after saving, so saving writes row 1 and adds
        ' no further rows.
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM alm_parqueadero_conf"))
        ' The accounts entered as 110505 and 417005 are stored as 301001 and 301002, and the rates
        ' are kept with two decimals.
        Assert.Equal("LUNES A SABADO/5000.00/2500.00/301001/301002/CONSERVE SU TIQUETE",
                     Valor("SELECT CONCAT(horario, '/', valor, '/', valor_hora, '/', cod_contable_debito, '/', cod_contable_credito, '/', observacion) FROM alm_parqueadero_conf WHERE codigo='1'"))
    End Sub

    <Fact>
    Public Sub Configuracion_LaCuentaCreditoElegidaEnElSelectorQuedaEnElCredito()
        Sesion.Iniciar()
        ' A unique schedule text shows that the row read back was written by this run.
        Dim horario = "TURNO " & Unico()
        ' The picker searches while it loads; the user picks 417005 once the list is there.
        Dim selector = Function(f As Form)
                           Dim s = TryCast(f, frmSeleccionarNuevaCuentaContable)
                           If s Is Nothing Then Return False
                           ' Polls every 50 ms until the picker's grid holds 417005, because the
                           ' list fills after the form opens. Stopping the timer first makes sure
                           ' Seleccionar is clicked only once.
                           Dim t As New Timer With {.Interval = 50}
                           AddHandler t.Tick, Sub()
                                                  Dim fila = s.dgvDatos.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(x) CStr(x.Cells("cod_").Value) = "417005")
                                                  If fila Is Nothing Then Return
                                                  t.Stop()
                                                  s.dgvDatos.CurrentCell = fila.Cells("cod_")
                                                  Ui.Ctl(Of Button)(s, "btnSeleccionar").PerformClick()
                                              End Sub
                           t.Start()
                           ' Returning True marks the picker as handled, so the configuration
                           ' handler is not tried on it.
                           Return True
                       End Function
        ' Only the partial code 4170 is entered for the credit. The final account comes from the
        ' picker's choice of 417005.
        Dim configurar = Configuracion(horario, "4170")
        Ui.Run(Sub(a)
                   ' The picker handler is tried first, and OrElse falls through to the
                   ' configuration handler for any other form.
                   a.OnForm = Function(f) selector(f) OrElse configurar(f)
                   Menu("tsmConfiguracionParqueadero")
               End Sub, DialogResult.Yes)
        ' The credit ends as 301002, the same value stored when 417005 is entered directly in the
        ' first test.
        Assert.Equal(horario & "/301001/301002", Valor("SELECT CONCAT(horario, '/', cod_contable_debito, '/', cod_contable_credito) FROM alm_parqueadero_conf WHERE codigo='1'"))
    End Sub

    <Fact>
    Public Sub Configuracion_ElSelectorConElCodigoEquivalenteMarcadoListaLasCuentas()
        Sesion.Iniciar()
        ' Starts at -1 and is set to the grid's row count inside the picker handler.
        Dim filas = -1
        Dim selector = Dialogo(Of frmSeleccionarNuevaCuentaContable)(Sub(s)
                                                                        ' With rbtX checked, searching for 4170 must list
                                                                        ' accounts.
                                                                        Ui.Ctl(Of RadioButton)(s, "rbtX").Checked = True
                                                                        Ui.Ctl(Of TextBox)(s, "txtX").Text = "4170"
                                                                        Ui.Ctl(Of Button)(s, "btnBuscar").PerformClick()
                                                                        filas = s.dgvDatos.RowCount
                                                                        s.Close()
                                                                    End Sub)
        Dim configurar = Dialogo(Of frmconfiguracion)(Sub(d)
                                                         ' Clicking this button opens the picker, which the
                                                         ' selector handler answers.
                                                         d.btnSeleccionarCodigoContable.PerformClick()
                                                         d.Close()
                                                     End Sub)
        Dim r = Ui.Run(Sub(a)
                           a.OnForm = Function(f) selector(f) OrElse configurar(f)
                           Menu("tsmConfiguracionParqueadero")
                       End Sub, DialogResult.Yes)
        ' Opening the picker and searching must raise no messages.
        Assert.Empty(r.Messages)
        Assert.NotEqual(0, filas)
    End Sub
End Class
