''' <summary>
''' ALM-17..26: the catalogue windows (Datos básicos) as their menu items open them: Nuevo opens the *Registro
''' dialog, Aceptar saves, and the window's grid lists the new row.
''' </summary>
Public Class CatalogosTests

    ''' <summary>Opens the list window, clicks Nuevo, fills the dialog with Fill and clicks its Aceptar.</summary>
    Private Shared Sub Nuevo(Of TLista As Form, TRegistro As Form)(Crear As Func(Of TLista), Fill As Action(Of TRegistro))
        ' Each catalogue test runs this way: the handler is in place before Nuevo, whose click
        ' opens the Registro dialog modally.
        Ui.Run(Sub(a)
                   Dim lista = Abrir(Crear())
                   a.OnForm = Dialogo(Of TRegistro)(Sub(r)
                                                         Fill(r)
                                                         Ui.Ctl(Of Button)(r, "btnAceptar").PerformClick()
                                                     End Sub)
                   Ui.Item(lista, "tsmNuevo").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>Like Nuevo, once per name; a dialog that refuses its name stays open and is closed here.</summary>
    Private Shared Sub Nuevos(Of TLista As Form, TRegistro As Form)(Crear As Func(Of TLista), Fill As Action(Of TRegistro, String), ParamArray nombres As String())
        ' All names go through one list window in one run; the handler is set again for every name
        ' before its Nuevo click.
        Ui.Run(Sub(a)
                   Dim lista = Abrir(Crear())
                   For Each nombre In nombres
                       a.OnForm = Dialogo(Of TRegistro)(Sub(r)
                                                             Fill(r, nombre)
                                                             Ui.Ctl(Of Button)(r, "btnAceptar").PerformClick()
                                                             ' A refused name leaves the dialog open; closing it
                                                             ' returns control to the list for the next name.
                                                             If Not r.IsDisposed Then r.Close()
                                                         End Sub)
                       Ui.Item(lista, "tsmNuevo").PerformClick()
                       Ui.Pump()
                   Next
               End Sub, DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub Grupo_SeRegistra()
        Sesion.Iniciar()
        Dim n = Unico()
        ' The deterioration typed as 5 is checked below as por_deterioro 5.
        Nuevo(Of frmGrupo, frmGrupoRegistro)(Function() Frm.frmGrupo, Sub(r)
                                                              r.txtCodigo.Text = "G" & n : r.txtGrupo.Text = "GRUPO " & n : r.txtdeterioro.Text = "5"
                                                          End Sub)
        Assert.Equal("GRUPO " & n, Valor("SELECT nom_grupo FROM alm_grupo WHERE cod_grupo=@p0", "G" & n))
        Assert.Equal(5.0, CDbl(Valor("SELECT por_deterioro FROM alm_grupo WHERE cod_grupo=@p0", "G" & n)))
    End Sub

    ''' <summary>A code already registered is refused; corrected in the same dialog, the group then saves.</summary>
    <Fact>
    Public Sub Grupo_TrasUnCodigoRepetidoSeCorrigeYSeRegistra()
        Sesion.Iniciar()
        Dim n = Unico()
        ' Code R followed by n already exists, so the first Aceptar in the dialog below collides
        ' with it.
        Ejecutar("INSERT INTO alm_grupo (cod_grupo, nom_grupo, por_deterioro) VALUES (@p0, @p1, 0)", "R" & n, "GRUPO R" & n)
        Ui.Run(Sub(a)
                   Dim lista = Abrir(Frm.frmGrupo)
                   a.OnForm = Dialogo(Of frmGrupoRegistro)(Sub(r)
                                                                ' The first click is refused for the repeated code R
                                                                ' followed by n; the same dialog is then given G
                                                                ' followed by n and accepted again.
                                                                r.txtCodigo.Text = "R" & n : r.txtGrupo.Text = "GRUPO " & n : r.txtdeterioro.Text = "0"
                                                                Ui.Ctl(Of Button)(r, "btnAceptar").PerformClick()
                                                                r.txtCodigo.Text = "G" & n
                                                                Ui.Ctl(Of Button)(r, "btnAceptar").PerformClick()
                                                                ' If either click left the dialog open it is closed
                                                                ' here, so ShowDialog returns.
                                                                If Not r.IsDisposed Then r.Close()
                                                            End Sub)
                   Ui.Item(lista, "tsmNuevo").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
        Assert.Equal("GRUPO " & n, Valor("SELECT nom_grupo FROM alm_grupo WHERE cod_grupo=@p0", "G" & n))
    End Sub

    <Fact>
    Public Sub Subgrupo_SeRegistraEnElGrupoElegido()
        Sesion.Iniciar()
        Dim n = Unico()
        Ejecutar("INSERT INTO alm_grupo (cod_grupo, nom_grupo, por_deterioro) VALUES (@p0, @p1, 0)", "S" & n, "GRUPO S" & n)
        Ui.Run(Sub(a)
                   Dim f = Abrir(Frm.frmSubgrupo)
                   ' The new subgroup belongs to the group selected in dgvGrupo, so the seeded
                   ' group's row is made current first; First throws if the list does not show it.
                   Dim g = f.dgvGrupo.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("cod_grupo").Value) = "S" & n)
                   f.dgvGrupo.CurrentCell = g.Cells("cod_grupo")
                   a.OnForm = Dialogo(Of frmSubgrupoRegistro)(Sub(r)
                                                                  r.txtCodigo.Text = "S" & n & "01" : r.txtSubgrupo.Text = "SUBGRUPO " & n
                                                                  Ui.Ctl(Of Button)(r, "btnAceptar").PerformClick()
                                                              End Sub)
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Ui.Pump()
                   ' Once the modal dialog has closed, the main window must be usable again.
                   Assert.True(f.MdiParent.Enabled, "the main window stays disabled")
               End Sub, DialogResult.Yes)
        ' One CONCAT checks both the group the subgroup was filed under and its name.
        Assert.Equal("S" & n & "/SUBGRUPO " & n, Valor("SELECT CONCAT(cod_grupo, '/', nom_subgrupo) FROM alm_subgrupo WHERE cod_subgrupo=@p0", "S" & n & "01"))
    End Sub

    <Fact>
    Public Sub Presentacion_SeRegistra()
        Sesion.Iniciar()
        Dim n = Unico()
        Nuevo(Of frmPresentacion, frmPresentacionRegistro)(Function() Frm.frmPresentacion, Sub(r)
                                                                                    r.txtCodigo.Text = "P" & n : r.txtPresentacion.Text = "CAJA " & n
                                                                                End Sub)
        Assert.Equal("CAJA " & n, Valor("SELECT nom_presentacion FROM presentacion WHERE cod_presentacion=@p0", "P" & n))
    End Sub

    <Fact>
    Public Sub Presentacion_SeModificaYSeEliminaDesdeSuLista()
        Sesion.Iniciar()
        Dim codigo = CStr(Unico())
        Ejecutar("INSERT INTO presentacion (cod_presentacion, nom_presentacion) VALUES (@p0, @p1)", codigo, "BOLSA " & codigo)
        Ui.Run(Sub(a)
                   Dim f = Abrir(Frm.frmPresentacion)
                   ' The row is found by its code and made current, as Modificar works on the
                   ' selected row.
                   f.dgvPresentacion.CurrentCell = f.dgvPresentacion.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("cod_presentacion").Value) = codigo).Cells(0)
                   a.OnForm = Dialogo(Of frmPresentacionRegistro)(Sub(r)
                                                                      r.txtPresentacion.Text = "BOLSA " & codigo & " MODIFICADA"
                                                                      r.btnAceptar.PerformClick()
                                                                  End Sub)
                   Ui.Item(f, "tsmModificar").PerformClick()
                   Ui.Pump()
                   ' Checked inside the run, while the list is still open for the deletion that
                   ' follows.
                   Assert.Equal("BOLSA " & codigo & " MODIFICADA", Valor("SELECT nom_presentacion FROM presentacion WHERE cod_presentacion=@p0", codigo))
                   ' The row is looked up by code again rather than reused, so Eliminar acts on
                   ' this presentation whatever the list now shows.
                   f.dgvPresentacion.CurrentCell = f.dgvPresentacion.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("cod_presentacion").Value) = codigo).Cells(0)
                   Ui.Item(f, "tsmEliminar").PerformClick()
               End Sub, DialogResult.Yes)
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM presentacion WHERE cod_presentacion=@p0", codigo))
    End Sub

    ''' <summary>After Modificar is opened on a presentation and cancelled, Imprimir still prints the whole list.</summary>
    <Fact>
    Public Sub Presentacion_TrasCancelarModificarSeImprimeLaListaEntera()
        Sesion.Iniciar()
        Dim codigo = CStr(Unico())
        ' Two presentations, so a report of only the selected one would differ from the whole
        ' list.
        Ejecutar("INSERT INTO presentacion (cod_presentacion, nom_presentacion) VALUES (@p0, 'SACO'), (@p1, 'TARRO')", codigo, codigo & "1")
        ' The Registro dialog opened by Modificar is cancelled; Imprimir is then clicked on the
        ' same list and its report returned for the count below.
        Dim rep = ReportesTests.Informe(Of frmPresentacionRegistro)(Sub(r) r.btnCancelar.PerformClick(), Abrir:=Sub()
                                                                                                          Dim f = Abrir(Frm.frmPresentacion)
                                                                                                          f.dgvPresentacion.CurrentCell = f.dgvPresentacion.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("cod_presentacion").Value) = codigo).Cells(0)
                                                                                                          Ui.Item(f, "tsmModificar").PerformClick()
                                                                                                          Ui.Item(f, "tsmImprimir").PerformClick()
                                                                                                      End Sub)
        ' The report's rows equal every presentation in the table, not just the one selected
        ' before Modificar.
        Assert.Equal(Valor("SELECT COUNT(*) FROM presentacion"), CStr(rep.Rows.Count))
    End Sub

    ''' <summary>Codes with letters, as the Registro dialogs take them: a presentation is modified and a unit deleted.</summary>
    <Fact>
    Public Sub CodigosConLetras_SeModificanYSeEliminan()
        Sesion.Iniciar()
        Dim n = Unico()
        ' Codes mixing letters and digits, CJ7 and KG7 for n = 7.
        Ejecutar("INSERT INTO presentacion (cod_presentacion, nom_presentacion) VALUES (@p0, @p1)", "CJ" & n, "CAJA " & n)
        Ejecutar("INSERT INTO unidad_medida (cod_unidad_medida, nom_unidad_medida, cod_dian) VALUES (@p0, @p1, '94')", "KG" & n, "KILO " & n)
        Ui.Run(Sub(a)
                   Dim f = Abrir(Frm.frmPresentacion)
                   f.dgvPresentacion.CurrentCell = f.dgvPresentacion.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("cod_presentacion").Value) = "CJ" & n).Cells(0)
                   a.OnForm = Dialogo(Of frmPresentacionRegistro)(Sub(r)
                                                                      r.txtPresentacion.Text = "CAJA " & n & " GRANDE"
                                                                      r.btnAceptar.PerformClick()
                                                                  End Sub)
                   Ui.Item(f, "tsmModificar").PerformClick()
                   ' A second catalogue window opened in the same run; its unit is deleted from
                   ' its own list.
                   Dim u = Abrir(Frm.frmUnidadMedida)
                   u.dgvUnidadMedida.CurrentCell = u.dgvUnidadMedida.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("cod_unidad_medida").Value) = "KG" & n).Cells(0)
                   Ui.Item(u, "tsmEliminar").PerformClick()
               End Sub, DialogResult.Yes)
        Assert.Equal("CAJA " & n & " GRANDE", Valor("SELECT nom_presentacion FROM presentacion WHERE cod_presentacion=@p0", "CJ" & n))
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM unidad_medida WHERE cod_unidad_medida=@p0", "KG" & n))
    End Sub

    <Fact>
    Public Sub UnidadMedida_SeRegistraConSuCodigoDian()
        Sesion.Iniciar()
        Dim n = Unico()
        Nuevo(Of frmUnidadMedida, frmUnidadMedidaRegistro)(Function() Frm.frmUnidadMedida, Sub(r)
                                                                                    ' The DIAN code 94 is stored next to the name and
                                                                                    ' checked as "UNIDAD 7/94" for n = 7.
                                                                                    r.txtCodigo.Text = "U" & n : r.txtUnidadMedida.Text = "UNIDAD " & n : r.txtdian.Text = "94"
                                                                                End Sub)
        Assert.Equal("UNIDAD " & n & "/94", Valor("SELECT CONCAT(nom_unidad_medida, '/', cod_dian) FROM unidad_medida WHERE cod_unidad_medida=@p0", "U" & n))
    End Sub

    <Fact>
    Public Sub Marca_SeRegistraConElCodigoSiguienteSeModificaYSeElimina()
        Sesion.Iniciar()
        Dim n = Unico()
        ' The next code is worked out before Nuevo, where no code is typed; the brand saved must
        ' receive it, so the assertion holds only if no other brand is added in between.
        Dim siguiente = SqlS.f_strMaximoMas1("alm_marca", "cod_marca", g_strConexion)
        Nuevo(Of frmMarca, frmMarcaRegistro)(Function() Frm.frmMarca, Sub(r) r.txtMarca.Text = "MARCA " & n)
        Assert.Equal(siguiente, Valor("SELECT cod_marca FROM alm_marca WHERE nom_marca=@p0", "MARCA " & n))
        Ui.Run(Sub(a)
                   Dim f = Abrir(Frm.frmMarca)
                   f.dgvMarca.CurrentCell = f.dgvMarca.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("cod_marca").Value) = siguiente).Cells("cod_marca")
                   a.OnForm = Dialogo(Of frmMarcaRegistro)(Sub(r)
                                                               ' The new name is built on the loaded one, so the
                                                               ' result below also shows that Modificar loaded the
                                                               ' brand's current name.
                                                               r.txtMarca.Text = r.txtMarca.Text & " MODIFICADA"
                                                               r.btnAceptar.PerformClick()
                                                           End Sub)
                   Ui.Item(f, "tsmModificar").PerformClick()
                   Ui.Pump()
                   Assert.Equal("MARCA " & n & " MODIFICADA", Valor("SELECT nom_marca FROM alm_marca WHERE cod_marca=@p0", siguiente))
                   f.dgvMarca.CurrentCell = f.dgvMarca.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("cod_marca").Value) = siguiente).Cells("cod_marca")
                   ' Deleted by the code found above; the count below must then be 0.
                   Ui.Item(f, "tsmEliminar").PerformClick()
               End Sub, DialogResult.Yes)
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM alm_marca WHERE cod_marca=@p0", siguiente))
    End Sub

    <Fact>
    Public Sub Modelo_SeRegistra()
        Sesion.Iniciar()
        Dim n = Unico()
        Nuevo(Of frmModelo, frmModeloRegistro)(Function() Frm.frmModelo, Sub(r) r.txtModelo.Text = "MODELO " & n)
        ' No code is typed for a model, so only its presence is checked, not its value.
        Assert.NotEqual("", Valor("SELECT cod_modelo FROM alm_modelo WHERE nom_modelo=@p0", "MODELO " & n))
    End Sub

    <Fact>
    Public Sub Linea_SeRegistra()
        Sesion.Iniciar()
        Dim n = Unico()
        ' The line's name is typed into this dialog's txtUnidadMedida box.
        Nuevo(Of frmLinea, frmLineaRegistro)(Function() Frm.frmLinea, Sub(r) r.txtUnidadMedida.Text = "LINEA " & n)
        Assert.NotEqual("", Valor("SELECT cod_linea FROM alm_linea WHERE nom_linea=@p0", "LINEA " & n))
    End Sub

    <Fact>
    Public Sub Referencia_SeRegistra()
        Sesion.Iniciar()
        Dim n = Unico()
        Nuevo(Of frmReferencia, frmReferenciaRegistro)(Function() Frm.frmReferencia, Sub(r) r.txtReferencia.Text = "REF " & n)
        ' As for models and lines, the generated code only has to exist.
        Assert.NotEqual("", Valor("SELECT cod_referencia FROM alm_referencia WHERE nom_referencia=@p0", "REF " & n))
    End Sub

    <Fact>
    Public Sub TipoIngreso_SeRegistraInternoQueAfectaContabilidad()
        Sesion.Iniciar()
        Dim n = Unico()
        Nuevo(Of frmTipoIngreso, frmTipoIngresoRegistro)(Function() Frm.frmTipoIngreso, Sub(r)
                                                                                  r.txtTipoIngreso.Text = "COMPRA " & n : r.rbtInterno.Checked = True : r.rbtSi.Checked = True
                                                                              End Sub)
        Assert.Equal("IS", Valor("SELECT CONCAT(interno_externo, afecta_contabilidad) FROM alm_orden_ingreso_tipo WHERE nom_tipo_ingreso=@p0", "COMPRA " & n))
    End Sub

    <Fact>
    Public Sub TipoEgreso_SeRegistraExternoSinContabilidad()
        Sesion.Iniciar()
        Dim n = Unico()
        Nuevo(Of frmTipoEgreso, frmTipoEgresoRegistro)(Function() Frm.frmTipoEgreso, Sub(r)
                                                                                ' Externo and No are stored as E and N, giving "EN".
                                                                                r.txtTipoEgreso.Text = "CONSUMO " & n : r.rbtExterno.Checked = True : r.rbtNo.Checked = True
                                                                            End Sub)
        Assert.Equal("EN", Valor("SELECT CONCAT(interno_externo, afecta_contabilidad) FROM alm_orden_egreso_tipo WHERE nom_tipo_egreso=@p0", "CONSUMO " & n))
    End Sub

    ''' <summary>A name a unit of measure has is a valid entry type; a repeated name is refused without leaving the
    ''' shared connection in a transaction, so the next type is saved.</summary>
    <Fact>
    Public Sub TipoIngreso_NombreRepetidoNoImpideElSiguiente()
        Sesion.Iniciar()
        Dim n = Unico()
        ' A unit of measure already named DONACION followed by n; the entry type of the same name
        ' must still save.
        Ejecutar("INSERT INTO unidad_medida (cod_unidad_medida, nom_unidad_medida, cod_dian) VALUES (@p0, @p1, '94')", "T" & n, "DONACION " & n)
        Nuevos(Of frmTipoIngreso, frmTipoIngresoRegistro)(Function() Frm.frmTipoIngreso, Sub(r, nombre)
                                                                                   r.txtTipoIngreso.Text = nombre : r.rbtInterno.Checked = True : r.rbtSi.Checked = True
                                                                               End Sub, "DONACION " & n, "DONACION " & n, "TRASLADO " & n)
        ' Exactly one DONACION shows that the repeat was not inserted and the unit's name did not
        ' block the first.
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM alm_orden_ingreso_tipo WHERE nom_tipo_ingreso=@p0", "DONACION " & n))
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM alm_orden_ingreso_tipo WHERE nom_tipo_ingreso=@p0", "TRASLADO " & n))
    End Sub

    <Fact>
    Public Sub TipoEgreso_NombreRepetidoNoImpideElSiguiente()
        Sesion.Iniciar()
        Dim n = Unico()
        Nuevos(Of frmTipoEgreso, frmTipoEgresoRegistro)(Function() Frm.frmTipoEgreso, Sub(r, nombre)
                                                                                 r.txtTipoEgreso.Text = nombre : r.rbtExterno.Checked = True : r.rbtNo.Checked = True
                                                                             End Sub, "BAJA " & n, "BAJA " & n, "PRESTAMO " & n)
        ' PRESTAMO saved after the refusal shows that the repeat left the shared connection
        ' usable.
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM alm_orden_egreso_tipo WHERE nom_tipo_egreso=@p0", "PRESTAMO " & n))
    End Sub
End Class
