''' <summary>ALM-12 Asignar artículos a tipo de egreso and ALM-14 Asignar artículos VNR: an article found in the left
''' list is moved to the right one and saved (one link row with empty accounts).</summary>
Public Class EnlacesEgresoVnrTests
    <Fact>
    Public Sub ArticuloSeAsignaAUnTipoDeEgreso()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        ' The article has no price or stock; only its code and subgroup matter for the move
        ' between lists.
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo) VALUES (@p0, @p1, @p2, 'C')", "E" & n, "ARTICULO E" & n, "A" & n & "01")
        ' The issue type does not affect accounting ('N'), and its name carries n so
        ' FindStringExact picks it.
        Ejecutar("INSERT INTO alm_orden_egreso_tipo (cod_tipo_egreso, nom_tipo_egreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'E', 'N')", CStr(n), "BAJA " & n)
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmArticuloMigrarTipoEgreso)
                           f.rbtCodigo.Checked = True : f.txtCodigo.Text = "E" & n
                           Ui.Ctl(Of Button)(f, "btnBuscarMigrar").PerformClick()
                           Assert.Equal(1, f.dgvMigrar.RowCount)
                           f.cboTipoEgresoAsignar.SelectedIndex = f.cboTipoEgresoAsignar.FindStringExact("BAJA " & n)
                           ' Making a cell of row 0 current selects the article that Asignar moves
                           ' to the right-hand list.
                           f.dgvMigrar.CurrentCell = f.dgvMigrar.Rows(0).Cells("cod_articulo")
                           f.btnAsignar.PerformClick()
                           Ui.Item(f, "tsmGuardar").PerformClick()
                       End Sub, DialogResult.Yes)
        ' The count comes back as text from Valor, hence the string "1": exactly one link row for
        ' this article and type.
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM alm_articulo_orden_egreso_tipo_contabilidad WHERE cod_articulo=@p0 AND cod_tipo_egreso=@p1", "E" & n, CStr(n)))
    End Sub

    <Fact>
    Public Sub ArticuloSeAsignaAlVnr()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        ' The code prefix V keeps this article apart from the issue test's E articles for the same
        ' n.
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo) VALUES (@p0, @p1, @p2, 'C')", "V" & n, "ARTICULO V" & n, "A" & n & "01")
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmArticuloMigrarvnr)
                           f.rbtCodigoAsignar.Checked = True
                           Ui.Ctl(Of Button)(f, "btnBuscarAsignar").PerformClick()       ' the articles already assigned
                           f.rbtCodigo.Checked = True : f.txtCodigo.Text = "V" & n
                           Ui.Ctl(Of Button)(f, "btnBuscarMigrar").PerformClick()
                           Assert.Equal(1, f.dgvMigrar.RowCount)
                           ' The current cell marks the article that Asignar moves across.
                           f.dgvMigrar.CurrentCell = f.dgvMigrar.Rows(0).Cells("cod_articulo")
                           f.btnAsignar.PerformClick()
                           Ui.Item(f, "tsmGuardar").PerformClick()
                       End Sub, DialogResult.Yes)
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM alm_articulo_vna_contabilidad WHERE cod_articulo=@p0", "V" & n))
        ' The VNR view returns the article's name for the saved code, so the link row is checked
        ' to join back to the article.
        Assert.Equal("ARTICULO V" & n, Valor("SELECT nom_articulo FROM view_alm_articulo_vnr_contabilidad WHERE cod_articulo=@p0", "V" & n))
    End Sub
End Class
