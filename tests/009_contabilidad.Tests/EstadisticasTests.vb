''' <summary>
''' Graphs and statistics (CON-33): each item of Reportes › Gráficos y Estadísticas asks for a range in frmRangos and, on
''' Aceptar, stores its indicator in the working year's BSC row of its report code.
''' </summary>
Public Class EstadisticasTests
    ''' <summary>The statistics items of the main form's menu and the report code each handler sets.</summary>
    Private Shared ReadOnly Items As String()() = {
        ({"ClientesQueRepitenToolStripMenuItem", "01"}), ({"ProductoMasVendidoToolStripMenuItem", "02"}), ({"VentasPorToolStripMenuItem", "03"}),
        ({"VentasPorColaboradorToolStripMenuItem", "04"}), ({"MarcasMasVendidasToolStripMenuItem", "05"}), ({"ReduccionDeCuentasXPagarToolStripMenuItem", "10"}),
        ({"RentabilidadDeLaEmpresaToolStripMenuItem", "11"}), ({"RecuperacionDeCarteraToolStripMenuItem", "12"}), ({"CostosDeProduccionToolStripMenuItem", "15"}),
        ({"RotacionDeCarteraToolStripMenuItem", "16"}), ({"ProduccionToolStripMenuItem", "17"}), ({"RotacionDeInventariosToolStripMenuItem", "18"}),
        ({"ToolStripMenuItem20", "20"}), ({"RotacionDelPersonalToolStripMenuItem", "22"})}

    <Fact>
    Public Sub CadaEstadisticaGuardaElValorDelMesYLaBaseDelSiguiente()
        Dim n = "E" & (Now.Ticks Mod 100000000)
        ' May 2026: customer A buys twice; B once (its other invoice is of April); C twice, but one invoice is voided ('E').
        ' By hand, one customer repeats in May: A.
        Dim facturas = {({"A", "05", "S"}), ({"A", "20", "S"}), ({"B", "10", "S"}), ({"C", "12", "S"}), ({"C", "13", "E"})}
        For i = 0 To facturas.Length - 1
            Sql("INSERT INTO alm_factura_encabezado (num_factura, fec_factura, cod_ter_cliente, cod_ter_vendedor, est_factura) VALUES (@p0, @p1, @p2, @p3, @p4)",
                n & i, New Date(2026, 5, CInt(facturas(i)(1))), n & facturas(i)(0), n & "V", facturas(i)(2))
        Next
        Sql("INSERT INTO alm_factura_encabezado (num_factura, fec_factura, cod_ter_cliente, cod_ter_vendedor, est_factura) VALUES (@p0, @p1, @p2, @p3, 'S')",
            n & "B4", New Date(2026, 4, 15), n & "B", n & "V")
        Sql("INSERT INTO alm_factura_detalle (num_factura, cod_articulo, can_articulo, val_articulo) SELECT num_factura, @p1, 2, 1500 FROM alm_factura_encabezado WHERE num_factura LIKE @p0",
            n & "%", n)
        Try
            Dim a = Ui.Run(Sub(ans)
                               Iniciar()
                               For Each item In Items
                                   MenuComprobantesTests.Clic(item(0))
                                   Dim r = MenuComprobantesTests.Mdi.MdiChildren.OfType(Of frmRangos)().Single()
                                   r.mskFecIni.Text = "01/05/2026" : r.mskFecFin.Text = "31/05/2026"
                                   ' (a child of the main window, which is never shown here: its buttons are clicked through their handlers)
                                   Ui.Invoke(r, "btnAceptar_Click", Nothing, EventArgs.Empty)
                                   Ui.Invoke(r, "frmRangos_FormClosed", r, New FormClosedEventArgs(CloseReason.UserClosing))
                               Next
                           End Sub)
            Assert.Empty(a.Messages)
            For Each item In Items
                Dim fila = Tabla("SELECT valor_mayo, base_junio FROM bsc WHERE datos_sys = @p0 AND ano = @p1", item(1), Anno).Rows(0)
                Assert.False(IsDBNull(fila("valor_mayo")), "May's value of " & item(0))
                Assert.Equal(CStr(fila("valor_mayo")), CStr(fila("base_junio")))
            Next
            Assert.Equal("1", CStr(Valor("SELECT valor_mayo FROM bsc WHERE datos_sys = '01' AND ano = @p0", Anno)))
        Finally
            Sql("DELETE FROM alm_factura_detalle WHERE num_factura LIKE @p0", n & "%")
            Sql("DELETE FROM alm_factura_encabezado WHERE num_factura LIKE @p0", n & "%")
        End Try
    End Sub
End Class
