''' <summary>
''' Impairment and reclassification (CON-31) and the balanced scorecard (CON-32), opened from the main form's menu.
''' </summary>
Public Class MenuNiifBscTests
    ''' <summary>
    ''' Single throws when the main window holds no open child of type T or more than one, so a menu
    ''' click that opened nothing, or a second copy, fails the test here.
    ''' </summary>
    Private Shared Function Hija(Of T As Form)() As T
        Return MenuComprobantesTests.Mdi.MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>The handler made the window an MDI child of the main window, which stays hidden here (its Load holds the
    ''' licence check); the same window is shown on its own so that its buttons take clicks.</summary>
    Private Shared Function Mostrar(Of T As Form)() As T
        Hija(Of T)().Dispose()
        ' Because the MDI child was disposed first, the form fetched from My.Forms by the type's
        ' name is not disposed: My.Forms hands out a new default instance when the stored one has
        ' been disposed.
        Dim f = DirectCast(Ui.Member(Global.contabilidad.My.MyProject.Forms, GetType(T).Name), T)
        Ui.Show(f)
        Return f
    End Function

    <Fact>
    Public Sub ReclasificacionPasaLosMovimientosNiifDeUnaCuentaAOtra()
        ' Ticks make the voucher description unique per run, so the query after Run and the
        ' deletes in Finally reach only this run's voucher.
        Dim desc = "RECLASIFICAR " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' Delete then insert leaves exactly one row for account 911005 in the
                           ' test year, whatever earlier runs left. @p1 and @p2 are each bound
                           ' twice, so the NIIF code and name equal the local ones.
                           Sql("DELETE FROM contabilidad_niif WHERE anno_con = @p0 AND cod_cue = @p1", Anno, "911005")
                           Sql("INSERT INTO contabilidad_niif (anno_con, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, rec_mov) VALUES (@p0, @p1, @p2, @p1, @p2, @p3)", Anno, "911005", "BANCO DE PRUEBA", "S")
                           Dim f As New frmMovContabilidadniif With {.Tag = "INC"}
                           Ui.Show(f)
                           ' OnForm is set before the click so that Registrar's handler fills the
                           ' registration dialog opened by tsmNuevo: a voucher with one 910505
                           ' line and one 914105 line of 70 each, one on each side.
                           ans.OnForm = MenuComprobantesTests.Registrar(Of frmMovimientoContabilidadRegistroniif)(desc, Nothing, {"910505", "70", ""}, {"914105", "", "70"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           f.Close()
                           ' Cleared so that dialogs opened later in this run are not handled as a
                           ' voucher registration.
                           ans.OnForm = Nothing
                           MenuComprobantesTests.Clic("ReclasificacionDeCuentasToolStripMenuItem1")
                           Dim r = Mostrar(Of frmreclasificacioncuentas)()
                           ' Origin 910505 and target 911005: after saving, the voucher's first
                           ' line should read 911005.
                           r.txtCodOrigen.Text = "910505" : r.txtCodniif.Text = "911005" : r.txtnomcueniif.Text = "BANCO DE PRUEBA"
                           r.btnGuardar.PerformClick()
                           Ui.Pump(200)
                           ' The impairment menu item is expected to open
                           ' frmConfigurarCausacionPresupuesto; the test only checks that its
                           ' search fills the grid.
                           MenuComprobantesTests.Clic("DeterioroCarteraToolStripMenuItem")
                           Dim d = Hija(Of frmConfigurarCausacionPresupuesto)()
                           ' The click handler is called directly with Nothing arguments, which
                           ' the handler must tolerate.
                           d.btnBuscar_Click(Nothing, Nothing)
                           Assert.NotNull(d.dgvCausacionPresupuesto.DataSource)
                           d.Close()
                       End Sub)
        Try
            Assert.Empty(a.Messages)
            Dim lineas = Tabla("SELECT cod_cue_niif FROM view_con_encabezado_detalle1 WHERE des_enc = @p0 ORDER BY item", desc)
            ' Ordered by item: the first line, posted to 910505, now shows 911005 after
            ' reclassification, and the second line stays on 914105.
            Assert.Equal({"911005", "914105"}, lineas.Rows.Cast(Of DataRow)().Select(Function(x) CStr(x(0))).ToArray())
        Finally
            ' the NIIF balances of other tests walk contabilidad_niif: this test's voucher and account go away
            Sql("DELETE FROM con_detalle_movimiento1 WHERE id_enc IN (SELECT id_enc FROM con_encabezado_movimiento1 WHERE des_enc = @p0)", desc)
            Sql("DELETE FROM con_encabezado_movimiento1 WHERE des_enc = @p0", desc)
            Sql("DELETE FROM contabilidad_niif WHERE anno_con = @p0 AND cod_cue = @p1", Anno, "911005")
        End Try
    End Sub

    <Fact>
    Public Sub MisionEIndicadoresDelCuadroDeMando()
        ' Mod 99999 keeps the code short: "I" plus at most five digits.
        Dim cod = "I" & (Now.Ticks Mod 99999)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           MenuComprobantesTests.Clic("MisionVisionValoresToolStripMenuItem")
                           Dim m = Mostrar(Of frmmision)()
                           m.txtmision.Text = "MISION " & cod : m.txtvision.Text = "VISION" : m.txtvalores.Text = "VALORES"
                           m.btnGuardar.PerformClick()
                           Ui.Pump(200)
                           MenuComprobantesTests.Clic("tsbBSC")
                           Dim g = Hija(Of frmgraficas)()
                           ' The handler fills the registration dialog with the code, a department
                           ' name and a January goal of 75, then saves; tsmNuevo below is what
                           ' opens that dialog.
                           ans.OnForm = MenuConfiguracionTests.Dialogo(Of frmgraficasRegistro)(Sub(r)
                                                                                                 r.txtcodigo.Text = cod : r.txtDepartamento.Text = "VENTAS " & cod : r.txtmeta_enero.Text = "75"
                                                                                                 r.btnGuardar.PerformClick()
                                                                                             End Sub)
                           Ui.Item(g, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           ' The chart window's grid must list the new code once the dialog has
                           ' closed.
                           Assert.Contains(g.dgvDepartamento.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("cod_informe").Value) = cod)
                           g.Close()
                       End Sub, DialogResult.Yes)
        Assert.Equal("MISION " & cod, CStr(Valor("SELECT mision FROM mision WHERE anno = @p0", Anno)))
        ' 75 is the January goal typed into txtmeta_enero, read back from the val_informe column.
        Assert.Equal(75.0, CDbl(Valor("SELECT val_informe FROM graficas WHERE cod_informe = @p0", cod)))
    End Sub
End Class
