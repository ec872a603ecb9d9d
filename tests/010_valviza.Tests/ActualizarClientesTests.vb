''' <summary>VAL-20: "Actualizar clientes en facturación" writes the customer on the article it names.</summary>
Public Class ActualizarClientesTests
    <Fact>
    Public Sub Articulo_RecibeElClienteIndicado()
        Sesion.Iniciar()
        ' The article, the customer and the names checked below share the number n, which keeps
        ' this run's rows apart from others.
        Dim n = Unico(), art = Articulo(n), cli = Cliente(n)
        Ui.Run(Sub(a)
                   a.OnForm = Dialogo(Of frmArticuloActualizarCodigo)(Sub(d)
                                                                          d.txtCodigoAnterior.Text = art
                                                                          ' Typing the old code must load the article's name
                                                                          ' before the new customer is entered.
                                                                          Assert.Equal("ARTICULO " & n, d.txtNombre.Text)
                                                                          d.txtCodigoActual.Text = cli
                                                                          d.txtNuevoNombre.Text = "CLIENTE " & n
                                                                          Ui.Ctl(Of Button)(d, "btnAceptar").PerformClick()
                                                                      End Sub)
                   Menu("tsmActualizarClientes")
               End Sub, DialogResult.Yes)
        ' Code and name are joined with "/" so that one query checks both columns.
        Assert.Equal(cli & "/CLIENTE " & n, Valor("SELECT CONCAT(cod_ter_cliente, '/', nom_cliente) FROM alm_articulo WHERE cod_articulo=@p0", art))
    End Sub
End Class
