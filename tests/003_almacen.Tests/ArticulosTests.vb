''' <summary>ALM-09: articles: Nuevo in frmArticulo opens frmArticuloRegistro, Aceptar saves the article, its links to
''' every receipt and issue type ticked, and fills those links with the default accounts of Datos generales.</summary>
Public Class ArticulosTests

    ''' <summary>A group, subgroup, unit, presentation, line, brand, model and reference named after n.</summary>
    Friend Shared Sub Catalogos(n As Integer)
        ' For n = 7 this makes group A7, subgroup A701, unit and presentation A7, and the names
        ' the tests later pick in the combos.
        Ejecutar("INSERT INTO alm_grupo (cod_grupo, nom_grupo, por_deterioro) VALUES (@p0, @p1, 0)", "A" & n, "GRUPO A" & n)
        Ejecutar("INSERT INTO alm_subgrupo (cod_grupo, cod_subgrupo, nom_subgrupo) VALUES (@p0, @p1, @p2)", "A" & n, "A" & n & "01", "SUBGRUPO A" & n)
        Ejecutar("INSERT INTO unidad_medida (cod_unidad_medida, nom_unidad_medida, cod_dian) VALUES (@p0, @p1, '94')", "A" & n, "UNIDAD A" & n)
        Ejecutar("INSERT INTO presentacion (cod_presentacion, nom_presentacion) VALUES (@p0, @p1)", "A" & n, "PRESENTACION A" & n)
        ' The four tables follow the same alm_<t>, cod_<t>, nom_<t> pattern, so one statement
        ' serves all of them; their codes are n alone (7 for n = 7), with names such as LINEA A7.
        For Each t In {"linea", "marca", "modelo", "referencia"}
            Ejecutar("INSERT INTO alm_" & t & " (cod_" & t & ", nom_" & t & ") VALUES (@p0, @p1)", CStr(n), t.ToUpper() & " A" & n)
        Next
    End Sub

    Private Shared Sub Elegir(c As ComboBox, texto As String)
        ' FindStringExact returns -1 when no item matches, and -1 clears the selection, so the
        ' assert below stops the test instead of letting the article save with an empty choice.
        c.SelectedIndex = c.FindStringExact(texto)
        Assert.NotEqual(-1, c.SelectedIndex)
    End Sub

    ''' <summary>Fills the new article of the catalogues of n (code A followed by n, price 1500), as a user does.</summary>
    Private Shared Sub Llenar(r As frmArticuloRegistro, n As Integer)
        ' The texts must match what the combos show: group and subgroup as "code -> name", the
        ' others by name alone.
        r.txtCodigoArticuloServicio.Text = "A" & n : r.txtArticuloServicio.Text = "ARTICULO A" & n
        Elegir(r.cboGrupo, "A" & n & " -> GRUPO A" & n)
        Elegir(r.cboSubgrupo, "A" & n & "01 -> SUBGRUPO A" & n)
        Elegir(r.cboUnidadMedida, "UNIDAD A" & n) : Elegir(r.cboPresentacion, "PRESENTACION A" & n)
        Elegir(r.cboLinea, "LINEA A" & n) : Elegir(r.cboMarca, "MARCA A" & n)
        Elegir(r.cboModelo, "MODELO A" & n) : Elegir(r.cboReferencia, "REFERENCIA A" & n)
        ' Consumo is the choice the registration test expects to be stored as con_devolutivo C.
        r.rbtTipoArticuloConsumo.Checked = True
        r.txtPrecio.Text = "1500" : r.txtpreciocompra.Text = "1000" : r.txtprecio1.Text = "0"
        r.txtIVA.Text = "19" : r.txtICA.Text = "0"
        ' Dates are typed day first, as the masked boxes take them.
        r.mskFechaven.Text = "31/12/2027" : r.mskfechaingreso.Text = "01/02/2026"
    End Sub

    ''' <summary>Nuevo in the article list, the dialog filled by Llenar and accepted.</summary>
    Private Shared Sub Registrar(n As Integer)
        Ui.Run(Sub(a)
                   Dim f = Abrir(Frm.frmArticulo)
                   ' Registered before Nuevo is clicked because the Registro dialog opens modally
                   ' from that click.
                   a.OnForm = Dialogo(Of frmArticuloRegistro)(Sub(r)
                                                                  Llenar(r, n)
                                                                  r.btnAceptar.PerformClick()
                                                              End Sub)
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub Articulo_SeRegistraConSusEnlacesYCuentas()
        Sesion.Iniciar()
        Dim n = Unico()
        Catalogos(n)
        ' Default debit and credit accounts, which the new article's link to an entry type is
        ' expected to copy.
        Ejecutar("UPDATE alm_configuracion SET codigo_cuenta_debito='1435', nombre_cuenta_debito='MERCANCIAS', codigo_cuenta_credito='2205', nombre_cuenta_credito='PROVEEDORES'")
        ' An external entry type that affects accounting, so saving the article creates a link to
        ' it that carries the accounts.
        Ejecutar("INSERT INTO alm_orden_ingreso_tipo (cod_tipo_ingreso, nom_tipo_ingreso, interno_externo, afecta_contabilidad) VALUES (@p0, @p1, 'E', 'S')", CStr(n), "TIPO A" & n)
        Registrar(n)
        ' One CONCAT checks name, subgroup and the C stored for Consumo in a single assertion,
        ' e.g. "ARTICULO A7/A701/C" for n = 7.
        Assert.Equal("ARTICULO A" & n & "/A" & n & "01/C", Valor("SELECT CONCAT(nom_articulo, '/', cod_subgrupo, '/', con_devolutivo) FROM alm_articulo WHERE cod_articulo=@p0", "A" & n))
        Assert.Equal(1500.0, CDbl(Valor("SELECT pre_articulo FROM alm_articulo WHERE cod_articulo=@p0", "A" & n)))
        ' The link for type n holds the 1435 and 2205 set in alm_configuracion above.
        Assert.Equal("1435/2205", Valor("SELECT CONCAT(debito_codigo, '/', credito_codigo) FROM alm_articulo_orden_ingreso_tipo_contabilidad WHERE cod_articulo=@p0 AND cod_tipo_ingreso=@p1", "A" & n, CStr(n)))
        ' The view resolves the brand code 7 to its name MARCA A7.
        Assert.Equal("MARCA A" & n, Valor("SELECT nom_marca FROM view_alm_articulo WHERE cod_articulo=@p0", "A" & n))
    End Sub

    ''' <summary>The suppliers of a new article: one chosen with the grid's button, one whose NIT is typed into the grid
    ''' (its name comes from tercero); a price that is no number is saved as 0.</summary>
    <Fact>
    Public Sub Articulo_GuardaSusProveedoresYUnPrecioNoNumericoComoCero()
        Sesion.Iniciar()
        ' Two unique numbers give two suppliers with NITs n followed by 1 and m followed by 2,
        ' e.g. 71 and 82 for n = 7 and m = 8.
        Dim n = Unico(), m = Unico()
        Catalogos(n)
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter) VALUES (@p0, @p1, @p2), (@p3, @p4, @p5)", CStr(n), n & "1", "PROVEEDOR " & n, CStr(m), m & "2", "PROVEEDOR " & m)
        Dim nombre As String = Nothing
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Frm.frmArticulo)
                           ' Each dialog that opens is passed to this function, which decides by
                           ' its type how to drive it.
                           ans.OnForm = Function(d)
                                            If TypeOf d Is frmTerceroSeleccionar Then
                                                ' The selector's typing and clicks are posted with
                                                ' BeginInvoke, so they run from the selector's own
                                                ' modal loop after it is shown rather than before.
                                                d.BeginInvoke(Sub()
                                                                  Ui.Ctl(Of TextBox)(d, "txtIdentificacion").Text = n & "1"
                                                                  Ui.Ctl(Of Button)(d, "btnBuscar").PerformClick()
                                                                  Ui.Ctl(Of Button)(d, "btnSeleccionar").PerformClick()
                                                              End Sub)
                                                Return True
                                            End If
                                            ' Any other dialog is the article's Registro form; the
                                            ' handler Dialogo builds is called at once with it.
                                            Return Dialogo(Of frmArticuloRegistro)(Sub(r)
                                                                                       Llenar(r, n)
                                                                                       ' Focus goes into the price box and leaves it with
                                                                                       ' 12x typed, so the box's enter and leave handling
                                                                                       ' runs on a value that is no number.
                                                                                       Ui.Focus(r.txtPrecio) : r.txtPrecio.Text = "12x" : Ui.Focus(r.txtpreciocompra)
                                                                                       Dim g = r.dgvprovedor
                                                                                       ' The buscar cell of the row for new records is
                                                                                       ' clicked through its handler, which opens
                                                                                       ' frmTerceroSeleccionar; that selector fills the
                                                                                       ' grid's first row with the supplier whose NIT ends
                                                                                       ' in 1.
                                                                                       Ui.Invoke(r, "dgvprovedor_CellContentClick", g, New DataGridViewCellEventArgs(g.Columns("buscar").Index, g.NewRowIndex))
                                                                                       g.CurrentCell = g.Rows(g.NewRowIndex).Cells("nit")      ' the NIT typed into the row for new records
                                                                                       ' Begin, type, mark dirty and end the edit, as a
                                                                                       ' user does, so the grid's edit events fill in the
                                                                                       ' supplier's name from tercero.
                                                                                       g.BeginEdit(True)
                                                                                       g.EditingControl.Text = m & "2"
                                                                                       g.NotifyCurrentCellDirty(True)
                                                                                       g.EndEdit()
                                                                                       Ui.Pump()
                                                                                       ' Row 1 is the second supplier, since row 0 was
                                                                                       ' taken by the one chosen with the button; its name
                                                                                       ' is read while the dialog is still open.
                                                                                       nombre = CStr(g.Rows(1).Cells("nom_ter").Value)
                                                                                       Ui.Focus(r.btnAceptar) : r.btnAceptar.PerformClick()
                                                                                   End Sub)(d)
                                        End Function
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump()
                       End Sub, DialogResult.Yes)
        Assert.Equal("PROVEEDOR " & m, nombre)
        ' The save confirmation is the only message shown, so the price 12x raised no message box.
        Assert.Equal({"Desea guardar los cambios realizados?"}, a.Messages.ToArray())
        Assert.Equal(0.0, CDbl(Valor("SELECT pre_articulo FROM alm_articulo WHERE cod_articulo=@p0", "A" & n)))
        ' GROUP_CONCAT in NIT order puts both suppliers in one string, e.g. "71/PROVEEDOR
        ' 7;82/PROVEEDOR 8" for n = 7 and m = 8.
        Assert.Equal(n & "1/PROVEEDOR " & n & ";" & m & "2/PROVEEDOR " & m,
                     Valor("SELECT GROUP_CONCAT(CONCAT(nit_ter, '/', nom_ter) ORDER BY nit_ter SEPARATOR ';') FROM alm_articulo_provedor WHERE cod_articulo=@p0", "A" & n))
    End Sub

    ''' <summary>Modificar and Aceptar on a saved article: its VNR link is not inserted a second time, and a weight with
    ''' decimals (shown as 2,5000) is saved back as 2.5.</summary>
    <Fact>
    Public Sub Articulo_AlModificarloNoDuplicaSuEnlaceVnr()
        Sesion.Iniciar()
        Dim n = Unico()
        Catalogos(n)
        Registrar(n)
        ' Registrar has already created exactly one VNR link, the count the update below must
        ' keep.
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM alm_articulo_vna_contabilidad WHERE cod_articulo=@p0", "A" & n))
        ' A weight with decimals is written directly, so the form loads it and has to save it back
        ' through its own formatting.
        Ejecutar("UPDATE alm_articulo SET peso_bruto=2.5 WHERE cod_articulo=@p0", "A" & n)
        Dim mensajes = Ui.Run(Sub(a)
                                  Dim f = Abrir(Frm.frmArticulo)
                                  ' The search by code leaves only this article in the grid, which
                                  ' the assert checks before selecting it for Modificar.
                                  Ui.Ctl(Of RadioButton)(f, "rbtCodigo").Checked = True
                                  Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = "A" & n
                                  Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                                  Dim g = Ui.Ctl(Of DataGridView)(f, "dgvArticulo")
                                  Assert.Equal(1, g.RowCount)
                                  g.CurrentCell = g.Rows(0).Cells("cod_articulo")
                                  a.OnForm = Dialogo(Of frmArticuloRegistro)(Sub(r)
                                                                                 ' The dates are typed again, as Llenar types them,
                                                                                 ' before accepting.
                                                                                 r.mskFechaven.Text = "31/12/2027" : r.mskfechaingreso.Text = "01/02/2026"
                                                                                 r.btnAceptar.PerformClick()
                                                                             End Sub)
                                  Ui.Item(f, "tsmModificar").PerformClick()
                                  Ui.Pump()
                              End Sub, DialogResult.Yes).Messages
        Assert.Equal({"Desea guardar los cambios realizados?"}, mensajes.ToArray())
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM alm_articulo_vna_contabilidad WHERE cod_articulo=@p0", "A" & n))
        ' 2.5 read back shows that the weight shown with a comma was parsed with its decimals, not
        ' saved as 25000 or 2.
        Assert.Equal(2.5, CDbl(Valor("SELECT peso_bruto FROM alm_articulo WHERE cod_articulo=@p0", "A" & n)))
    End Sub
End Class
