''' <summary>VAL-15: the restaurant tables kept by frmdian's Registro menu.</summary>
Public Class MesasTests
    <Fact>
    Public Sub Mesa_SeRegistraDesdeElMenuRegistroDeDian()
        Sesion.Iniciar()
        Dim n = Unico()
        Ui.Run(Sub(a)
                   Menu("tsmDian")
                   Dim f = Frm.frmdian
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
End Class
