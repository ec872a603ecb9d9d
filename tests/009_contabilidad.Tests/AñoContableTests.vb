''' <summary>CON-09: a new accounting year copies the chart and the voucher types of the previous one.</summary>
Public Class AñoContableTests
    <Fact>
    Public Sub CrearAñoCopiaPlanYTiposDeComprobante()
        ' Nuevo is the year being created. Its accounts and voucher types are deleted before the
        ' run and again in Finally. Leftovers from an earlier run therefore cannot change the
        ' count comparison, and later runs start without a 2027 year.
        Const Nuevo = 2027
        Sql("DELETE FROM contabilidad WHERE anno_con = @p0", Nuevo)
        Sql("DELETE FROM con_tipo_movimiento WHERE anno = @p0", Nuevo)
        Try
            ' The second argument, DialogResult.Yes, is the answer the run gives to prompts. The
            ' closing message is expected among the collected messages.
            Dim a = Ui.Run(Sub(ans)
                               Iniciar()
                               PlanContable()
                               ' The handler returns False for every other form, so it acts only
                               ' on the create-year dialog. BeginInvoke postpones filling it until
                               ' the dialog's own loop runs, because ShowDialog below blocks.
                               ans.OnForm = Function(f)
                                                If Not TypeOf f Is frmCrearPlanContable Then Return False
                                                f.BeginInvoke(Sub()
                                                                  Dim c = DirectCast(f, frmCrearPlanContable)
                                                                  ' The previous year is the test's working year,
                                                                  ' Anno, so the plan of Anno is copied into 2027.
                                                                  c.txtAñoAnterior.Text = CStr(Anno) : c.txtAñoNuevo.Text = CStr(Nuevo)
                                                                  Ui.Ctl(Of Button)(c, "btnAceptar").PerformClick()
                                                                  ' If Aceptar leaves the dialog open, it is closed so
                                                                  ' that ShowDialog returns and the run ends.
                                                                  If c.Visible Then c.Close()
                                                              End Sub)
                                                Return True
                                            End Function
                               ' tsmCrearAño_Click from tsmCrearAñoContable
                               Global.contabilidad.My.MyProject.Forms.mdiContabilidad.blnCrearPlanContable = True
                               Global.contabilidad.My.MyProject.Forms.frmCrearPlanContable.ShowDialog()
                           End Sub, DialogResult.Yes)
            Assert.Contains("El proceso terminó satisfactoriamente.", a.Messages)
            ' The new year must have exactly as many accounts as the source year.
            Assert.Equal(CInt(Valor("SELECT COUNT(*) FROM contabilidad WHERE anno_con = @p0", Anno)),
                         CInt(Valor("SELECT COUNT(*) FROM contabilidad WHERE anno_con = @p0", Nuevo)))
            Assert.Equal("CAJA DE PRUEBA", CStr(Valor("SELECT nom_cue FROM contabilidad WHERE anno_con = @p0 AND cod_cue = @p1", Nuevo, "910505")))
            ' The SIN and NIF voucher types must not be carried into the new year.
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM con_tipo_movimiento WHERE anno = @p0 AND cod_tmc IN (@p1, @p2)", Nuevo, "SIN", "NIF")))
            ' The CON counter restarts as the year followed by four zeros, for example "20270000".
            Assert.Equal(Nuevo & "0000", CStr(Valor("SELECT con_tmc FROM con_tipo_movimiento WHERE anno = @p0 AND cod_tmc = @p1", Nuevo, "CON")))
        Finally
            Sql("DELETE FROM contabilidad WHERE anno_con = @p0", Nuevo)
            Sql("DELETE FROM con_tipo_movimiento WHERE anno = @p0", Nuevo)
        End Try
    End Sub
End Class
