''' <summary>ALM-01: a purchase order against a budget availability: the supplier and value come from the
''' availability, the lines are typed in the grid, Guardar numbers the order from Datos generales.</summary>
Public Class OrdenCompraTests

    ''' <summary>Types a value into a cell of the grid and leaves it, as the user does.</summary>
    Private Shared Sub Escribir(f As frmOrdenCompra, columna As String, valor As Object)
        f.dgvDetalle.CurrentCell = f.dgvDetalle.Rows(0).Cells(columna)
        f.dgvDetalle.CurrentCell.Value = valor
        ' Setting Value in code raises no CellEndEdit, so the handler the form runs after a user
        ' edit is called by hand with that column's index and row 0.
        Ui.Invoke(f, "dgvDetalle_CellEndEdit", f.dgvDetalle, New DataGridViewCellEventArgs(f.dgvDetalle.Columns(columna).Index, 0))
    End Sub

    <Fact>
    Public Sub OrdenCompra_SeRegistraContraLaDisponibilidad()
        ' Each seeded code carries n, so the rows of this run stay apart from those of other runs.
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo) VALUES (@p0, @p1, @p2, 'C')", "A" & n, "ARTICULO A" & n, "A" & n & "01")
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter) VALUES (@p0, @p1, @p2)", CStr(n), n & "5", "PROVEEDOR " & n)
        Ejecutar("INSERT INTO pre_encabezado_movimiento (id_enc, num_enc, cod_tmp, cod_ter, des_enc, deb_enc) VALUES (@p0, @p1, 'DIS', @p2, @p3, 1000)", n, CStr(n), CStr(n), "COMPRA DE INSUMOS " & n)
        ' This is read before the form saves, so the assertions can find the order by the number
        ' Guardar is expected to give it.
        Dim siguiente = SqlS.f_strMaximoMas1("alm_configuracion", "num_orden_compra", g_strConexion)
        Dim a = Ui.Run(Sub(ans)
                           ' The form is opened inside this lambda, where Frm hands out this
                           ' thread's form instances.
                           Dim f = Abrir(Frm.frmOrdenCompra)
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           f.txtNumDisponibilidad.Text = CStr(n)
                           Ui.Invoke(f, "BuscarDisponibilidad")            ' its LostFocus
                           ' The supplier comes from the availability's cod_ter, which is the
                           ' third party seeded with code n.
                           Assert.Equal("PROVEEDOR " & n, f.txtTercero.Text)
                           Escribir(f, "cod_articulo", "A" & n)
                           ' Typing the article code brings the article's name into the same row.
                           Assert.Equal("ARTICULO A" & n, CStr(f.dgvDetalle.Rows(0).Cells("nom_articulo").Value))
                           Escribir(f, "can_articulo", 2)
                           ' Two units at 500 each make 1000, the value seeded as the
                           ' availability's deb_enc.
                           Escribir(f, "val_articulo", 500)
                           Ui.Item(f, "tsmGuardar").PerformClick()
                           Ui.Pump()
                       End Sub, DialogResult.Yes)
        ' An empty result means no header was written, and the failure text then shows the
        ' collected messages.
        Assert.True("" <> Valor("SELECT num_orden_compra FROM alm_orden_compra_encabezado WHERE num_orden_compra=@p0", siguiente), String.Join(" | ", a.Messages))
        Assert.Equal(CStr(n) & "/COMPRA DE INSUMOS " & n, Valor("SELECT CONCAT(cod_ter, '/', det_orden_compra) FROM alm_orden_compra_encabezado WHERE num_orden_compra=@p0", siguiente))
        ' ROUND drops the stored decimals, so the detail line reads code/2/500.
        Assert.Equal("A" & n & "/2/500", Valor("SELECT CONCAT(cod_articulo, '/', ROUND(can_articulo), '/', ROUND(val_articulo)) FROM alm_orden_compra_detalle WHERE num_orden_compra=@p0", siguiente))
        ' The configuration's counter must now hold the number just used.
        Assert.Equal(siguiente, Valor("SELECT num_orden_compra FROM alm_configuracion"))
    End Sub
End Class
