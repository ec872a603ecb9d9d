''' <summary>
''' Catalogues opened from the menu as list windows with their record dialogs: voucher types (CON-24), closed periods
''' (CON-26), impairment periods (CON-29), NIIF types (CON-30).
''' </summary>
Public Class CatalogosTests
    ''' <summary>Runs Llenar on the record dialog of type T outside the answerer's tick, then closes it if still open.</summary>
    Private Shared Function Dialogo(Of T As Form)(Llenar As Action(Of T)) As Func(Of Form, Boolean)
        ' The returned handler claims only forms of type T. Closing the dialog when it is still
        ' visible after Llenar matters when a save is refused and the dialog stays open. Without
        ' it, the list's click would not return.
        Return Function(f)
                   If Not TypeOf f Is T Then Return False
                   f.BeginInvoke(Sub()
                                     Llenar(DirectCast(f, T))
                                     If f.Visible Then f.Close()
                                 End Sub)
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub TipoDeComprobanteNuevoQuedaEnLaLista()
        ' The code is "T" plus Ticks Mod 9999. For example, Ticks ending in 12345 gives 12345 Mod
        ' 9999 = 2346, so the code is "T2346". Any row with that code is deleted first, because
        ' two runs can produce the same remainder.
        Dim codigo = "T" & (Now.Ticks Mod 9999)
        Sql("DELETE FROM con_tipo_movimiento WHERE cod_tmc = @p0", codigo)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ' tsmTipoMovimientoContable_Click: the default instance, shown
                           Dim f = Ui.Show(Global.contabilidad.My.MyProject.Forms.frmTipoMovimientoContable)
                           ' The handler must be in place before Nuevo is clicked, since that
                           ' click opens the record dialog.
                           ans.OnForm = Dialogo(Of frmTipoMovimientoContableRegistro)(
                               Sub(r)
                                   r.txtCod.Text = codigo : r.txtNom.Text = "PRUEBA " & codigo : r.txtDes.Text = "TIPO DE PRUEBA" : r.txtCon.Text = "0"
                                   r.btnGuardar.PerformClick()
                               End Sub)
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           ' The run is pumped for 300 before dgvLista is read. This gives the
                           ' queued fill, the save and the list refresh time to complete.
                           Ui.Pump(300)
                           Dim dgv = Ui.Ctl(Of DataGridView)(f, "dgvLista")
                           Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("cod_tmc").Value) = codigo)
                       End Sub, DialogResult.Yes)
        Assert.Contains("Información almacenada con éxito.", a.Messages)
        ' The database must hold the name typed in the dialog, not only the grid.
        Assert.Equal("PRUEBA " & codigo, CStr(Valor("SELECT nom_tmc FROM con_tipo_movimiento WHERE cod_tmc = @p0", codigo)))
    End Sub

    ''' <summary>A NIIF-only voucher type keeps its flags as checked, and the working year.</summary>
    <Fact>
    Public Sub TipoDeComprobanteNuevoGuardaSusMarcasYElAño()
        ' The "F" prefix keeps this test's codes apart from the codes of the other voucher-type
        ' tests.
        Dim codigo = "F" & (Now.Ticks Mod 9999)
        Sql("DELETE FROM con_tipo_movimiento WHERE cod_tmc = @p0", codigo)
        Ui.Run(Sub(ans)
                   Iniciar()
                   Dim f = Ui.Show(Global.contabilidad.My.MyProject.Forms.frmTipoMovimientoContable)
                   ans.OnForm = Dialogo(Of frmTipoMovimientoContableRegistro)(
                       Sub(r)
                           r.txtCod.Text = codigo : r.txtNom.Text = "NIIF " & codigo : r.txtDes.Text = "SOLO NIIF" : r.txtCon.Text = "0"
                           ' Clearing the traditional check leaves only the NIIF flag. The row
                           ' must then read tradicional "N" and mov_niif "S".
                           r.chktradicional.Checked = False
                           r.btnGuardar.PerformClick()
                       End Sub)
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Ui.Pump(300)
               End Sub, DialogResult.Yes)
        Dim t = Tabla("SELECT tradicional, mov_niif, anno FROM con_tipo_movimiento WHERE cod_tmc = @p0", codigo).Rows(0)
        ' The year stored must be the working year, Anno, as text.
        Assert.Equal({"N", "S", CStr(Anno)}, {CStr(t(0)), CStr(t(1)), CStr(t(2))})
    End Sub

    ''' <summary>A NIIF voucher type edited from its list is renamed in the working year; the same code of another year keeps its name.</summary>
    <Fact>
    Public Sub TipoDeComprobanteNiifModificadoCambiaSoloElDelAño()
        Dim codigo = "M" & (Now.Ticks Mod 9999)
        Sql("DELETE FROM con_tipo_movimiento WHERE cod_tmc = @p0", codigo)
        ' The same code is inserted for the previous year and the working year, each named "ANTES"
        ' plus its year. A rename that ignores the year would then show in both rows.
        For Each y In {Anno - 1, Anno}
            Sql("INSERT INTO con_tipo_movimiento (cod_tmc, nom_tmc, des_tmc, con_tmc, anno) VALUES (@p0, @p1, @p1, 0, @p2)", codigo, "ANTES " & y, y)
        Next
        Ui.Run(Sub(ans)
                   Iniciar()
                   ' TipoDeMovimientoContableNIIFToolStripMenuItem_Click: the default instance, shown; Modificar on the working year's row
                   Dim f = Ui.Show(Global.contabilidad.My.MyProject.Forms.frmTipoMovimientoContableniif)
                   Dim dgv = Ui.Ctl(Of DataGridView)(f, "dgvLista")
                   ' Single throws unless exactly one listed row has this code and the working
                   ' year, so a duplicated row also fails here.
                   dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("cod_tmc").Value) = codigo AndAlso CInt(r.Cells("anno").Value) = Anno).Cells("cod_tmc")
                   ans.OnForm = Dialogo(Of frmTipoMovimientoContableRegistroniif)(
                       Sub(r)
                           r.txtNom.Text = "DESPUES " & codigo
                           r.btnGuardar.PerformClick()
                       End Sub)
                   ' Modificar edits the current row, which is the one chosen above.
                   Ui.Item(f, "tsmModificar").PerformClick()
                   Ui.Pump(300)
               End Sub, DialogResult.Yes)
        Dim nombres = Tabla("SELECT nom_tmc FROM con_tipo_movimiento WHERE cod_tmc = @p0 ORDER BY anno", codigo).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0)))
        ' Ordered by anno, the previous year keeps its original name and only the working year's
        ' row is renamed.
        Assert.Equal({"ANTES " & (Anno - 1), "DESPUES " & codigo}, nombres)
    End Sub

    ''' <summary>A NIIF voucher type made from its list belongs to the working year, as the vouchers look it up.</summary>
    <Fact>
    Public Sub TipoDeComprobanteNiifNuevoGuardaElAño()
        Dim codigo = "N" & (Now.Ticks Mod 9999)
        Sql("DELETE FROM con_tipo_movimiento WHERE cod_tmc = @p0", codigo)
        Ui.Run(Sub(ans)
                   Iniciar()
                   Dim f = Ui.Show(Global.contabilidad.My.MyProject.Forms.frmTipoMovimientoContableniif)
                   ans.OnForm = Dialogo(Of frmTipoMovimientoContableRegistroniif)(
                       Sub(r)
                           r.txtCod.Text = codigo : r.txtNom.Text = "NIIF " & codigo : r.txtDes.Text = "NUEVO NIIF" : r.txtCon.Text = "0"
                           r.btnGuardar.PerformClick()
                       End Sub)
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Ui.Pump(300)
               End Sub, DialogResult.Yes)
        ' Convert.ToString turns a DBNull anno into an empty string. A missing year therefore
        ' fails as a value mismatch rather than as a cast exception.
        Assert.Equal(CStr(Anno), Convert.ToString(Valor("SELECT anno FROM con_tipo_movimiento WHERE cod_tmc = @p0", codigo)))
    End Sub

    <Fact>
    Public Sub PeriodoCerradoRechazaComprobantesConFechaEnEl()
        ' The February 2026 period is removed first, so the counts of 1 below refer only to the
        ' period saved in this run.
        Sql("DELETE FROM con_periodo_cierre WHERE fecha_inicial = @p0", New Date(2026, 2, 1))
        Dim desc = "EN PERIODO CERRADO " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' CerraToolStripMenuItem_Click: the default instance of frmPeriodoCierre
                           Dim f = Ui.Show(Global.contabilidad.My.MyProject.Forms.frmPeriodoCierre)
                           ans.OnForm = Dialogo(Of frmPeriodoCierreRegistro)(
                               Sub(r)
                                   ' The dates are typed in dd/MM/yyyy form, the format the masked
                                   ' boxes are filled with throughout these tests.
                                   r.mskFechaInicial.Text = "01/02/2026" : r.mskFechaFinal.Text = "28/02/2026"
                                   r.btnGuardar.PerformClick()
                               End Sub)
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(300)
                           Assert.Equal(1, f.dgvPeriodoCierre.Rows.Cast(Of DataGridViewRow)().Count(
                                        Function(r) CDate(r.Cells("fecha_inicial").Value) = New Date(2026, 2, 1)))
                           ' A voucher dated in the closed month is refused by its editor
                           Dim m As New frmMovContabilidad With {.Tag = "CON"}
                           Ui.Show(m)
                           ' The handler is replaced only after the period dialog has been
                           ' handled, so the next dialog claimed is the voucher editor.
                           ans.OnForm = Dialogo(Of frmMovimientoContabilidadRegistro)(
                               Sub(r)
                                   r.txtFecha.Text = "15/02/2026" : r.txtDes.Text = desc
                                   ' Debits and credits are both 10, so the voucher balances and
                                   ' the refusal can come only from its date inside the closed
                                   ' month.
                                   r.txtCodC.Text = "910505" : r.txtDeb.Text = "10" : r.btnAgregar.PerformClick()
                                   r.txtCodC.Text = "914105" : r.txtCre.Text = "10" : r.btnAgregar.PerformClick()
                                   r.btnGuardar.PerformClick()
                               End Sub)
                           Ui.Item(m, "tsmNuevo").PerformClick()
                       End Sub, DialogResult.Yes)
        Assert.Contains("No se puede realizar esta operación porque el período se encuentra cerrado.", a.Messages)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE des_enc = @p0", desc)))
        ' Exactly one period with this start date is stored, and its ide_usuario is 1.
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM con_periodo_cierre WHERE fecha_inicial = @p0 AND ide_usuario = @p1", New Date(2026, 2, 1), 1)))
    End Sub

    ''' <summary>CON-26: a start date already closed is refused, and the period entered next is still saved.</summary>
    <Fact>
    Public Sub PeriodoCerradoRepetidoNoImpideGuardarElSiguiente()
        ' These are the two start dates used by this test, and they are cleared first so that no
        ' earlier period makes October a repeat before the loop starts.
        Dim octubre = New Date(2025, 10, 1), noviembre = New Date(2025, 11, 1)
        Sql("DELETE FROM con_periodo_cierre WHERE fecha_inicial IN (@p0, @p1)", octubre, noviembre)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           Dim f = Ui.Show(Global.contabilidad.My.MyProject.Forms.frmPeriodoCierre)
                           ' October is entered twice, so the second entry is refused. November
                           ' comes after that refusal and must still be saved.
                           For Each desde In {octubre, octubre, noviembre}
                               ' The date is copied into a local, so the lambda keeps this
                               ' iteration's value.
                               Dim d = desde
                               ans.OnForm = Dialogo(Of frmPeriodoCierreRegistro)(
                                   Sub(r)
                                       ' The end date is the last day of the month. For October, 1
                                       ' Oct plus one month is 1 Nov, and minus one day gives 31
                                       ' Oct.
                                       r.mskFechaInicial.Text = Format(d, "dd/MM/yyyy") : r.mskFechaFinal.Text = Format(d.AddMonths(1).AddDays(-1), "dd/MM/yyyy")
                                       r.btnGuardar.PerformClick()
                                   End Sub)
                               Ui.Item(f, "tsmNuevo").PerformClick()
                               Ui.Pump(200)
                           Next
                       End Sub, DialogResult.Yes)
        ' The count is read before the cleanup deletes these rows. The assertions come after the
        ' cleanup, so a failing assertion does not leave the periods behind.
        Dim guardados = CInt(Valor("SELECT COUNT(*) FROM con_periodo_cierre WHERE fecha_inicial = @p0", noviembre))
        Sql("DELETE FROM con_periodo_cierre WHERE fecha_inicial IN (@p0, @p1)", octubre, noviembre)
        Assert.Contains("La fecha inicial ya se encuentra registrada.", a.Messages)
        Assert.Equal(1, guardados)
    End Sub

    <Fact>
    Public Sub TipoNiifNuevoSeGuardaYNoSeRepite()
        ' The "N" prefix is also used by the NIIF voucher-type test, but this code goes to
        ' con_tipo_niif, a different table.
        Dim codigo = "N" & (Now.Ticks Mod 9999)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ' TiposNIIFToolStripMenuItem_Click: the default instance of frmMarca
                           Dim f = Ui.Show(Global.contabilidad.My.MyProject.Forms.frmMarca)
                           ' Both names use the same code. The second save must be refused with
                           ' the duplicate-code message, and the first name must stay stored.
                           For Each nombre In {"TIPO " & codigo, "OTRO " & codigo}
                               Dim n = nombre
                               ans.OnForm = Dialogo(Of frmMarcaRegistro)(
                                   Sub(r)
                                       r.txtCodigo.Text = codigo : r.txtMarca.Text = n
                                       r.btnGuardar.PerformClick()
                                   End Sub)
                               Ui.Item(f, "tsmNuevo").PerformClick()
                               Ui.Pump(200)
                           Next
                           ' The list must show the code once the dialogs have run.
                           Assert.Contains(f.dgvMarca.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("cod_tipo").Value) = codigo)
                       End Sub, DialogResult.Yes)
        Assert.Contains("El código ya se encuentra registrado.", a.Messages)
        Assert.Equal("TIPO " & codigo, CStr(Valor("SELECT nom_tipo FROM con_tipo_niif WHERE cod_tipo = @p0", codigo)))
    End Sub

    ''' <summary>CON-30: the policy picker of a disclosure, searched with a section but no policy chosen, asks for the policy.</summary>
    <Fact>
    Public Sub SelectorDePoliticasPideLaPoliticaAntesDeBuscar()
        ' Mod 99999 gives up to five digits after the "S".
        Dim cod = "S" & (Now.Ticks Mod 99999)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ' A section is inserted with no policies, so the picker can be searched
                           ' with a section chosen but no policy.
                           Sql("INSERT INTO con_seccion_niif (cod_seccion, nom_seccion) VALUES (@p0, @p1)", cod, "SECCION " & cod)
                           Dim r = Ui.Show(Global.contabilidad.My.MyProject.Forms.frmrevelacionesRegistro)
                           ans.OnForm = Dialogo(Of frmbscseleccionar)(
                               Sub(b)
                                   ' This picks the combo entry whose ItemData is the new
                                   ' section's code. First throws if the picker does not list it.
                                   b.cbogrupo.SelectedIndex = Enumerable.Range(0, b.cbogrupo.Items.Count).First(Function(i) CStr(pg.ItemData(b.cbogrupo, i)) = cod)
                                   b.Button1.PerformClick()
                               End Sub)
                           Ui.Ctl(Of Button)(r, "btnArt").PerformClick()
                           r.Close()
                       End Sub)
        ' The run must produce exactly this one message and nothing else.
        Assert.Equal({"Debe seleccionar una politica."}, a.Messages)
    End Sub

    ''' <summary>CON-30: a policy deleted from its section goes with its rows, and the list keeps the section's other policy.</summary>
    <Fact>
    Public Sub PoliticaEliminadaSaleConSusFilasYLaListaGuardaLaOtra()
        Dim cod = "E" & (Now.Ticks Mod 99999)
        ' quedan is filled inside the run and asserted after it returns.
        Dim quedan As String() = Nothing
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           Sql("INSERT INTO con_seccion_niif (cod_seccion, nom_seccion) VALUES (@p0, @p1)", cod, "SECCION " & cod)
                           For Each p In {cod & "A", cod & "B"}
                               ' Two policies, A and B, share the new section. Each uses its own
                               ' code as its text.
                               Sql("INSERT INTO con_politicas_niif (cod_politica, cod_seccion, anno, politica) VALUES (@p0, @p1, @p2, @p0)", p, cod, Anno)
                           Next
                           ' Only policy A has a row in con_politicas_seccion_niif. Deleting A
                           ' must also remove that dependent row, which the last assertion checks.
                           Sql("INSERT INTO con_politicas_seccion_niif (cod_politica_seccion, cod_politica, cod_seccion) VALUES (@p0, @p1, @p2)", "01", cod & "A", cod)
                           Dim f = Ui.Show(Global.contabilidad.My.MyProject.Forms.frmpoliticasniif)
                           ' The section row is made current first, then policy A in the subgroup
                           ' grid.
                           f.dgvGrupo.CurrentCell = f.dgvGrupo.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("cod_seccion").Value) = cod).Cells(0)
                           f.dgvSubgrupo.CurrentCell = f.dgvSubgrupo.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = cod & "A").Cells(0)
                           Ui.Item(f, "tsmEliminar").PerformClick()
                           ' The grid's first column is read right after Eliminar, once the
                           ' confirmation is answered Yes, so it shows what the list kept.
                           quedan = f.dgvSubgrupo.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
                       End Sub, DialogResult.Yes)
        Assert.Equal({"Desea eliminar el registro seleccionado."}, a.Messages)
        ' After the deletion, the section's list holds only policy B.
        Assert.Equal({cod & "B"}, quedan)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM con_politicas_niif WHERE cod_politica = @p0", cod & "A")))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM con_politicas_seccion_niif WHERE cod_politica = @p0", cod & "A")))
    End Sub

    <Fact>
    Public Sub PeriodoDeDeterioroNuevoQuedaEnLaLista()
        ' Mod 999 keeps the code at most four characters.
        Dim codigo = "P" & (Now.Ticks Mod 999)
        Sql("DELETE FROM con_periodo_deterioro WHERE cod_periodo = @p0", codigo)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ' PeridoDeterioroToolStripMenuItem_Click: the default instance of frmperiododeterioro
                           Dim f = Ui.Show(Global.contabilidad.My.MyProject.Forms.frmperiododeterioro)
                           ans.OnForm = Dialogo(Of frmperiododeteriororegistro)(
                               Sub(r)
                                   ' The period covers days 31 to 60. The stored dia_final is
                                   ' checked below.
                                   r.txtCod.Text = codigo : r.txtdiainicial.Text = "31" : r.txtdiafinal.Text = "60"
                                   r.txtPBas.Text = "5" : r.txtLim.Text = "1"
                                   r.btnGuardar.PerformClick()
                               End Sub)
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(300)
                           Dim dgv = Ui.Ctl(Of DataGridView)(f, "dgvLista")
                           Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("cod_periodo").Value) = codigo)
                       End Sub, DialogResult.Yes)
        Assert.Equal(60, CInt(Valor("SELECT dia_final FROM con_periodo_deterioro WHERE cod_periodo = @p0", codigo)))
    End Sub

    ''' <summary>CON-27: the current-balance flag is saved per account as checked in the list.</summary>
    <Fact>
    Public Sub SaldoCorrienteGuardaLaMarcaDeCadaCuenta()
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' The S/N flag is reset to "N" on every account starting with 9 in the
                           ' working year, and cod_ter is cleared. The only "S" afterwards must
                           ' come from the dialog.
                           Sql("UPDATE contabilidad SET sal_corriente = @p1, cod_ter = @p2 WHERE anno_con = @p0 AND cod_cue LIKE @p3", Anno, "N", "", "9%")
                           ans.OnForm = Function(f)
                                            If Not TypeOf f Is frmChipConfigiracionCuenta Then Return False
                                            f.BeginInvoke(Sub()
                                                              Try
                                                                  Dim g = Ui.Ctl(Of DataGridView)(f, "dgvEstadoChip")
                                                                  ' The grid is filled by calling LlenarCuentaChip if
                                                                  ' it is still empty when the queued step runs.
                                                                  If g.RowCount = 0 Then DirectCast(f, frmChipConfigiracionCuenta).LlenarCuentaChip()
                                                                  ' Only the check box of account 91 is set. First
                                                                  ' throws if 91 is not listed.
                                                                  g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("COD_CUE").Value) = "91").Cells("chk").Value = True
                                                                  Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                              Finally
                                                                  ' IsDisposed is tested first, since the form may
                                                                  ' already have disposed itself when Aceptar closed
                                                                  ' it.
                                                                  If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                                              End Try
                                                          End Sub)
                                            Return True
                                        End Function
                           ' tsmSaldoCorriente: the dialog as the menu handler opens it
                           Try
                               Global.contabilidad.My.MyProject.Forms.frmChipConfigiracionCuenta.ShowDialog()
                           Catch ex As ObjectDisposedException ' the form disposes itself on FormClosed; Mono's modal loop then reads its handle
                           End Try
                       End Sub, DialogResult.Yes)
        Assert.Contains("Desea guardar los cambios realizados?.", a.Messages)
        ' Each account code under 9 maps to its stored flag, read after the save.
        Dim estado = Tabla("SELECT cod_cue, sal_corriente FROM contabilidad WHERE anno_con = @p0 AND cod_cue LIKE @p1 ORDER BY cod_cue", Anno, "9%").Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r(0)), Function(r) CStr(r(1)))
        ' every listed account (levels 1 to 4) keeps the state of its own check box
        Assert.Equal("S", estado("91"))
        ' Every other listed account must stay "N", so the save writes each row's own check rather
        ' than spreading 91's check to its parent or its children.
        Assert.All({"9", "910505", "911005", "914105"}, Sub(c) Assert.Equal("N", estado(c)))
    End Sub
End Class
