''' <summary>ALM-09: articles: Nuevo in frmArticulo opens frmArticuloRegistro, Aceptar saves the article, its links to
''' every receipt and issue type ticked, and fills those links with the default accounts of Datos generales.</summary>
Public Class ArticulosTests

    ''' <summary>A group, subgroup, unit, presentation, line, brand, model and reference named after n.</summary>
    Friend Shared Sub Catalogos(n As Integer)
        Ejecutar("INSERT INTO alm_grupo (cod_grupo, nom_grupo, por_deterioro) VALUES ('A" & n & "', 'GRUPO A" & n & "', 0)")
        Ejecutar("INSERT INTO alm_subgrupo (cod_grupo, cod_subgrupo, nom_subgrupo) VALUES ('A" & n & "', 'A" & n & "01', 'SUBGRUPO A" & n & "')")
        Ejecutar("INSERT INTO unidad_medida (cod_unidad_medida, nom_unidad_medida, cod_dian) VALUES ('A" & n & "', 'UNIDAD A" & n & "', '94')")
        Ejecutar("INSERT INTO presentacion (cod_presentacion, nom_presentacion) VALUES ('A" & n & "', 'PRESENTACION A" & n & "')")
        For Each t In {"linea", "marca", "modelo", "referencia"}
            Ejecutar("INSERT INTO alm_" & t & " (cod_" & t & ", nom_" & t & ") VALUES ('" & n & "', '" & t.ToUpper() & " A" & n & "')")
        Next
    End Sub

    Private Shared Sub Elegir(c As ComboBox, texto As String)
        c.SelectedIndex = c.FindStringExact(texto)
        Assert.NotEqual(-1, c.SelectedIndex)
    End Sub

    <Fact>
    Public Sub Articulo_SeRegistraConSusEnlacesYCuentas()
        Sesion.Iniciar()
        Dim n = Unico()
        Catalogos(n)
        Ejecutar("UPDATE alm_configuracion SET codigo_cuenta_debito='1435', nombre_cuenta_debito='MERCANCIAS', codigo_cuenta_credito='2205', nombre_cuenta_credito='PROVEEDORES'")
        Ejecutar("INSERT INTO alm_orden_ingreso_tipo (cod_tipo_ingreso, nom_tipo_ingreso, interno_externo, afecta_contabilidad) VALUES ('" & n & "', 'TIPO A" & n & "', 'E', 'S')")
        Ui.Run(Sub(a)
                   Dim f = Abrir(Frm.frmArticulo)
                   a.OnForm = Dialogo(Of frmArticuloRegistro)(Sub(r)
                                                                  r.txtCodigoArticuloServicio.Text = "A" & n : r.txtArticuloServicio.Text = "ARTICULO A" & n
                                                                  Elegir(r.cboGrupo, "A" & n & " -> GRUPO A" & n)
                                                                  Elegir(r.cboSubgrupo, "A" & n & "01 -> SUBGRUPO A" & n)
                                                                  Elegir(r.cboUnidadMedida, "UNIDAD A" & n) : Elegir(r.cboPresentacion, "PRESENTACION A" & n)
                                                                  Elegir(r.cboLinea, "LINEA A" & n) : Elegir(r.cboMarca, "MARCA A" & n)
                                                                  Elegir(r.cboModelo, "MODELO A" & n) : Elegir(r.cboReferencia, "REFERENCIA A" & n)
                                                                  r.rbtTipoArticuloConsumo.Checked = True
                                                                  r.txtPrecio.Text = "1500" : r.txtpreciocompra.Text = "1000" : r.txtprecio1.Text = "0"
                                                                  r.txtIVA.Text = "19" : r.txtICA.Text = "0"
                                                                  r.mskFechaven.Text = "31/12/2027" : r.mskfechaingreso.Text = "01/02/2026"
                                                                  r.btnAceptar.PerformClick()
                                                              End Sub)
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
        Assert.Equal("ARTICULO A" & n & "/A" & n & "01/C", Valor("SELECT CONCAT(nom_articulo, '/', cod_subgrupo, '/', con_devolutivo) FROM alm_articulo WHERE cod_articulo='A" & n & "'"))
        Assert.Equal(1500.0, CDbl(Valor("SELECT pre_articulo FROM alm_articulo WHERE cod_articulo='A" & n & "'")))
        Assert.Equal("1435/2205", Valor("SELECT CONCAT(debito_codigo, '/', credito_codigo) FROM alm_articulo_orden_ingreso_tipo_contabilidad WHERE cod_articulo='A" & n & "' AND cod_tipo_ingreso='" & n & "'"))
        Assert.Equal("MARCA A" & n, Valor("SELECT nom_marca FROM view_alm_articulo WHERE cod_articulo='A" & n & "'"))
    End Sub
End Class
