''' <summary>CFG-05: Configuración › Cargos… lists, adds, edits, deletes and prints positions.</summary>
Public Class CargoTests
    <Fact>
    Public Sub NuevoModificarImprimirYEliminar()
        ' The fresh code keys every grid selection and query below, and the check after Ui.Run
        ' uses it to prove the row is gone once the forms are closed.
        Dim Cod = Codigo()
        Ui.Run(Sub(a)
                   Dim f = Abrir(Iniciar(), "tsmCargo", "frmCargo")
                   ' The fill-in registered with AlAbrir runs on the registration dialog that the
                   ' next click (here Nuevo) opens, so it has to be set before that click.
                   AlAbrir(a, Sub(d)
                                  Texto(d, "txtCodigo").Text = Cod
                                  Texto(d, "txtCargo").Text = "AUXILIAR " & Cod
                                  Texto(d, "txtnivel").Text = "3"
                              End Sub)
                   Clic(f, "tsmNuevo")
                   Dim g = Grilla(f, "dgvCargo")
                   Seleccionar(g, "cod_cargo", Cod)
                   AlAbrir(a, Sub(d) Texto(d, "txtCargo").Text = "JEFE " & Cod)
                   Clic(f, "tsmModificar")
                   ' Modificar is checked against the database rather than the grid, so the saved
                   ' value is what counts.
                   Assert.Equal("JEFE " & Cod, Consulta("SELECT nom_cargo FROM cargo WHERE cod_cargo = @p0", Cod).Rows(0)(0))
                   Clic(f, "tsmImprimir")
                   Assert.EndsWith("cargo.rpt", Reporte.FileName)
                   Assert.Contains(Reporte.Table.Rows.Cast(Of DataRow)(), Function(r) CStr(r("cod_cargo")) = Cod)
                   Seleccionar(Grilla(f, "dgvCargo"), "cod_cargo", Cod)
                   Clic(f, "tsmEliminar")
                   ' Grilla is called again after Eliminar instead of reusing g.
                   Assert.DoesNotContain(Grilla(f, "dgvCargo").Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("cod_cargo").Value) = Cod)
               End Sub, DialogResult.Yes)
        ' This runs after Ui.Run has returned, so it reads the table with every form of the test
        ' gone.
        Assert.Equal(0, Consulta("SELECT * FROM cargo WHERE cod_cargo = @p0", Cod).Rows.Count)
    End Sub
End Class

