Imports System.Windows.Forms

''' <summary>CON-13: replacing an account in every movement of a year.</summary>
Public Class CambiarCuentaTests
    <Fact>
    Public Sub CambiarCuentaContableMueveTodosLosMovimientosDelAño()
        Dim desc = "CAMBIO CUENTA " & Now.Ticks
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Sql("DELETE FROM con_detalle_movimiento WHERE cod_cue = '911005'")
                           ReportesTests.Comprobante(desc, New Date(2026, 5, 5), 40)
                           Sql("UPDATE con_detalle_movimiento SET cod_cue = '911005', nom_cue = 'BANCO DE PRUEBA' WHERE des_det = @p0 AND cod_cue = '910505'", desc)
                           ans.OnForm = Function(f)
                                            If Not TypeOf f Is frmCambiarCuentaContable Then Return False
                                            f.BeginInvoke(Sub()
                                                              Dim c = DirectCast(f, frmCambiarCuentaContable)
                                                              c.txtAno.Text = CStr(Anno)
                                                              c.txtCuentaAnterior.Text = "911005"
                                                              c.txtCuentaNueva.Text = "910505"
                                                              Ui.Ctl(Of Button)(c, "btnAceptar").PerformClick()
                                                              If c.Visible Then c.Close()
                                                          End Sub)
                                            Return True
                                        End Function
                           ' CambiarCuentaContableToolStripMenuItem_Click
                           Global.contabilidad.My.MyProject.Forms.frmCambiarCuentaContable.ShowDialog()
                       End Sub)
        Assert.Contains("Cambio realizado con éxito...", a.Messages)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM con_detalle_movimiento WHERE cod_cue = '911005'")))
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM view_con_encabezado_detalle WHERE des_enc = @p0 AND cod_cue IN ('910505', '914105')", desc)))
        Assert.Equal("CAJA DE PRUEBA", CStr(Valor("SELECT nom_cue FROM con_detalle_movimiento WHERE des_det = @p0 AND item = 1", desc)))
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
End Class
