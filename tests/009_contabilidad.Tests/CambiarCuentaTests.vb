''' <summary>CON-13: replacing an account in every movement of a year.</summary>
Public Class CambiarCuentaTests
    <Fact>
    Public Sub CambiarCuentaContableMueveTodosLosMovimientosDelAño()
        ' The Ticks suffix makes the description unique, so every query by des_enc or des_det sees
        ' only this run's voucher.
        Dim desc = "CAMBIO CUENTA " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' Every movement on 911005 is cleared first, so the zero count asserted
                           ' after the change depends only on what this run created.
                           Sql("DELETE FROM con_detalle_movimiento WHERE cod_cue = @p0", "911005")
                           ' The voucher's 910505 line is then moved to 911005 directly in the
                           ' table. This gives the form a movement on 911005 to move back to
                           ' 910505.
                           ReportesTests.Comprobante(desc, New Date(2026, 5, 5), 40)
                           Sql("UPDATE con_detalle_movimiento SET cod_cue = @p1, nom_cue = @p2 WHERE des_det = @p0 AND cod_cue = @p3", desc, "911005", "BANCO DE PRUEBA", "910505")
                           ans.OnForm = Function(f)
                                            ' The handler claims only the change-account dialog
                                            ' and fills it later through BeginInvoke, since
                                            ' ShowDialog below blocks until the dialog closes.
                                            If Not TypeOf f Is frmCambiarCuentaContable Then Return False
                                            f.BeginInvoke(Sub()
                                                              Dim c = DirectCast(f, frmCambiarCuentaContable)
                                                              c.txtAno.Text = CStr(Anno)
                                                              c.txtCuentaAnterior.Text = "911005"
                                                              c.txtCuentaNueva.Text = "910505"
                                                              Ui.Ctl(Of Button)(c, "btnAceptar").PerformClick()
                                                              ' The dialog is closed if Aceptar leaves it open, so
                                                              ' ShowDialog returns.
                                                              If c.Visible Then c.Close()
                                                          End Sub)
                                            Return True
                                        End Function
                           ' CambiarCuentaContableToolStripMenuItem_Click
                           Global.contabilidad.My.MyProject.Forms.frmCambiarCuentaContable.ShowDialog()
                       End Sub)
        Assert.Contains("Cambio realizado con éxito...", a.Messages)
        ' No movement of any voucher may remain on 911005 after the change.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM con_detalle_movimiento WHERE cod_cue = @p0", "911005")))
        ' The voucher's two lines must be found on 910505 and 914105 again.
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM view_con_encabezado_detalle WHERE des_enc = @p0 AND cod_cue IN (@p1, @p2)", desc, "910505", "914105")))
        Assert.Equal("CAJA DE PRUEBA", CStr(Valor("SELECT nom_cue FROM con_detalle_movimiento WHERE des_det = @p0 AND item = @p1", desc, 1)))
    End Sub

    <Fact>
    Public Sub CambiarCuentaRechazaCuentaNoAuxiliar()
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ans.OnForm = Function(f)
                                            If Not TypeOf f Is frmCambiarCuentaContable Then Return False
                                            f.BeginInvoke(Sub()
                                                              Dim c = DirectCast(f, frmCambiarCuentaContable)
                                                              c.txtAno.Text = CStr(Anno)
                                                              c.txtCuentaAnterior.Text = "911005"
                                                              ' "91" is the account the voucher tests treat as
                                                              ' non-auxiliary. Choosing it as the new account must
                                                              ' be refused with the message asserted below.
                                                              c.txtCuentaNueva.Text = "91"
                                                              Ui.Ctl(Of Button)(c, "btnAceptar").PerformClick()
                                                              If c.Visible Then c.Close()
                                                          End Sub)
                                            Return True
                                        End Function
                           Global.contabilidad.My.MyProject.Forms.frmCambiarCuentaContable.ShowDialog()
                       End Sub)
        Assert.Contains("La cuenta nueva no existe o no es una cuenta auxilair en el plan contable.", a.Messages)
    End Sub

    ''' <summary>CON-12: the account of the selected line changes in that voucher only.</summary>
    <Fact>
    Public Sub CambiarCuentaEnComprobanteCambiaSoloLaLineaElegida()
        Dim desc = "CAMBIO LINEA " & Now.Ticks
        ' The list form here is shown non-modally through Ui.Show, so each step below runs in
        ' sequence on the same form rather than inside an OnForm handler.
        Dim a = Ui.Run(Sub()
                           Iniciar()
                           PlanContable()
                           ReportesTests.Comprobante(desc, New Date(2026, 5, 4), 120)
                           ' The voucher number is read back by its unique description so that the
                           ' form can look it up.
                           Dim num = CStr(Valor("SELECT num_enc FROM con_encabezado_movimiento WHERE des_enc = @p0", desc))
                           ' CambiarCuentaAComprobanteToolStripMenuItem_Click
                           Dim f = Global.contabilidad.My.MyProject.Forms.frmCambiarCuentaComprobante
                           f.MdiParent = Global.contabilidad.My.MyProject.Forms.mdiContabilidad
                           Ui.Show(f)
                           Dim cbo = Ui.Ctl(Of ComboBox)(f, "cboComprobante")
                           ' This selects the combo entry whose ItemData is "CON". First throws if
                           ' the form lists no CON type, which fails the test at this step.
                           cbo.SelectedIndex = Enumerable.Range(0, cbo.Items.Count).First(Function(i) CStr(pg.ItemData(cbo, i)) = "CON")
                           Ui.Ctl(Of TextBox)(f, "txtNumero").Text = num
                           Ui.Invoke(f, "Buscar_Comprobante")
                           Dim g = Ui.Ctl(Of DataGridView)(f, "dgvMovimientos")
                           g.CurrentCell = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("cod_cue").Value) = "914105").Cells("cod_cue")
                           Ui.Ctl(Of TextBox)(f, "txtCuentaNueva").Text = "911005"
                           ' The search routines are invoked in the order a user would trigger
                           ' them: first the voucher, then the current line, then the new account.
                           Ui.Invoke(f, "Buscar_Cuenta")
                           Ui.Invoke(f, "btnAceptar_Click", Nothing, EventArgs.Empty) ' its MDI parent is never shown (licence check), so the button cannot be clicked
                       End Sub, DialogResult.Yes)
        ' Exactly one message is expected, the save confirmation. Any validation error would add
        ' another message and fail the equality.
        Assert.Equal({"Desea guardar los datos realizados?"}, a.Messages)
        Dim cuentas = Tabla("SELECT d.cod_cue FROM con_detalle_movimiento d JOIN con_encabezado_movimiento e ON e.id_enc = d.id_enc WHERE e.des_enc = @p0 ORDER BY d.item", desc)
        Assert.Equal({"910505", "911005"}, cuentas.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
    End Sub
End Class
