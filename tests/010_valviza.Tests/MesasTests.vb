''' <summary>VAL-15: the restaurant tables kept by frmdian's Registro menu.</summary>
Public Class MesasTests
    <Fact>
    Public Sub Mesa_SeRegistraDesdeElMenuRegistroDeDian()
        Sesion.Iniciar()
        ' A unique suffix keeps this run's table code and name apart from rows left by earlier
        ' runs. The count check in the next test relies on the same suffix.
        Dim n = Unico()
        Ui.Run(Sub(a)
                   Menu("tsmDian")
                   Dim f = Frm.frmdian
                   ' The handler is assigned before the Nuevo click, so it is in place when the
                   ' registration dialog opens. It fills the code and name, then saves.
                   a.OnForm = Dialogo(Of frmmesasregistro)(Sub(d)
                                                               d.txtcodigo.Text = "M" & n
                                                               d.txtnombre.Text = "MESA TERRAZA " & n
                                                               d.btnGuardar.PerformClick()
                                                           End Sub)
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
        Assert.Equal("MESA TERRAZA " & n, Valor("SELECT nombre FROM mesas WHERE codigo=@p0", "M" & n))
    End Sub

    <Fact>
    Public Sub Mesa_SinNombreNoSeGuarda()
        Sesion.Iniciar()
        Dim n = Unico()
        Dim r = Ui.Run(Sub(a)
                           Menu("tsmDian")
                           a.OnForm = Dialogo(Of frmmesasregistro)(Sub(d)
                                                                       d.txtcodigo.Text = "M" & n
                                                                       d.btnGuardar.PerformClick()
                                                                       ' A save without a name can leave the dialog open,
                                                                       ' so it is closed here to let the run finish. The
                                                                       ' IsDisposed check skips a form that is already
                                                                       ' gone.
                                                                       If Not d.IsDisposed Then d.Close()
                                                                   End Sub)
                           Ui.Item(Frm.frmdian, "tsmNuevo").PerformClick()
                           Ui.Pump()
                       End Sub, DialogResult.Yes)
        Assert.Contains("Debe ingresar ub nombre.", r.Messages)
        ' Valor returns text, so COUNT(*) is compared as "0". Zero rows shows the code was never
        ' stored.
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM mesas WHERE codigo=@p0", "M" & n))
    End Sub
End Class
