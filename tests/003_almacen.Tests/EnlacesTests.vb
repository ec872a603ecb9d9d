''' <summary>ALM-10: Asignar artículos a tipo de ingreso: an article found in the left list is moved to the right one
''' and saved under the chosen receipt type (one link row, empty accounts); saving it again adds nothing.</summary>
Public Class EnlacesTests
    <Fact>
    Public Sub ArticuloSeAsignaAUnTipoDeIngresoUnaSolaVez()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo) VALUES (@p0, @p1, @p2, 'C')", "E" & n, "ARTICULO E" & n, "A" & n & "01")
        Ejecutar("INSERT INTO alm_orden_ingreso_tipo (cod_tipo_ingreso, nom_tipo_ingreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'E', 'N')", CStr(n), "DONACION " & n)
        For vez = 1 To 2
            Dim a = Ui.Run(Sub(ans)
                               Dim f = Abrir(Frm.frmArticuloMigrarTipoIngreso)
                               f.rbtCodigo.Checked = True : f.txtCodigo.Text = "E" & n
                               Ui.Ctl(Of Button)(f, "btnBuscarMigrar").PerformClick()
                               Assert.Equal(1, f.dgvMigrar.RowCount)
                               f.cboTipoIngresoAsignar.SelectedIndex = f.cboTipoIngresoAsignar.FindStringExact("DONACION " & n)
                               f.dgvMigrar.CurrentCell = f.dgvMigrar.Rows(0).Cells("cod_articulo")
                               If f.dgvAsignar.RowCount = 0 Then f.btnAsignar.PerformClick()
                               Ui.Item(f, "tsmGuardar").PerformClick()
                           End Sub, DialogResult.Yes)
            Assert.DoesNotContain(a.Messages, Function(m) m.Contains("Conversion") OrElse m.Contains("ItemData"))
            Assert.Equal("1/", Valor("SELECT CONCAT(COUNT(*), '/', MAX(IFNULL(debito_codigo, ''))) FROM alm_articulo_orden_ingreso_tipo_contabilidad WHERE cod_articulo=@p0 AND cod_tipo_ingreso=@p1", "E" & n, CStr(n)))
        Next
    End Sub
End Class
