''' <summary>
''' Reports and windows reached through the shared selectors (frmRangos, frmSeleccionarAno): the ledger between dates
''' (CON-14) and the chart of accounts (CON-01). The report viewer (frmReporteNet) receives the rows the program computed.
''' </summary>
Public Class ReportesTests
    ''' <summary>A balanced voucher (of type CON unless Tipo says) on the given day, written straight to the tables; its revenue
    ''' line carries Tercero when given.</summary>
    Friend Shared Sub Comprobante(Descripcion As String, Fecha As Date, Valor As Double, Optional Tipo As String = "CON", Optional Tercero As String = Nothing)
        ' The header id is the largest existing one plus one, or 1 on an empty table. Test
        ' parallelization is off for the assembly, so no other test inserts between this read and
        ' the insert.
        Dim id = CInt(Empresa.Valor("SELECT COALESCE(MAX(id_enc), 0) + 1 FROM con_encabezado_movimiento"))
        ' This is the largest detail id, or 0 when there is none. The voucher's two lines take det
        ' + 1 and det + 2.
        Dim det = CInt(Empresa.Valor("SELECT COALESCE(MAX(ide_det), 0) FROM con_detalle_movimiento"))
        ' @p3 fills vlr_doc, deb_enc and cre_enc alike, so the header's debits equal its credits;
        ' num_enc reuses the id.
        Sql("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, des_enc, vlr_doc, deb_enc, cre_enc) VALUES (@p0, @p0, @p4, @p1, @p2, @p3, @p3, @p3)",
            id, Fecha, Descripcion, Valor, Tipo)
        ' The first line, item 1, debits the cash account 910505 by Valor (@p3) and credits @p7,
        ' which is 0. Its NIIF code and name repeat the local ones.
        Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det) " &
            "VALUES (@p0, @p1, @p4, @p5, @p6, @p5, @p6, @p2, @p3, @p7)", det + 1, id, Descripcion, Valor, 1, "910505", "CAJA DE PRUEBA", 0)
        ' The second line, item 2, credits the revenue account 914105 by Valor, balancing the
        ' first. If turns a missing Tercero into DBNull, so cod_ter is stored as SQL NULL rather
        ' than left with no parameter value.
        Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, cod_ter) " &
            "VALUES (@p0, @p1, @p4, @p5, @p6, @p5, @p6, @p2, @p7, @p3, @p8)", det + 2, id, Descripcion, Valor, 2, "914105", "INGRESOS DE PRUEBA", 0, If(Tercero, CObj(DBNull.Value)))
    End Sub

    ''' <summary>Handles the modal forms of a report: fills the selector, keeps the report's rows, closes the viewer.</summary>
    Friend Shared Function Informe(Selector As Action(Of Form), Filas As List(Of DataRow)) As Func(Of Form, Boolean)
        ' The returned handler claims every form by returning True. The report viewer is told
        ' apart by type and every other form goes to Selector, so Selector's cast assumes the
        ' selector is the only other form that appears.
        Return Function(f)
                   If TypeOf f Is frmReporteNet Then
                       ' The viewer's rows are copied into the caller's list before it closes,
                       ' because the test asserts on them after Ui.Run returns and the form is
                       ' gone.
                       Filas.AddRange(DirectCast(f, frmReporteNet).g_Reporte.Rows.Cast(Of DataRow)())
                       ' Closing is posted with BeginInvoke so it runs from the form's own message
                       ' loop once ShowDialog has started, not inside the handler.
                       f.BeginInvoke(Sub() f.Close())
                       Return True
                   End If
                   ' The selector is likewise filled and accepted from a posted call.
                   f.BeginInvoke(Sub()
                                     Selector(f)
                                     ' If accepting does not close the selector, it is closed here
                                     ' so its ShowDialog returns and the test can end.
                                     If f.Visible Then f.Close()
                                 End Sub)
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub AuxiliaresEntreFechasListanLosMovimientosDelRango()
        ' Ticks make the description unique, so rows from vouchers left by earlier runs are
        ' filtered out at the end.
        Dim desc = "AUXILIAR " & Now.Ticks
        Dim filas As New List(Of DataRow)
        ' a.Messages collects the texts of message boxes shown while the body runs.
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' This voucher is inside the range: 250 on 10 March, giving two detail
                           ' lines.
                           Comprobante(desc, New Date(2026, 3, 10), 250)
                           ' This voucher is outside the range. Its description also starts with
                           ' desc, so the count of 2 below holds only if the April lines are left
                           ' out.
                           Comprobante(desc & " FUERA", New Date(2026, 4, 10), 70)
                           ans.OnForm = Informe(Sub(f)
                                                    Dim r = DirectCast(f, frmRangos)
                                                    ' Dates are day-first, matching the Colombian
                                                    ' culture that Iniciar sets; the range covers the
                                                    ' whole of March.
                                                    r.mskFecIni.Text = "01/03/2026" : r.mskFecFin.Text = "31/03/2026"
                                                    Ui.Ctl(Of Button)(r, "btnAceptar").PerformClick()
                                                End Sub, filas)
                           ' tsmAuxiliaresEntreFechas_Click
                           Global.contabilidad.My.MyProject.Forms.frmRangos.blnImpAuxiliaresConta = True
                           ' The flag set just before this chooses the ledger among the reports
                           ' frmRangos serves, as the menu handler does.
                           Global.contabilidad.My.MyProject.Forms.frmRangos.ShowDialog()
                       End Sub)
        Assert.Empty(a.Messages)
        ' StartsWith keeps the lines of both vouchers, so the April one would show here if the
        ' range were not applied.
        Dim mias = filas.Where(Function(r) CStr(r("des_movimiento")).StartsWith(desc)).ToList()
        Assert.Equal(2, mias.Count)
        Assert.All(mias, Function(r) CDate(r("fec_encabezado")).Month = 3)
        ' Only the cash line of the March voucher has a debit: 250 on 910505. The revenue line
        ' credits instead.
        Assert.Equal(250.0, mias.Where(Function(r) CStr(r("cod_cuenta")) = "910505").Sum(Function(r) CDbl(r("deb_detalle"))))
    End Sub

    ''' <summary>tsmPlanContable_Click: the flags of the main form, then the year selector answered with the working year; returns the chart.</summary>
    Private Shared Function AbrirPlanContable(ans As DialogAnswerer) As frmPlanContable
        ' Only the year selector is answered; returning False leaves other forms unclaimed by this
        ' handler.
        ans.OnForm = Function(f)
                         If Not TypeOf f Is frmSeleccionarAno Then Return False
                         f.BeginInvoke(Sub()
                                           Dim s = DirectCast(f, frmSeleccionarAno)
                                           ' The session's working year goes into the selector.
                                           s.txtAno.Text = CStr(Anno)
                                           Ui.Ctl(Of Button)(s, "btnAceptar").PerformClick()
                                       End Sub)
                         Return True
                     End Function
        With Global.contabilidad.My.MyProject.Forms.mdiContabilidad
            ' The selector serves several reports through these main-form flags. All but
            ' blnplancontable are cleared so that accepting opens the chart; blnBalanceGeneralRes
            ' is not touched here.
            .blnBalanceGeneralVeri = False : .blnBalanceCuadre = False : .blnEstadoPG = False
            .blnplancontable = True : .blnpresupuesto = False
        End With
        Global.contabilidad.My.MyProject.Forms.frmSeleccionarAno.ShowDialog()
        ' Pumping messages lets the chart form, opened after the selector is accepted, finish
        ' loading before its default instance is returned.
        Ui.Pump(300)
        Return Global.contabilidad.My.MyProject.Forms.frmPlanContable
    End Function

    <Fact>
    Public Sub PlanContableSeAbreConLasCuentasDelAño()
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Dim p = AbrirPlanContable(ans)
                           ' The chart opens as a child of the main form's default instance.
                           Assert.Same(Global.contabilidad.My.MyProject.Forms.mdiContabilidad, p.MdiParent)
                           ' The search handler is called directly with no sender or event args,
                           ' then messages are pumped so the grid fills.
                           p.btnBuscar_Click(Nothing, Nothing)
                           Ui.Pump(200)
                           ' This reads the account-code cell of every grid row.
                           Dim cuentas = p.dgvPlanContable.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("cod_cue").Value)).ToList()
                           ' Both postable accounts of the test chart must be listed.
                           Assert.Contains("910505", cuentas)
                           Assert.Contains("914105", cuentas)
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub

    ''' <summary>CON-01: an account of the eighth level is saved under its own code, below the seventh-level account.</summary>
    <Fact>
    Public Sub CuentaDeOctavoNivelSeGuardaConSuCodigo()
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' levels 3 to 7 below 91, none taking postings: 9199 > 919901 > ... > 919901010101
                           For Each c In {"9199", "919901", "91990101", "9199010101", "919901010101"}
                               ' @p4 is N for rec_mov, aux_ter, pid_ter and niif. @p6 makes every
                               ' level debit-natured and @p7 marks each as traditional.
                               Sql("INSERT INTO contabilidad (anno_con, cod_cue, cod_depende, nom_cue, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, tradicional, niif) " &
                                   "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p4, @p4, @p7, @p4)", Anno, c, c.Substring(0, c.Length - 2), "NIVEL " & c, "N", (c.Length + 2) \ 2, "D", "S")
                           Next
                           ans.OnForm = Function(f)
                                            If Not TypeOf f Is frmNueCuentaConta Then Return False
                                            ' The eight segments 9, 1, 99, 01, 01, 01, 01 and 01
                                            ' join into 91990101010101, the code read back after
                                            ' the save.
                                            f.BeginInvoke(Sub()
                                                              ' the user types each segment and leaves its box, then names the new account
                                                              For Each s In {({"txtCla", "9"}), ({"txtGru", "1"}), ({"txtCue", "99"}), ({"txtSub", "01"}), ({"txtAux", "01"}),
                                                                             ({"txtAux1", "01"}), ({"txtAux2", "01"}), ({"txtAux3", "01"})}
                                                                  ' Setting Text raises no Leave event, so each box's
                                                                  ' Leave handler is invoked by name right after, as
                                                                  ' if the user tabbed out.
                                                                  Ui.Ctl(Of Control)(f, s(0)).Text = s(1)
                                                                  Ui.Invoke(f, s(0) & "_Leave", f, EventArgs.Empty)
                                                              Next
                                                              ' This is the name box for the new level, also
                                                              ' followed by its Leave handler.
                                                              Ui.Ctl(Of Control)(f, "txtNom_7").Text = "CUENTA DE OCTAVO NIVEL"
                                                              Ui.Invoke(f, "txtNom_7_Leave", f, EventArgs.Empty)
                                                              ' Accepting saves the account. The form is closed
                                                              ' afterwards only if it is still open and not
                                                              ' disposed, so ShowDialog returns either way.
                                                              Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                              If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                                          End Sub)
                                            Return True
                                        End Function
                           ' tsmNuevo_Click of the chart of accounts
                           Global.contabilidad.My.MyProject.Forms.frmNueCuentaConta.ShowDialog()
                       End Sub, DialogResult.Yes)
        ' The save reports success through a message box, which is why this test expects a
        ' message.
        Assert.Contains("Información almacenada con éxito.", a.Messages)
        ' The eighth-level code is the 12-digit seventh-level code plus 01.
        Dim cuenta = Tabla("SELECT niv_cuenta, cod_depende, nom_cue FROM contabilidad WHERE anno_con = @p0 AND cod_cue = @p1", Anno, "91990101010101")
        ' Single fails unless exactly one chart row of the year has this code.
        Assert.Equal("CUENTA DE OCTAVO NIVEL", CStr(cuenta.Rows.Cast(Of DataRow)().Single()("nom_cue")))
        ' Values are compared as strings, so the test does not depend on the columns' types. The
        ' parent is the code less its last two digits.
        Assert.Equal({"8", "919901010101"}, {CStr(cuenta.Rows(0)("niv_cuenta")), CStr(cuenta.Rows(0)("cod_depende"))})
    End Sub

    <Fact>
    Public Sub PlanContableGuardaElNombreNuevoDeUnaClase()
        ' A unique name means a match proves this run saved it.
        Dim nombre = "CLASE DE PRUEBA " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Dim p = AbrirPlanContable(ans)
                           ' This fills the grid; the class row must be there for the Single
                           ' lookup that sets the current cell.
                           p.btnBuscar_Click(Nothing, Nothing)
                           ' Modificar on the one-character class 9: a new name, saved
                           p.dgvPlanContable.CurrentCell = p.dgvPlanContable.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("cod_cue").Value) = "9").Cells("cod_cue")
                           ' The modify dialog gets the new name and is accepted.
                           ans.OnForm = MenuConfiguracionTests.Dialogo(Of frmModificaCuentaConta)(Sub(m)
                                                                                                    m.txtNombre.Text = nombre
                                                                                                    m.btnAceptar.PerformClick()
                                                                                                End Sub)
                           ' Modificar acts on the grid's current cell, which is the row of class
                           ' 9.
                           Ui.Item(p, "tsmModificar").PerformClick()
                           ' This lets the dialog's posted code and the save run before the test
                           ' reads the table.
                           Ui.Pump(200)
                       End Sub, DialogResult.Yes)
        Assert.Equal(nombre, CStr(Valor("SELECT nom_cue FROM contabilidad WHERE anno_con = @p0 AND cod_cue = @p1", Anno, "9")))
    End Sub

    <Fact>
    Public Sub BalanceGeneralResumenSubeLosMovimientosHastaLaClase()
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' a balance-sheet class of its own (the summary lists classes 1 to 3): 3 > 39 > 390505
                           Sql("DELETE FROM contabilidad WHERE anno_con = @p0 AND cod_cue IN (@p1, @p2, @p3)", Anno, "3", "39", "390505")
                           ' Each entry is code, parent, rec_mov and level. Only 390505 takes
                           ' postings, and the class's parent is "-".
                           For Each c In {({"3", "-", "N", "1"}), ({"39", "3", "N", "2"}), ({"390505", "39", "S", "3"})}
                               ' cod_ter is the empty string, which is the value the asserts
                               ' filter contabilidad_aux by; nat_cue is C.
                               Sql("INSERT INTO contabilidad (anno_con, cod_cue, cod_depende, cod_depende_niif, nom_cue, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, cod_cue_niif, nom_cue_niif, tradicional, niif, cod_ter) " &
                                   "VALUES (@p0, @p1, @p2, @p2, @p5, @p3, @p4, @p6, @p7, @p7, @p1, @p5, @p8, @p8, @p9)", Anno, c(0), c(1), c(2), CInt(c(3)), "PATRIMONIO DE PRUEBA", "C", "N", "S", "")
                           Next
                           ' This uses the same max-plus-one id scheme as Comprobante, written
                           ' inline.
                           Dim id = CInt(Valor("SELECT COALESCE(MAX(id_enc), 0) + 1 FROM con_encabezado_movimiento"))
                           Dim det = CInt(Valor("SELECT COALESCE(MAX(ide_det), 0) FROM con_detalle_movimiento"))
                           Sql("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, des_enc, vlr_doc, deb_enc, cre_enc) VALUES (@p0, @p0, @p2, @p1, @p3, @p4, @p4, @p4)", id, New Date(2026, 3, 12), "CON", "BALANCE", 400)
                           Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det) VALUES (@p0, @p1, @p2, @p3, @p4, @p3, @p4, @p5, @p6, @p7)", det + 1, id, 1, "910505", "CAJA DE PRUEBA", "BALANCE", 400, 0)
                           ' This line credits 400 to the new equity account, balancing the cash
                           ' debit of the 12 March voucher.
                           Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det) VALUES (@p0, @p1, @p2, @p3, @p4, @p3, @p4, @p5, @p6, @p7)", det + 2, id, 2, "390505", "PATRIMONIO DE PRUEBA", "BALANCE", 0, 400)
                           BalanceGeneralResumenDeMarzo(ans, False)
                       End Sub)
        Assert.Empty(a.Messages)
        ' This sums both credit columns for an account with no third party.
        Dim cre = Function(c As String) CDbl(Valor("SELECT SUM(cre_1 + cre_2) FROM contabilidad_aux WHERE cod_cue = @p0 AND cod_ter = @p1", c, ""))
        ' The assert uses at least 400, because other movement on 390505 left by earlier runs can
        ' count as well.
        Assert.True(cre("390505") >= 400)
        ' the walk adds the movement up to the class, whose parent is "-"
        Assert.Equal(cre("390505"), cre("39"))
        Assert.Equal(cre("39"), cre("3"))
    End Sub

    ''' <summary>In the NIIF chart a movement of an earlier month climbs the NIIF parents (cod_depende_niif) into their opening columns.</summary>
    <Fact>
    Public Sub BalanceGeneralResumenNiifSubeElSaldoAnteriorPorLosPadresNiif()
        ' This gives a five-digit number from 10000 to 99999, so this run's accounts have new
        ' codes.
        Dim n = CStr(Now.Ticks Mod 90000 + 10000)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' a local chain 87n > 87n05 > 87n0505, coded in NIIF as 88n > 88n05 > 88n0505
                           For Each c In {({"", "-", "-", "N"}), ({"05", "", "", "N"}), ({"0505", "05", "05", "S"})}
                               Sql("INSERT INTO contabilidad (anno_con, cod_cue, cod_depende, cod_cue_niif, cod_depende_niif, nom_cue, nom_cue_niif, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, tradicional, niif, cod_ter) " &
                                   "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p5, @p6, @p7, @p8, @p9, @p9, @p10, @p10, @p11)", Anno, "87" & n & c(0), If(c(1) = "-", "-", "87" & n & c(1)),
                                   "88" & n & c(0), If(c(2) = "-", "-", "88" & n & c(2)), "NIIF DE PRUEBA", c(3), c(0).Length \ 2 + 2, "C", "N", "S", "")
                           Next
                           Dim id = CInt(Valor("SELECT COALESCE(MAX(id_enc), 0) + 1 FROM con_encabezado_movimiento"))
                           Dim det = CInt(Valor("SELECT COALESCE(MAX(ide_det), 0) FROM con_detalle_movimiento"))
                           ' The voucher is dated 12 February, a month before the report's March,
                           ' so it belongs in the opening columns.
                           Sql("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, des_enc, vlr_doc, deb_enc, cre_enc) VALUES (@p0, @p0, @p2, @p1, @p3, @p4, @p4, @p4)", id, New Date(2026, 2, 12), "CON", "BALANCE NIIF", 400)
                           Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, niif) VALUES (@p0, @p1, @p2, @p3, @p4, @p3, @p4, @p4, @p5, @p6, @p7)", det + 1, id, 1, "910505", "BALANCE NIIF", 400, 0, "S")
                           ' The credit line uses local code 87n0505 but NIIF code 88n0505, so
                           ' NIIF totals can reach the 88 chain only through cod_depende_niif.
                           Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, niif) VALUES (@p0, @p1, @p2, @p3, @p4, @p8, @p4, @p4, @p5, @p6, @p7)", det + 2, id, 2, "87" & n & "0505", "BALANCE NIIF", 0, 400, "S", "88" & n & "0505")
                           ' True selects the NIIF chart in the selector.
                           BalanceGeneralResumenDeMarzo(ans, True)
                       End Sub)
        Assert.Empty(a.Messages)
        ' Only the opening credit column is summed, and sums are grouped by NIIF code.
        Dim cre = Function(c As String) CDbl(Valor("SELECT SUM(cre_1) FROM contabilidad_aux WHERE cod_cue_niif = @p0 AND cod_ter = @p1", c, ""))
        ' All three levels must show 400, since the fresh codes have no other movement.
        Assert.Equal({400.0, 400.0, 400.0}, {cre("88" & n & "0505"), cre("88" & n & "05"), cre("88" & n)})
    End Sub

    ''' <summary>In the NIIF chart the month's movement leaves out the closing voucher (CCA), as the earlier months do.</summary>
    <Fact>
    Public Sub BalanceGeneralResumenNiifDejaFueraElCierreDelMes()
        Dim n = CStr(Now.Ticks Mod 90000 + 10000)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' This creates one postable account, local 87n and NIIF 88n, with "-"
                           ' as its parent in both charts.
                           Sql("INSERT INTO contabilidad (anno_con, cod_cue, cod_depende, cod_cue_niif, cod_depende_niif, nom_cue, nom_cue_niif, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, tradicional, niif, cod_ter) " &
                               "VALUES (@p0, @p1, @p2, @p3, @p2, @p4, @p4, @p5, @p6, @p7, @p8, @p8, @p5, @p5, @p9)", Anno, "87" & n, "-", "88" & n, "CIERRE NIIF", "S", 2, "C", "N", "")
                           ' A regular voucher of 400 and a closing voucher of 150 both credit
                           ' that account on 12 March.
                           For Each v In {({"CON", "400"}), ({"CCA", "150"})}
                               Dim id = CInt(Valor("SELECT COALESCE(MAX(id_enc), 0) + 1 FROM con_encabezado_movimiento"))
                               Dim det = CInt(Valor("SELECT COALESCE(MAX(ide_det), 0) FROM con_detalle_movimiento"))
                               ' id and det are read again on each pass, so the second voucher
                               ' takes ids after the first's.
                               Sql("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, des_enc, vlr_doc, deb_enc, cre_enc) VALUES (@p0, @p0, @p2, @p1, @p3, @p4, @p4, @p4)", id, New Date(2026, 3, 12), v(0), "CIERRE NIIF", CInt(v(1)))
                               Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, niif) VALUES (@p0, @p1, @p2, @p3, @p4, @p3, @p4, @p4, @p5, @p6, @p7)", det + 1, id, 1, "910505", "CIERRE NIIF", CInt(v(1)), 0, "S")
                               ' The credit line carries the NIIF code 88n, which is the code the
                               ' assert reads.
                               Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, niif) VALUES (@p0, @p1, @p2, @p3, @p4, @p8, @p4, @p4, @p5, @p6, @p7)", det + 2, id, 2, "87" & n, "CIERRE NIIF", 0, CInt(v(1)), "S", "88" & n)
                           Next
                           BalanceGeneralResumenDeMarzo(ans, True)
                           ' the closing voucher would close March for the other tests
                           Sql("DELETE FROM con_detalle_movimiento WHERE id_enc IN (SELECT id_enc FROM con_encabezado_movimiento WHERE des_enc = @p0 AND cod_tmc = @p1)", "CIERRE NIIF", "CCA")
                           Sql("DELETE FROM con_encabezado_movimiento WHERE des_enc = @p0 AND cod_tmc = @p1", "CIERRE NIIF", "CCA")
                       End Sub)
        Assert.Empty(a.Messages)
        ' The result is 400, not 550: the month's credit column counts the regular voucher and
        ' leaves out the 150 of CCA.
        Assert.Equal(400.0, CDbl(Valor("SELECT SUM(cre_2) FROM contabilidad_aux WHERE cod_cue_niif = @p0 AND cod_ter = @p1", "88" & n, "")))
    End Sub

    <Fact>
    Public Sub AuxiliarDeTercerosTotalizaPorMesCuentaYTercero()
        ' Both codes share up to eight digits; ZC sorts before ZP, so the range from cliente to
        ' proveedor takes in both.
        Dim n = Now.Ticks Mod 100000000
        Dim cliente = "ZC" & n, proveedor = "ZP" & n
        Dim filas As New List(Of DataRow)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' 914105 kept by third party, with a chart row per third party as 003 and 010 add them
                           Sql("UPDATE contabilidad SET aux_ter = @p2 WHERE anno_con = @p0 AND cod_cue = @p1", Anno, "914105", "S")
                           For Each t In {cliente, proveedor}
                               Sql("INSERT INTO tercero (cod_ter, nit_ter, nom_ter) VALUES (@p0, @p0, @p1)", t, "TERCERO " & t)
                               ' Each third party gets its own 914105 row with cod_ter set. @p3 is
                               ' S for rec_mov, niif and tradicional, and @p4 is N for aux_ter and
                               ' pid_ter.
                               Sql("INSERT INTO contabilidad (anno_con, cod_cue, cod_cue_niif, cod_depende, nom_cue, nom_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, niv_cuenta, niif, tradicional) " &
                                   "VALUES (@p0, @p1, @p1, @p1, @p2, @p2, @p3, @p4, @p4, @p5, @p6, 4, @p3, @p3)", Anno, "914105", "TERCERO " & t, "S", "N", "C", t)
                           Next
                           ' Cliente gets 40 in April, then 100 and 30 in May; proveedor gets 70
                           ' in May. Every voucher credits 914105.
                           Comprobante("AUX TERCERO", New Date(2026, 4, 10), 40, Tercero:=cliente)
                           Comprobante("AUX TERCERO", New Date(2026, 5, 15), 100, Tercero:=cliente)
                           Comprobante("AUX TERCERO", New Date(2026, 5, 20), 30, Tercero:=cliente)
                           Comprobante("AUX TERCERO", New Date(2026, 5, 15), 70, Tercero:=proveedor)
                           ans.OnForm = Informe(Sub(f)
                                                    Dim r = DirectCast(f, frmAuxiliarTercero)
                                                    r.txtAño.Text = CStr(Anno) : r.txtTerceroInicial.Text = cliente : r.txtTerceroFinal.Text = proveedor
                                                    ' The fifth month entry ends the range; the vouchers
                                                    ' fall in April and May.
                                                    r.cboMesInicio.SelectedIndex = 0 : r.cboMesFin.SelectedIndex = 4
                                                    r.btnAceptar.PerformClick()
                                                End Sub, filas)
                           ' tsmAuxiliaresDeTerceros_Click
                           Global.contabilidad.My.MyProject.Forms.frmAuxiliarTercero.ShowDialog()
                       End Sub)
        Assert.Empty(a.Messages)
        ' Each row becomes one line: third party, date, the row's credit, the month's debit and
        ' credit, then the account's and the third party's credit totals. Whole amounts print
        ' without decimals.
        Dim linea = Function(r As DataRow) String.Join(" ", CStr(r("cod_tercero")), CDate(r("fec_encabezado")).ToString("yyyy-MM-dd"), CDbl(r("credito")),
                                                       CDbl(r("deb_mes")), CDbl(r("cre_mes")), CDbl(r("cre_cuenta")), CDbl(r("cre_tercero")))
        ' Worked example: cliente's May credit is 100 + 30 = 130 and its total is 40 + 100 + 30 =
        ' 170. Proveedor shows 70 throughout, and nothing is debited, so deb_mes is 0.
        Assert.Equal({cliente & " 2026-04-10 40 0 40 170 170", cliente & " 2026-05-15 100 0 130 170 170", cliente & " 2026-05-20 30 0 130 170 170",
                      proveedor & " 2026-05-15 70 0 70 70 70"}, filas.OrderBy(Function(r) CStr(r("cod_tercero"))).ThenBy(Function(r) CDate(r("fec_encabezado"))).Select(linea))
    End Sub

    ''' <summary>Runs Balance General Resumen for March of the working year, as tsmBalanceGeneralResumen_Click does, on the
    ''' NIIF chart when Niif.</summary>
    Private Shared Sub BalanceGeneralResumenDeMarzo(ans As DialogAnswerer, Niif As Boolean)
        ' The viewer is closed unread, since the tests check contabilidad_aux instead.
        ans.OnForm = Function(f)
                         If TypeOf f Is frmReporteNet Then f.BeginInvoke(Sub() f.Close()) : Return True
                         f.BeginInvoke(Sub()
                                           Dim s = DirectCast(f, frmSeleccionarAno)
                                           ' Exactly one of the two radio buttons is checked,
                                           ' choosing either the NIIF or the local chart.
                                           s.txtAno.Text = CStr(Anno) : s.rbtsi.Checked = Niif : s.rbtno.Checked = Not Niif
                                           ' March is selected by its month name, which MonthName
                                           ' gives in the culture set by Iniciar.
                                           pg.f_intEncontrarCombo(s.cboMes, MonthName(3, False))
                                           Ui.Ctl(Of Button)(s, "btnAceptar").PerformClick()
                                           ' The selector is closed here if accepting left it
                                           ' open, so ShowDialog returns.
                                           If f.Visible Then f.Close()
                                       End Sub)
                         Return True
                     End Function
        ' tsmBalanceGeneralResumen_Click, with the NIIF chart when Niif
        With Global.contabilidad.My.MyProject.Forms.mdiContabilidad
            ' As the menu handler does, the chart and budget modes are turned off and the summary
            ' balance is turned on.
            .blnplancontable = False : .blnpresupuesto = False : .blnBalanceGeneralRes = True
        End With
        Global.contabilidad.My.MyProject.Forms.frmSeleccionarAno.blnImpBalanceGralRes = True
        Global.contabilidad.My.MyProject.Forms.frmSeleccionarAno.ShowDialog()
        ' The flag is reset afterwards on the shared default instance. AbrirPlanContable clears
        ' the other flags but not this one, so it would otherwise stay set for later tests.
        Global.contabilidad.My.MyProject.Forms.mdiContabilidad.blnBalanceGeneralRes = False
    End Sub
End Class
