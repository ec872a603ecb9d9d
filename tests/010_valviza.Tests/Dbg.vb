Public Class DbgTests
    <Fact>
    Public Sub Dbg()
        Sesion.Iniciar()
        Dim n = Unico(), cli = Cliente(n)
        Dim etapa As String = ""
        Try
        Ui.Run(Sub(a)
                   a.OnForm = Function(d)
                                  etapa &= " form:" & d.Name
                                  If TypeOf d Is frmReporteNet Then d.BeginInvoke(New Action(Sub() d.Close())) : Return True
                                  If Not TypeOf d Is frmReporteRemision Then Return False
                                  d.BeginInvoke(New Action(Sub()
                                                               etapa &= " fill"
                                                               Ui.Ctl(Of CheckBox)(d, "chkCliente").Checked = True
                                                               etapa &= " chk"
                                                               Try
                                                               Tercero(Ui.Ctl(Of TextBox)(d, "txtIdentificacionCliente"), "9" & n, Ui.Ctl(Of CheckBox)(d, "chkCliente"))
                                                               Catch ex As Exception
                                                               etapa &= ex.ToString()
                                                               End Try
                                                               etapa &= " ter:" & Ui.Ctl(Of TextBox)(d, "txtCliente").Text
                                                               Ui.Ctl(Of Button)(d, "btnImprimir").PerformClick()
                                                               etapa &= " click"
                                                               d.Close()
                                                               etapa &= " closed"
                                                           End Sub))
                                  Return True
                              End Function
                   Sesion.Menu("tsmReporteRemision")
                   etapa &= " menu-returned"
               End Sub, DialogResult.Yes, 15)
        Catch ex As Exception
        End Try
        Assert.True(False, etapa)
    End Sub
End Class
