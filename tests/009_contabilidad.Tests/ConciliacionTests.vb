''' <summary>CON-11: bank reconciliation by cheques: year and month, kind, cash/bank account, then mark a movement.</summary>
Public Class ConciliacionTests
    ''' <summary>
    ''' Runs Accion(f) from a timer once Listo(f) holds (at most about 5 s): a window fills itself on Shown, which Mono
    ''' raises only once the callbacks already posted have run. The window is closed afterwards.
    ''' </summary>
    Friend Shared Sub AlEstarListo(f As Form, Listo As Func(Of Form, Boolean), Accion As Action(Of Form))
        ' The timer ticks on the UI message loop, so AlEstarListo returns at once and the caller's
        ' OnForm can finish before the window is shown. Each tick is 50 ms, so the cap of 100
        ' ticks gives the roughly 5 s limit.
        Dim t As New Timer With {.Interval = 50}
        Dim n As Integer
        AddHandler t.Tick, Sub()
                               n += 1
                               ' Polling continues only while the form is alive, not ready and
                               ' under 100 ticks. On the 100th tick n < 100 is false, so Accion
                               ' runs even if Listo never held.
                               If Not f.IsDisposed AndAlso Not Listo(f) AndAlso n < 100 Then Return
                               ' The timer is stopped and disposed before Accion runs. Accion can
                               ' pump messages through PerformClick and modal dialogs, so a live
                               ' timer could re-enter this handler.
                               t.Stop() : t.Dispose()
                               Try
                                   If Not f.IsDisposed Then Accion(f)
                               Finally
                                   ' The Finally block closes the window even when Accion throws.
                                   ' The IsDisposed and Visible checks skip windows that Accion
                                   ' already closed, for example through btnAceptar.
                                   If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                               End Try
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' The test runs twice: once with the third party on the cash line and once with an empty code.
    ''' </summary>
    <Theory>
    <InlineData("800800")>
    <InlineData("")>
    Public Sub ConciliarMarcaElMovimientoConElMesYAño(Tercero As String)
        ' The Ticks suffix makes the description unique on each run, because the inserted rows are
        ' never deleted.
        Dim desc = "CONCILIAR " & Now.Ticks
        Dim ideDet As Integer
        Dim titulo As String = ""
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ' Each new key is MAX + 1, and COALESCE turns an empty table into 1.
                           ' ideDet is the cash debit line and ideDet + 1 is the sales credit
                           ' line.
                           Dim id = CInt(Valor("SELECT COALESCE(MAX(id_enc), 0) + 1 FROM con_encabezado_movimiento"))
                           ideDet = CInt(Valor("SELECT COALESCE(MAX(ide_det), 0) + 1 FROM con_detalle_movimiento"))
                           ' a customer's cheque (CH-id) consigned into cash; a bank line may have no third party
                           Sql("INSERT IGNORE INTO tercero (cod_ter, nit_ter, nom_ter) VALUES (@p0, @p0, @p1)", "800800", "CLIENTE DE CONCILIACION")
                           ' The header's num_enc equals id and its document number is "CH-" & id.
                           ' The value 120 fills vlr_doc, deb_enc and cre_enc, so the header
                           ' balances.
                           Sql("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, des_enc, num_doc, vlr_doc, deb_enc, cre_enc) VALUES (@p0, @p0, @p2, @p3, @p1, @p4, @p5, @p5, @p5)", id, desc, "CON", New Date(2026, 5, 14), "CH-" & id, 120)
                           ' This is the movement the test reconciles: a debit of 120 on 110505
                           ' with reg_det "N". After the check, reg_det must read "S".
                           Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, des_det, deb_det, cre_det, cod_ter, reg_det) VALUES (@p0, @p1, @p4, @p5, @p6, @p5, @p2, @p7, @p8, @p3, @p9)", ideDet, id, desc, Tercero, 1, "110505", "CAJA GENERAL", 120, 0, "N")
                           ' The credit of 120 on 413505 has no third party and balances the 120
                           ' debit.
                           Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, des_det, deb_det, cre_det, cod_ter, reg_det) VALUES (@p0, @p1, @p3, @p4, @p5, @p4, @p2, @p6, @p7, @p8, @p9)", ideDet + 1, id, desc, 2, "413505", "VENTA DE MERCANCIAS", 0, 120, "", "N")
                           ' OnForm returns True for each dialog this test drives and False for
                           ' any other form. The windows arrive in order: year and month, kind,
                           ' account, then the cheques window.
                           ans.OnForm = Function(f)
                                            Select Case True
                                                Case TypeOf f Is frmSeleccionarAno
                                                    AlEstarListo(f, Function(x) True, Sub(x)
                                                                                          Dim s = DirectCast(x, frmSeleccionarAno)
                                                                                          s.txtAno.Text = CStr(Anno)
                                                                                          ' MonthName(5, False) is the full month name that
                                                                                          ' the combo lists. Month 5 matches the voucher's
                                                                                          ' date and the mes_conciliado asserted below.
                                                                                          pg.f_intEncontrarCombo(s.cboMes, MonthName(5, False))
                                                                                          Ui.Ctl(Of Button)(s, "btnAceptar").PerformClick()
                                                                                      End Sub)
                                                    Return True
                                                Case TypeOf f Is frmTipoConciliacion
                                                    AlEstarListo(f, Function(x) True, Sub(x)
                                                                                          Ui.Ctl(Of RadioButton)(x, "optOpcion_0").Checked = True
                                                                                          Ui.Ctl(Of Button)(x, "btnAceptar").PerformClick()
                                                                                      End Sub)
                                                    Return True
                                                Case TypeOf f Is frmSelCueConciliacion
                                                    AlEstarListo(f, Function(x) True, Sub(x)
                                                                                          Dim g = DirectCast(x, frmSelCueConciliacion).dgvCuenta
                                                                                          ' First throws if account 110505 is not listed, and
                                                                                          ' the test then fails.
                                                                                          g.CurrentCell = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("cod_cue").Value) = "110505").Cells("cod_cue")
                                                                                          Ui.Ctl(Of Button)(x, "btnAceptar").PerformClick()
                                                                                      End Sub)
                                                    Return True
                                                ' Only frmChequesConciliacion falls out of the
                                                ' Select to the code below. Every form not named
                                                ' above is refused here.
                                                Case Not TypeOf f Is frmChequesConciliacion
                                                    Return False
                                            End Select
                                            ' the account's movements up to the month's end are listed when the window is shown; the fill ends with its count
                                            AlEstarListo(f, Function(x) DirectCast(x, frmChequesConciliacion).stbTotal.Text.StartsWith("Se encontraron"),
                                                         Sub(x)
                                                             Dim c = DirectCast(x, frmChequesConciliacion)
                                                             ' The window title is kept for the assertion after
                                                             ' Ui.Run.
                                                             titulo = x.Text
                                                             ' The row is found by ide_det. First throws if the
                                                             ' month-end listing left the line out.
                                                             Dim fila = c.dgvMovimiento.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("Ide_Det").Value) = ideDet)
                                                             c.dgvMovimiento.CurrentCell = fila.Cells("num_enc")
                                                             ' Checking chkConciliar acts on the current row.
                                                             ' That is why CurrentCell is moved to the row first.
                                                             c.chkConciliar.Checked = True
                                                         End Sub)
                                            Return True
                                        End Function
                           ' Clicking the main menu item starts the chain of dialogs handled
                           ' above.
                           Ui.Item(Global.contabilidad.My.MyProject.Forms.mdiContabilidad, "tsmConciliacionBancos").PerformClick()
                       End Sub)
        ' The Ui messages are joined into the failure text so that a failing run shows what the
        ' program reported.
        Assert.True(titulo.StartsWith("Cuenta --> 110505"), titulo & " | " & String.Join(" | ", a.Messages))
        ' The reconciliation is read back from the database: reg_det, then month, then year.
        Dim d = Tabla("SELECT reg_det, mes_conciliado, año_conciliado FROM con_detalle_movimiento WHERE ide_det = @p0", ideDet).Rows(0)
        Assert.True(CStr(d(0)) = "S", String.Join(" | ", a.Messages))
        Assert.Equal(5, CInt(d(1)))
        Assert.Equal(Anno, CInt(d(2)))
        Assert.Empty(a.Messages)
    End Sub
End Class
