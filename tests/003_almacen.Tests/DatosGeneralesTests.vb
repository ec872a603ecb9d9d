''' <summary>ALM-38: Datos generales (a modal window): the document counters and the default accounts of the
''' issue tab, whose names are looked up as the codes are typed, are saved to alm_configuracion.</summary>
Public Class DatosGeneralesTests
    <Fact>
    Public Sub DatosGenerales_GuardaConsecutivosYCuentas()
        Sesion.Iniciar()
        Dim n = Unico()
        Ejecutar("INSERT INTO cargo (cod_cargo, nom_cargo) VALUES ('C" & n & "', 'ALMACENISTA " & n & "')")
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter) VALUES ('" & n & "', '" & n & "9', 'RESPONSABLE " & n & "')")
        Dim a = Ui.Run(Sub(ans)
                           pg.EstablecerCulturaRegionalColombia()
                           ans.OnForm = Dialogo(Of frmDatosGenerales)(Sub(f)
                                                                          ' every signer and position is chosen (the save reads them all)
                                                                          For Each c In Todos(f).OfType(Of ComboBox)()
                                                                              If c.Name.StartsWith("cboTercero") Then c.SelectedIndex = c.FindStringExact("RESPONSABLE " & n)
                                                                              If c.Name.StartsWith("cboCargo") Then c.SelectedIndex = c.FindStringExact("ALMACENISTA " & n)
                                                                          Next
                                                                          f.txtNumeroOrdenCompra.Text = CStr(n)
                                                                          f.txtCodigoDebito1.Text = "6135"
                                                                          f.txtcodigocosto.Text = "1435"
                                                                          Assert.Equal("COMERCIO AL POR MAYOR Y AL POR MENOR", f.txtCuentaDebito1.Text)
                                                                          Assert.Equal("MERCANCIAS NO FABRICADAS POR LA EMPRESA", f.txtcuentacosto.Text)
                                                                          Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                                      End Sub)
                           Frm.frmDatosGenerales.ShowDialog()             ' as the menu item opens it
                       End Sub, DialogResult.Yes)
        Assert.Empty(a.Messages.Where(Function(m) m <> "Desea guardar los cambios realizados?"))
        Assert.Equal("RESPONSABLE " & n & "/ALMACENISTA " & n, Valor("SELECT CONCAT(nom_tercero_elabora_orden_egreso, '/', nom_cargo_elabora_orden_egreso) FROM view_alm_configuracion"))
        Assert.Equal(CStr(n) & "/6135/COMERCIO AL POR MAYOR Y AL POR MENOR/1435",
                     Valor("SELECT CONCAT(num_orden_compra, '/', codigo_cuenta_debito1, '/', nombre_cuenta_debito1, '/', codigo_cuenta_costo) FROM alm_configuracion"))
    End Sub

    Private Shared Iterator Function Todos(c As Control) As IEnumerable(Of Control)
        For Each x As Control In c.Controls
            Yield x
            For Each y In Todos(x)
                Yield y
            Next
        Next
    End Function
End Class
