''' <summary>
''' Budget (CON-23), exogenous information (CON-22) and withholdings by month (CON-20) from the main form's menu.
''' </summary>
Public Class MenuPresupuestoTests
    Private Shared Sub PresupuestoDePrueba(Anno As Integer, Codigo As String)
        Sql("DELETE FROM presupuesto WHERE cod_cue = @p0", Codigo)
        Sql("INSERT INTO presupuesto (anno_pre, cod_cue, cod_depende, nom_cue, rec_mov, tip_presupuesto, cla_presupuesto, nat_cue, tip_cuenta, niv_cuenta) " &
            "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p5, @p6, @p7, @p8)", Anno, Codigo, "-", "GASTOS DE PRUEBA", "S", "Gastos", "D", "A", 1)
    End Sub

    <Fact>
    Public Sub PresupuestoSeListaYSeCopiaAUnAñoNuevo()
        Dim cod = "P" & (Now.Ticks Mod 999999)
        ' Ticks Mod 50 gives 0 to 49, so the target year falls between 2027 and 2076. That year is
        ' emptied first, so the row counts compared at the end hold only rows the copy made.
        Dim nuevo = 2027 + CInt(Now.Ticks Mod 50)
        Sql("DELETE FROM presupuesto WHERE anno_pre = @p0", nuevo)
        PresupuestoDePrueba(Anno, cod)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ' Should frmSeleccionarAno open when the budget menu item is clicked,
                           ' it is answered with the test year and accepted, so the budget window
                           ' lists that year.
                           ans.OnForm = MenuConfiguracionTests.Dialogo(Of frmSeleccionarAno)(Sub(s)
                                                                                               s.txtAno.Text = CStr(Anno)
                                                                                               Ui.Ctl(Of Button)(s, "btnAceptar").PerformClick()
                                                                                           End Sub)
                           MenuComprobantesTests.Clic("tsmPresupuesto")
                           Dim f = MenuComprobantesTests.Mdi.MdiChildren.OfType(Of frmPresupuesto)().Single()
                           ' rbtBuscar_0 with the test code must return exactly one row, the
                           ' account inserted by PresupuestoDePrueba.
                           f.rbtBuscar_0.Checked = True : f.txtCodigo.Text = cod
                           f.btnBuscar_Click(Nothing, Nothing)
                           Assert.Equal(1, f.dgvPlanContable.Rows.Count)
                           f.Close()
                           ' The copy dialog is set to copy from the test year into the empty
                           ' target year.
                           ans.OnForm = MenuConfiguracionTests.Dialogo(Of frmCrearPresupuesto)(Sub(c)
                                                                                                 c.txtAñoAnterior.Text = CStr(Anno) : c.txtAñoNuevo.Text = CStr(nuevo)
                                                                                                 c.btnAceptar.PerformClick()
                                                                                             End Sub)
                           MenuComprobantesTests.Clic("CrearPresupuestoToolStripMenuItem")
                       End Sub, DialogResult.Yes)
        Assert.Contains("El proceso terminó satisfactoriamente.", a.Messages)
        Assert.Equal("GASTOS DE PRUEBA", CStr(Valor("SELECT nom_cue FROM presupuesto WHERE anno_pre = @p0 AND cod_cue = @p1", nuevo, cod)))
        ' Equal counts mean every row of the source year was copied, not only the test account.
        Assert.Equal(CInt(Valor("SELECT COUNT(*) FROM presupuesto WHERE anno_pre = @p0", Anno)), CInt(Valor("SELECT COUNT(*) FROM presupuesto WHERE anno_pre = @p0", nuevo)))
    End Sub

    ''' <summary>The search by third party lists the budget accounts of that third party alone.</summary>
    <Fact>
    Public Sub BusquedaPorTerceroListaSoloSusCuentas()
        Dim cod = "T" & (Now.Ticks Mod 999999)
        ' Two accounts are made, cod and cod & "1". Only the first gets cod_ter: @p0 sets both the
        ' third party and the account filter to cod.
        PresupuestoDePrueba(Anno, cod) : PresupuestoDePrueba(Anno, cod & "1")
        Sql("UPDATE presupuesto SET cod_ter = @p0 WHERE cod_cue = @p0", cod)
        Dim filas As String() = Nothing
        Ui.Run(Sub()
                   Iniciar()
                   Dim f = Ui.Show(Global.contabilidad.My.MyProject.Forms.frmPresupuesto)
                   ' rbtBuscar_2 searches by third party. The expected result is only cod, so the
                   ' second account, whose code starts with the same text but has no third party,
                   ' must not appear.
                   f.rbtBuscar_2.Checked = True : f.txtCodTercero.Text = cod
                   f.btnBuscar_Click(Nothing, Nothing)
                   filas = f.dgvPlanContable.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("cod_cue").Value)).ToArray()
               End Sub)
        Assert.Equal({cod}, filas)
    End Sub

    ''' <summary>A new group named, then a new account below it whose name box is left empty: nothing is saved under the group's name.</summary>
    <Fact>
    Public Sub CuentaNuevaSinNombreNoTomaElNombreDelGrupo()
        ' Every class-8 account of the year is removed, so 8705 cannot exist beforehand. Class "8"
        ' is then recreated with rec_mov "N".
        Sql("DELETE FROM presupuesto WHERE anno_pre = @p0 AND cod_cue LIKE @p1", Anno, "8%")
        Sql("INSERT INTO presupuesto (anno_pre, cod_cue, cod_depende, nom_cue, rec_mov, tip_presupuesto, cla_presupuesto, nat_cue, tip_cuenta, niv_cuenta) " &
            "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p5, @p6, @p7, @p8)", Anno, "8", "-", "CLASE DE PRUEBA", "N", "Gastos", "D", "M", 1)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ans.OnForm = MenuConfiguracionTests.Dialogo(Of frmNueCuentaPresupuesto)(Sub(f)
                                                                                                     ' Each field is typed, then its Leave handler is
                                                                                                     ' called by name, because Leave does not fire
                                                                                                     ' without focus. The order is class, group, group
                                                                                                     ' name, account, then an empty account name. Class
                                                                                                     ' 8, group 7 and account 05 make the code 8705
                                                                                                     ' checked at the end.
                                                                                                     For Each s In {({"txtCla", "8"}), ({"txtGru", "7"}), ({"txtNom_1", "GRUPO NUEVO"}), ({"txtCue", "05"}), ({"txtNom_2", ""})}
                                                                                                         Ui.Ctl(Of Control)(f, s(0)).Text = s(1)
                                                                                                         Ui.Invoke(f, s(0) & "_Leave", f, EventArgs.Empty)
                                                                                                     Next
                                                                                                     Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                                                                 End Sub)
                           ' tsmNuevo_Click of the budget
                           Global.contabilidad.My.MyProject.Forms.frmNueCuentaPresupuesto.ShowDialog()
                       End Sub, DialogResult.Yes)
        Assert.Contains("Debe ingrese el nombre de la cuenta contable.", a.Messages)
        ' The rejection message alone is not enough: no row for 8705 may have been written either,
        ' whether under the group's name or any other.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM presupuesto WHERE anno_pre = @p0 AND cod_cue = @p1", Anno, "8705")))
    End Sub

    <Fact>
    Public Sub SaldosInicialesDePresupuestoSeRegistranUnaVezPorAño()
        Dim desc = "SALDO PRESUPUESTO " & Now.Ticks
        ' All opening-balance vouchers of type SIP are cleared first. Otherwise the first tsmNuevo
        ' click would already meet the "already exists" rule and save nothing.
        Sql("DELETE FROM con_detalle_movimiento_sal_ini WHERE id_enc IN (SELECT id_enc FROM con_encabezado_movimiento_sal_ini WHERE cod_tmc = @p0)", "SIP")
        Sql("DELETE FROM con_encabezado_movimiento_sal_ini WHERE cod_tmc = @p0", "SIP")
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           MenuComprobantesTests.Clic("SaldosInicialesToolStripMenuItem")
                           Dim f = MenuComprobantesTests.Mdi.MdiChildren.OfType(Of frmMovPresupuestoSaldoInicial)().Single()
                           Assert.Equal("SIP", CStr(f.Tag))
                           ' A balanced opening voucher dated 01/01/2026, with 900 on the debit
                           ' side of 910505 and 900 on the credit side of 914105.
                           ans.OnForm = MenuComprobantesTests.Registrar(Of frmMovimientopresupuestoSaldoInicialRegistro)(desc, "01/01/2026", {"910505", "900", ""}, {"914105", "", "900"})
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           f.Close()
                       End Sub)
        Assert.Equal({"Ya existe el movimiento de saldo inicial, por lo tanto no se puede registrar más movimientos de este tipo. "}, a.Messages.ToArray())
        Dim enc = Tabla("SELECT * FROM con_encabezado_movimiento_sal_ini WHERE des_enc = @p0", desc)
        ' Single proves only one header was saved under this description. Its debit total equals
        ' the 900 typed.
        Assert.Equal("SIP", CStr(enc.Rows.Cast(Of DataRow)().Single()("cod_tmc")))
        Assert.Equal(900.0, CDbl(enc.Rows(0)("deb_enc")))
    End Sub

    <Fact>
    Public Sub InformacionExogenaExportaLosIngresosPorTercero()
        Dim desc = "VENTA EXOGENA " & Now.Ticks
        Dim cli = MenuInformesTests.Tercero("CLIENTE EXOGENA")
        ' A fresh identification number, "8" followed by at most eight digits, so the exported row
        ' can be found by it alone.
        Dim nit = "8" & (Now.Ticks Mod 99999999)
        Sql("UPDATE tercero SET num_identificacion = @p1, ide_tipo_identificacion = @p2, pri_nombre = @p3 WHERE cod_ter = @p0", cli, nit, "13", "ANA")
        ' The start time bounds the file search at the end to files written during this test, with
        ' one second of slack.
        Dim desde = Now
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           MenuComprobantesTests.Clic("tsbFacturaVenta")
                           Dim f = MenuComprobantesTests.Mdi.MdiChildren.OfType(Of frmMovContabilidadFactura)().Single()
                           ' Returning False leaves other forms to the default handling.
                           ' BeginInvoke defers the filling until the dialog's own message loop is
                           ' running. If the dialog is still visible after saving, it is cancelled
                           ' so that ShowDialog returns and the test does not hang.
                           ans.OnForm = Function(r)
                                            If Not TypeOf r Is frmMovimientoContabilidadFacturaRegistro Then Return False
                                            Dim reg = DirectCast(r, frmMovimientoContabilidadFacturaRegistro)
                                            reg.BeginInvoke(Sub()
                                                                reg.txtDes.Text = desc : reg.txtFecha.Text = "12/03/2026"
                                                                ' Both lines carry the same third party, 1500
                                                                ' debited to 130505 and 1500 credited to 413505, so
                                                                ' the exported income for that third party is 1500.
                                                                reg.txtCodC.Text = "130505" : reg.txtCodTer.Text = cli : reg.txtDeb.Text = "1500" : reg.btnAgregar.PerformClick()
                                                                reg.txtCodC.Text = "413505" : reg.txtCodTer.Text = cli : reg.txtCre.Text = "1500" : reg.btnAgregar.PerformClick()
                                                                reg.btnGuardar.PerformClick()
                                                                If reg.Visible Then reg.DialogResult = DialogResult.Cancel
                                                            End Sub)
                                            Return True
                                        End Function
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           f.Close()
                           ans.OnForm = MenuConfiguracionTests.Dialogo(Of frmInformacionExogena)(Sub(x)
                                                                                                   ' Exogenous report for year 2026 with the rbt1007
                                                                                                   ' option chosen.
                                                                                                   x.txtAño.Text = "2026" : x.rbt1007.Checked = True
                                                                                                   Ui.Ctl(Of Button)(x, "btnAceptar").PerformClick()
                                                                                               End Sub)
                           MenuComprobantesTests.Clic("InformaciònExogenaToolStripMenuItem")
                       End Sub)
        Assert.Empty(a.Messages)
        ' Single requires exactly one exogena_*.xls file in the temp folder written since the test
        ' began. It is read as tab-separated text lines.
        Dim hoja = IO.Directory.GetFiles(IO.Path.GetTempPath(), "exogena_*.xls").Where(Function(p) IO.File.GetLastWriteTime(p) >= desde.AddSeconds(-1)).
                   Select(Function(p) IO.File.ReadAllLines(p)).Single()
        ' The row is found by the identification number enclosed in tabs, so a longer number that
        ' contains it does not match.
        Dim fila = hoja.Single(Function(l) l.Contains(vbTab & nit & vbTab)).Split(CChar(vbTab))
        Assert.Equal("4001", fila(0))
        ' From the tenth column on, some cell must start with 1500. First throws if none does.
        Assert.Contains("1500", fila.Skip(9).First(Function(c) c.StartsWith("1500")))
    End Sub

    <Fact>
    Public Sub RetencionesPorMesSumanLasCuentasDeRetencion()
        Dim cod = "RM" & (Now.Ticks Mod 99999)
        Dim desc = "RETENCION MES " & Now.Ticks
        Dim filas As List(Of DataRow) = Nothing
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Sql("DELETE FROM con_retencion WHERE cod_cue = @p0", "911005")
                           ' Withholding setup for account 911005 in the test year, with a base
                           ' percentage of 100, a lower limit of 0 and a rate of 1.
                           Sql("INSERT INTO con_retencion (anno_ret, cod_ret, cod_cue, nom_cue, por_bas, lim_inf, por_apl) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", Anno, cod, "911005", "BANCO DE PRUEBA", 100, 0, 1)
                           ReportesTests.Comprobante(desc, New Date(2026, 4, 20), 40)
                           ' The detail lines of the voucher just made are moved from 910505 to
                           ' 911005, so the withholding account has a 40 debit in April.
                           Sql("UPDATE con_detalle_movimiento SET cod_cue = @p1, nom_cue = @p2 WHERE des_det = @p0 AND cod_cue = @p3", desc, "911005", "BANCO DE PRUEBA", "910505")
                           ans.OnForm = Function(f)
                                            If Not TypeOf f Is frmRetencionesPorMes Then Return False
                                            f.BeginInvoke(Sub()
                                                              ' The grid's DataTable rows are copied out before
                                                              ' the form closes, so they can be checked after Run
                                                              ' returns.
                                                              filas = DirectCast(Ui.Ctl(Of DataGridView)(f, "dgv").DataSource, DataTable).Rows.Cast(Of DataRow)().ToList()
                                                              f.Close()
                                                          End Sub)
                                            Return True
                                        End Function
                           MenuComprobantesTests.Clic("RetencionesPorMesToolStripMenuItem")
                       End Sub)
        Assert.Empty(a.Messages)
        ' April debits for 911005 are summed across all rows. The total may exceed 40 because
        ' earlier runs leave their vouchers in place.
        Dim abril = filas.Where(Function(r) CInt(r("mes")) = 4 AndAlso CStr(r("cod_cue")) = "911005").Sum(Function(r) CDbl(r("debito")))
        Assert.True(abril >= 40)
        ' The report's April total must equal the debit sum taken straight from the view for the
        ' same account, month and year.
        Assert.Equal(CDbl(Valor("SELECT SUM(deb_det) FROM view_con_encabezado_detalle WHERE cod_cue = @p1 AND MONTH(fec_enc) = @p2 AND YEAR(fec_enc) = @p0", Anno, "911005", 4)), abril)
    End Sub
End Class
