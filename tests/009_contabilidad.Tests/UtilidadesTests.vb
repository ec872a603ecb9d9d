''' <summary>
''' NIIF mapping (CON-28), graphs and statistics (CON-33), third parties (CON-34) and the utilities of the main window
''' (CON-35), each from its menu item or toolbar button.
''' </summary>
Public Class UtilidadesTests
    Private Shared ReadOnly Property Mdi As mdiContabilidad
        Get
            ' This is the same default instance whose tsBarra Iniciar places in mdlVariable.ts, so
            ' toolbar items and handlers act on the form the program uses.
            Return Global.contabilidad.My.MyProject.Forms.mdiContabilidad
        End Get
    End Property

    <Fact>
    Public Sub HomologacionNiifGuardaLaCuentaNiifDeCadaCuenta()
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ' A row left by an earlier run that stopped before the delete at the
                           ' end is removed first, so the insert does not duplicate it.
                           Sql("DELETE FROM contabilidad WHERE anno_con = @p0 AND cod_cue = @p1", Anno, "779905")
                           ' The NIIF code and name start equal to the account's own code and name
                           ' (@p1, @p3), so any other value read later must have come from the
                           ' form.
                           Sql("INSERT INTO contabilidad (anno_con, cod_cue, cod_depende, cod_depende_niif, nom_cue, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, cod_ter, cod_cue_niif, nom_cue_niif, tradicional, niif, sal_corriente) " &
                               "VALUES (@p0, @p1, @p2, @p2, @p3, @p4, @p5, @p6, @p7, @p7, @p8, @p1, @p3, @p4, @p4, @p7)", Anno, "779905", "-", "COSTO DE PRUEBA", "S", 4, "D", "N", "")
                           ans.OnForm = Function(f)
                                            If Not TypeOf f Is frmhomologacionniif Then Return False
                                            ' the accounts are listed when the window is shown
                                            ConciliacionTests.AlEstarListo(f, Function(x) Ui.Ctl(Of DataGridView)(x, "dgvEstadoChip").RowCount > 0,
                                                Sub(x)
                                                    ' First picks the grid row of the seeded account by
                                                    ' code; the grid is filled once the window is shown.
                                                    Dim r = Ui.Ctl(Of DataGridView)(x, "dgvEstadoChip").Rows.Cast(Of DataGridViewRow)().First(Function(c) CStr(c.Cells("cod_cue").Value) = "779905")
                                                    r.Cells("cod_cue_niif").Value = "779999" : r.Cells("nom_cue_niif").Value = "CAJA NIIF DE PRUEBA"
                                                    ' Accepting asks the save confirmation, which the
                                                    ' DialogResult.Yes of Ui.Run answers.
                                                    Ui.Ctl(Of Button)(x, "btnAceptar").PerformClick()
                                                End Sub)
                                            Return True
                                        End Function
                           ' HomologacionNIIFToolStripMenuItem_Click (the item is hidden in the menu)
                           Ui.Invoke(Mdi, "HomologacionNIIFToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                       End Sub, DialogResult.Yes)
        ' Exactly one message is expected, the save confirmation, and no error.
        Assert.Equal({"Desea guardar los cambios realizados?."}, a.Messages)
        Dim r0 = Tabla("SELECT cod_cue_niif, nom_cue_niif FROM contabilidad WHERE anno_con = @p0 AND cod_cue = @p1", Anno, "779905").Rows(0)
        Assert.Equal("779999", CStr(r0(0)))
        Assert.Equal("CAJA NIIF DE PRUEBA", CStr(r0(1)))
        ' An account the test did not edit must still map to 1435, so the save changed only the
        ' edited row.
        Assert.Equal("1435", CStr(Valor("SELECT cod_cue_niif FROM contabilidad WHERE anno_con = @p0 AND cod_cue = @p1", Anno, "1435")))
        Sql("DELETE FROM contabilidad WHERE anno_con = @p0 AND cod_cue = @p1", Anno, "779905")
    End Sub

    <Fact>
    Public Sub GraficosPidenElRangoYElSiguienteGraficoNoHeredaElAnterior()
        Ui.Run(Sub(ans)
                   Iniciar()
                   ' Both graph items run in turn against the same main form, so the second item
                   ' sees whatever the first left behind.
                   For Each item In {"VentasPorToolStripMenuItem", "ClientesQueRepitenToolStripMenuItem"}
                       Ui.Item(Mdi, item).PerformClick()
                       Ui.Pump(100)
                       ' Single requires exactly one frmRangos child, so the previous graph's
                       ' window must be gone.
                       Dim r = Mdi.MdiChildren.OfType(Of frmRangos)().Single()
                       ' Clicking the item must set one of the two flags before the range is
                       ' entered.
                       Assert.True(Mdi.blnventaproductos OrElse Mdi.blnclienterepite, "flag of " & item)
                       r.mskFecIni.Text = "01/01/2026" : r.mskFecFin.Text = "31/03/2026"
                       ' (a child of the main window, which is never shown here: its buttons are clicked through their handlers)
                       Ui.Invoke(r, "btnAceptar_Click", Nothing, EventArgs.Empty)
                       ' the window closes after the graph (the main window is never shown here, so its close is run directly)
                       Ui.Invoke(r, "frmRangos_FormClosed", r, New FormClosedEventArgs(CloseReason.UserClosing))
                       ' Once the window is closed, neither flag may remain set; otherwise the
                       ' next graph would inherit the previous one.
                       Assert.False(Mdi.blnventaproductos OrElse Mdi.blnclienterepite, "flags left by " & item)
                   Next
                   Assert.Equal("01", mdlVariable.codinforme)
                   ' The expected 3 matches the month of the end date, 31/03/2026.
                   Assert.Equal(3, CInt(mdlVariable.g_bytMes))
               End Sub)
    End Sub

    <Fact>
    Public Sub TerceroNuevoYModificadoDesdeSuListado()
        ' The identification is "8" followed by the ticks mod 100000000, so each run creates a
        ' third party that did not exist before.
        Dim nit = "8" & (Now.Ticks Mod 100000000)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ' toolbar Terceros (tsmSocios_Click): the list as a child of the main window
                           Ui.Item(Mdi, "tsbSocios").PerformClick()
                           Ui.Pump(200)
                           Dim f = Mdi.MdiChildren.OfType(Of frmTercero)().Single()
                           ans.OnForm = Function(d)
                                            If Not TypeOf d Is frmTerceroRegistro Then Return False
                                            d.BeginInvoke(Sub()
                                                              Dim r = DirectCast(d, frmTerceroRegistro)
                                                              ' A blank txtCodigo marks a new third party, and
                                                              ' only then is the identification typed. The name
                                                              ' follows the same check, so the first dialog
                                                              ' creates the record and the second renames it.
                                                              If r.txtCodigo.Text = "" Then r.txtIdentificacion.Text = nit
                                                              r.txtTercero.Text = If(r.txtCodigo.Text = "", "TERCERO DE PRUEBA", "TERCERO MODIFICADO")
                                                              r.txtTelefono.Text = "6021234567"
                                                              r.btnAceptar.PerformClick()
                                                              If Not r.IsDisposed AndAlso r.Visible Then r.Close()
                                                          End Sub)
                                            Return True
                                        End Function
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           Dim g = Ui.Ctl(Of DataGridView)(f, "dgvLista")
                           ' The new row is found by its nit and made current, so Modificar opens
                           ' that third party.
                           g.CurrentCell = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("nit_ter").Value) = nit).Cells("nom_ter")
                           Ui.Item(f, "tsmModificar").PerformClick()
                           Ui.Pump(200)
                           Assert.Contains(g.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("nom_ter").Value) = "TERCERO MODIFICADO")
                       End Sub, DialogResult.Yes)
        ' There is one confirmation for each save, the creation and the modification.
        Assert.Equal({"Desea guardar los cambios realizados?", "Desea guardar los cambios realizados?"}, a.Messages)
        Dim t = Tabla("SELECT nom_ter, tel_ter FROM tercero WHERE nit_ter = @p0", nit)
        ' A single row with that nit shows that Modificar updated the record and did not add a
        ' second one.
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("TERCERO MODIFICADO", CStr(t.Rows(0)(0)))
        Assert.Equal("6021234567", CStr(t.Rows(0)(1)))
    End Sub

    <Fact>
    Public Sub CalendarioReconectarVentanasYSalir()
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           Ui.Item(Mdi, "CalendarioToolStripMenuItem").PerformClick()
                           Ui.Pump(100)
                           Dim c = Mdi.MdiChildren.OfType(Of frmCalendario)().Single()
                           Ui.Item(Mdi, "tsmCascada").PerformClick()
                           Ui.Item(Mdi, "tsmMosaicoVertical").PerformClick()
                           ' The date is set on the calendar and copied by btnAceptar; the
                           ' dd/MM/yyyy text comes from the Colombian culture set by Iniciar.
                           c.mcl.SetDate(New Date(2026, 7, 20))
                           Ui.Invoke(c, "btnAceptar_Click", Nothing, EventArgs.Empty)
                           Assert.Equal("20/07/2026", c.mskFecha.Text)
                           Ui.Item(Mdi, "mnuHerramientaReconectar").PerformClick()
                           ' The connection must be open after the reconnect, which also shows the
                           ' message checked at the end.
                           Assert.Equal(ConnectionState.Open, mdlVariable.cn.State)
                           ' With no handler, the About window is left to the answerer, which
                           ' records it in a.Forms.
                           ans.OnForm = Nothing
                           Ui.Item(Mdi, "AcercaDeToolStripMenuItem").PerformClick()
                           ' Salir: the main window asks first; No keeps the program open
                           ans.Answers.Enqueue(DialogResult.No)
                           Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
                           ' FormClosing is raised directly because the main window is never
                           ' shown; answering No must set Cancel.
                           Ui.Invoke(Mdi, "mdiContabilidad_FormClosing", Mdi, e)
                           Assert.True(e.Cancel, "Salir answered No")
                       End Sub)
        Assert.Equal({"Conexión reestablecida. ", "Desea salir de la aplicación?"}, a.Messages)
        Assert.Contains(a.Forms, Function(f) TypeOf f Is frmAbout1)
    End Sub
End Class
