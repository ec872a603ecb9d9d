''' <summary>ALM-05: Bodega: the invoice's lines show what is pending; a delivery adds to cant_entregado, and a
''' delivery larger than what is pending is refused.</summary>
Public Class BodegaTests
    <Fact>
    Public Sub Entrega_SumaLoEntregadoYNoPasaDeLoPendiente()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        ' An article with 20 in stock in the subgroup from Catalogos.
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, can_articulo) VALUES (@p0, @p1, @p2, 20)", "B" & n, "ARTICULO B" & n, "A" & n & "01")
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter) VALUES (@p0, @p1, @p2)", CStr(n), n & "8", "CLIENTE " & n)
        Ejecutar("INSERT INTO alm_factura_encabezado (num_factura, fec_factura, cod_ter_cliente, cod_ter_vendedor) VALUES (@p0, '20260301', @p1, @p2)", "F" & n, CStr(n), CStr(n))
        ' An invoice line of 5 with 1 already delivered, so 4 are pending.
        Ejecutar("INSERT INTO alm_factura_detalle (num_factura, cod_articulo, can_articulo, val_articulo, cant_entregado) VALUES (@p0, @p1, 5, 100, 1)", "F" & n, "B" & n)
        ' 6 is tried first and must be refused (6 > 4 pending); 3 then adds to the 1 already
        ' delivered, giving 4.
        For Each entrega In {"6", "3"}
            Dim a = Ui.Run(Sub(ans)
                               Dim f = Abrir(Frm.frmbodega)
                               Dim codigo = Ui.Ctl(Of TextBox)(f, "txtCodigoAnterior")
                               codigo.Text = "F" & n
                               ' The Leave handler is called directly because focus never leaves
                               ' the box in the test; it is what loads the client and the invoice
                               ' lines.
                               Ui.Invoke(f, "txtCodigoAnterior_Leave", codigo, EventArgs.Empty)
                               Dim dgv = Ui.Ctl(Of DataGridView)(f, "dgvDatos")
                               Assert.Equal("CLIENTE " & n, Ui.Ctl(Of TextBox)(f, "txtcliente").Text)
                               Assert.Equal(4.0, CDbl(dgv.Rows(0).Cells("descripcion").Value))          ' pending: 5 - 1
                               dgv.Rows(0).Cells("can_salida").Value = entrega
                               Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                           End Sub, DialogResult.Yes)
            If entrega = "6" Then
                Assert.Contains("La cantidad a Entregar es mayor que la Pendiente.", a.Messages)
                ' After the refusal cant_entregado is still the 1 from the seed.
                Assert.Equal("1", Valor("SELECT ROUND(cant_entregado) FROM alm_factura_detalle WHERE num_factura=@p0", "F" & n))
            End If
        Next
        ' 1 already delivered plus the accepted 3.
        Assert.Equal("4", Valor("SELECT ROUND(cant_entregado) FROM alm_factura_detalle WHERE num_factura=@p0", "F" & n))
    End Sub
End Class
