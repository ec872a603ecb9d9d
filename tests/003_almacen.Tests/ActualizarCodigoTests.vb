''' <summary>ALM-35..37: Herramientas › Actualizar código: a new code (and name) for an article, a subgroup and a
''' group; the article's code follows it into its kardex and links.</summary>
Public Class ActualizarCodigoTests

    ''' <summary>Opens the modal window as its menu item does, types the old code, the new code and name, Aceptar.</summary>
    Private Shared Sub Renombrar(Of T As Form)(Crear As Func(Of T), anterior As String, nuevo As String, nombre As String)
        ' The handler goes into a.OnForm before the dialog is created because ShowDialog blocks
        ' until it closes, so the fill-in must already be registered when the dialog appears.
        Ui.Run(Sub(a)
                   pg.EstablecerCulturaRegionalColombia()
                   a.OnForm = Dialogo(Of T)(Sub(f)
                                                Ui.Ctl(Of TextBox)(f, "txtCodigoAnterior").Text = anterior
                                                ' Typing the old code must already have brought up
                                                ' its current name; an empty name would mean the
                                                ' code was not found and the rename would prove
                                                ' nothing.
                                                Assert.NotEqual("", Ui.Ctl(Of TextBox)(f, "txtNombre").Text)
                                                Ui.Ctl(Of TextBox)(f, "txtCodigoActual").Text = nuevo
                                                Ui.Ctl(Of TextBox)(f, "txtNuevoNombre").Text = nombre
                                                Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                ' A refused code leaves the dialog open, so it is
                                                ' closed here to let ShowDialog return and the run
                                                ' finish.
                                                If Not f.IsDisposed Then f.Close()
                                            End Sub)
                   Crear().ShowDialog()
               End Sub, DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub Articulo_CambiaDeCodigoEnSusMovimientos()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        ' An article under the old code V followed by n (V7 for n = 7), in subgroup A701 from
        ' Catalogos, with one kardex row for the rename to carry along.
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_subgrupo, con_devolutivo) VALUES (@p0, @p1, @p2, 'C')", "V" & n, "VIEJO " & n, "A" & n & "01")
        Ejecutar("INSERT INTO alm_kardex (cod_articulo, num_ingreso_egreso, can_entrada, can_existencia) VALUES (@p0, '1', 1, 1)", "V" & n)
        Renombrar(Function() Frm.frmArticuloActualizarCodigo, "V" & n, "N" & n, "NUEVO " & n)
        Assert.Equal("NUEVO " & n, Valor("SELECT nom_articulo FROM alm_articulo WHERE cod_articulo=@p0", "N" & n))
        ' One kardex row under the new code together with none left under the old one shows that
        ' the rows were moved, not copied.
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM alm_kardex WHERE cod_articulo=@p0", "N" & n))
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM alm_articulo WHERE cod_articulo=@p0", "V" & n))
    End Sub

    <Fact>
    Public Sub Subgrupo_CambiaDeCodigo()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        ' Catalogos created subgroup A followed by n and 01; it becomes ...02 with a new name.
        Renombrar(Function() Frm.frmSubgrupoActualizarCodigo, "A" & n & "01", "A" & n & "02", "SUBGRUPO NUEVO " & n)
        Assert.Equal("SUBGRUPO NUEVO " & n, Valor("SELECT nom_subgrupo FROM alm_subgrupo WHERE cod_subgrupo=@p0", "A" & n & "02"))
    End Sub

    ''' <summary>A code another subgroup has is refused without leaving the shared connection in a transaction.</summary>
    <Fact>
    Public Sub Subgrupo_CodigoRepetidoNoImpideElSiguienteCambio()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        ' A second subgroup already holds code ...02, so the first rename below collides with it.
        Ejecutar("INSERT INTO alm_subgrupo (cod_grupo, cod_subgrupo, nom_subgrupo) VALUES (@p0, @p1, @p2)", "A" & n, "A" & n & "02", "SUBGRUPO B" & n)
        ' g_blnEditando is shared state, so it is reset here whatever an earlier test in the same
        ' session left in it.
        g_blnEditando = False
        ' Refused because ...02 is taken; the next rename of the same subgroup to ...03 must then
        ' save, showing that the refusal left the shared connection usable.
        Renombrar(Function() Frm.frmSubgrupoActualizarCodigo, "A" & n & "01", "A" & n & "02", "SUBGRUPO NUEVO " & n)
        Renombrar(Function() Frm.frmSubgrupoActualizarCodigo, "A" & n & "01", "A" & n & "03", "SUBGRUPO NUEVO " & n)
        Assert.Equal("SUBGRUPO NUEVO " & n, Valor("SELECT nom_subgrupo FROM alm_subgrupo WHERE cod_subgrupo=@p0", "A" & n & "03"))
    End Sub

    <Fact>
    Public Sub Grupo_CambiaDeCodigo()
        Sesion.Iniciar()
        Dim n = Unico()
        ArticulosTests.Catalogos(n)
        ' The group code A followed by n (A7) becomes B followed by n (B7).
        Renombrar(Function() Frm.frmGrupoActualizarCodigo, "A" & n, "B" & n, "GRUPO NUEVO " & n)
        Assert.Equal("GRUPO NUEVO " & n, Valor("SELECT nom_grupo FROM alm_grupo WHERE cod_grupo=@p0", "B" & n))
    End Sub
End Class
