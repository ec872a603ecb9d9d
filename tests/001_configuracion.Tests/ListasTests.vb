''' <summary>
''' CFG-02, 03, 04, 06, 07, 08, 09: the list forms of Configuración add a row with Nuevo, change it with
''' Modificar, print the list and delete the row with Eliminar.
''' </summary>
Public Class ListasTests
    ''' <summary>
    ''' Opens the list from the main menu and runs Nuevo, Modificar, Imprimir and Eliminar on the row whose
    ''' grid cell Columna holds Clave; Leer (one parameter, the key) reads the changed column back.
    ''' </summary>
    Private Shared Sub Recorrer(Menu As String, Forma As String, Grid As String, Columna As String, Clave As String,
                                Nuevo As Action(Of Form), Editar As Action(Of Form), Leer As String, Esperado As String)
        Ui.Run(Sub(a)
                   Dim f = Abrir(Iniciar(), Menu, Forma)
                   AlAbrir(a, Nuevo)
                   Clic(f, "tsmNuevo")
                   Seleccionar(Grilla(f, Grid), Columna, Clave)
                   AlAbrir(a, Editar)
                   Clic(f, "tsmModificar")
                   Assert.Equal(Esperado, Convert.ToString(Consulta(Leer, Clave).Rows(0)(0)))
                   Reporte = Nothing
                   Clic(f, "tsmImprimir")
                   Assert.Equal("'COMERCIALIZADORA DEL VALLE DE PRUEBAS'", Reporte.DataDefinition.FormulaFields("Entidad").Text)
                   Assert.NotNull(Reporte.Table)
                   Seleccionar(Grilla(f, Grid), Columna, Clave)
                   Clic(f, "tsmEliminar")
               End Sub, DialogResult.Yes)
        Assert.Empty(Consulta(Leer, Clave).Rows)
    End Sub

    <Fact>
    Public Sub CentrosDeCosto()
        Dim Cod = Codigo()
        Recorrer("CentroCosto", "frmCentroCosto", "dgvCentroUtilidad", "cod_centro_costo", Cod,
                 Sub(d)
                     Texto(d, "txtCodigo").Text = Cod
                     Texto(d, "txtCentro").Text = "VENTAS " & Cod
                 End Sub,
                 Sub(d) Texto(d, "txtCentro").Text = "MERCADEO " & Cod,
                 "SELECT nom_centro_costo FROM centro_costo WHERE cod_centro_costo = @p0", "MERCADEO " & Cod)
    End Sub

    <Fact>
    Public Sub Departamentos()
        Dim Cod = Codigo()
        Recorrer("tsmDepartamento", "frmDepartamento", "dgvDepartamento", "cod_dep", Cod,
                 Sub(d)
                     Texto(d, "txtCodigo").Text = Cod
                     Texto(d, "txtDepartamento").Text = "DEPTO " & Cod
                     Texto(d, "txtpais").Text = "57"
                 End Sub,
                 Sub(d) Texto(d, "txtDepartamento").Text = "PROVINCIA " & Cod,
                 "SELECT nom_dep FROM departamento WHERE cod_dep = @p0", "PROVINCIA " & Cod)
    End Sub

    <Fact>
    Public Sub SalarioMinimo()
        Dim Cod = Codigo(), Año = CStr(3000 + CInt(Cod) Mod 5000)
        Recorrer("SalarioMinimoToolStripMenuItem", "frmsalario", "dgvsalario", "ide_salario_minimo", Cod,
                 Sub(d)
                     Texto(d, "txtCodigo").Text = Cod
                     Texto(d, "txtCargo").Text = Año
                     Texto(d, "txtnivel").Text = "1300000"
                 End Sub,
                 Sub(d) Texto(d, "txtnivel").Text = "1423500",
                 "SELECT CAST(val_salario_minimo AS SIGNED) FROM nom_salario_minimo WHERE ide_salario_minimo = @p0", "1423500")
    End Sub

    <Fact>
    Public Sub AñoDeTrabajo()
        Dim Cod = Codigo()
        Recorrer("AñoDeTrabajoToolStripMenuItem", "frmañotrabajo", "dgvano", "ide_salario_minimo", Cod,
                 Sub(d)
                     Texto(d, "txtCodigo").Text = Cod
                     Texto(d, "txtCargo").Text = "AÑO " & Cod
                 End Sub,
                 Sub(d) Texto(d, "txtCargo").Text = "VIGENCIA " & Cod,
                 "SELECT nom_año FROM con_año_contabilidad WHERE ide_año = @p0", "VIGENCIA " & Cod)
    End Sub

    <Fact>
    Public Sub Vendedores()
        Dim Cod = Codigo()
        Recorrer("VendedorToolStripMenuItem", "frmvendedor", "dgvCargo", "cod_cargo", Cod,
                 Sub(d)
                     Texto(d, "txtCodigo").Text = Cod
                     Texto(d, "txtCargo").Text = "VENDEDOR " & Cod
                     Texto(d, "txtnivel").Text = "CALLE 5"
                     Texto(d, "txttelf").Text = "6020000"
                     Texto(d, "txtcel").Text = "3000000000"
                 End Sub,
                 Sub(d) Texto(d, "txttelf").Text = "6021111",
                 "SELECT tel_vendedor FROM vendedor WHERE ide_vendedor = @p0", "6021111")
    End Sub
End Class
