''' <summary>
''' CFG-02, 03, 04, 06, 07, 08, 09: the list forms of Configuración add a row with Nuevo, change it with
''' Modificar, print the list and delete the row with Eliminar.
''' </summary>
Public Class ListasTests
    ''' <summary>
    ''' Opens the list from the main menu and runs Nuevo, Modificar, Imprimir and Eliminar on the row whose
    ''' grid cell Columna holds Clave; Leer (one parameter, the key) reads the changed column back. The print is
    ''' the report Informe over the list's own rows; Despues checks the list after the delete.
    ''' </summary>
    Private Shared Sub Recorrer(Menu As String, Forma As String, Grid As String, Columna As String, Clave As String,
                                Nuevo As Action(Of Form), Editar As Action(Of Form), Leer As String, Esperado As String,
                                Informe As String, Optional Despues As Action(Of Form) = Nothing)
        ' Each step works on the same list form f; Ui.Run answers every confirmation, including
        ' the delete's, with Yes.
        Ui.Run(Sub(a)
                   Dim f = Abrir(Iniciar(), Menu, Forma)
                   ' Nuevo fills the registration dialog opened by tsmNuevo; Editar, registered
                   ' later, fills the one opened by tsmModificar.
                   AlAbrir(a, Nuevo)
                   Clic(f, "tsmNuevo")
                   Seleccionar(Grilla(f, Grid), Columna, Clave)
                   AlAbrir(a, Editar)
                   Clic(f, "tsmModificar")
                   ' Leer gets Clave as @p0 and must return one row; its first column is compared
                   ' as text with Esperado.
                   Assert.Equal(Esperado, Convert.ToString(Consulta(Leer, Clave).Rows(0)(0)))
                   ' Cleared so the assertions below read the report produced by this Imprimir,
                   ' not one left over from an earlier test.
                   Reporte = Nothing
                   Clic(f, "tsmImprimir")
                   Assert.Equal("'COMERCIALIZADORA DEL VALLE DE PRUEBAS'", Reporte.DataDefinition.FormulaFields("Entidad").Text)
                   Assert.EndsWith(Informe, Reporte.FileName)
                   ' The key may sit in any column of the report's rows, because column names
                   ' differ from one report to another.
                   Assert.Contains(Reporte.Table.Rows.Cast(Of DataRow)(), Function(r) r.ItemArray.Any(Function(v) Convert.ToString(v) = Clave))
                   Seleccionar(Grilla(f, Grid), Columna, Clave)
                   Clic(f, "tsmEliminar")
                   If Despues IsNot Nothing Then Despues(f)
               End Sub, DialogResult.Yes)
        ' Once the forms are closed the same query finds nothing, which proves Eliminar reached
        ' the database.
        Assert.Empty(Consulta(Leer, Clave).Rows)
    End Sub

    ''' <summary>Codes with letters, as a user may give them: after a delete the list still shows the other centres.</summary>
    <Fact>
    Public Sub CentrosDeCosto()
        ' Both codes carry letters. Otro is inserted directly and never selected, so it must still
        ' be listed after Cod is deleted.
        Dim Cod = "VT" & Codigo(), Otro = "AD" & Codigo()
        Ejecutar("INSERT INTO centro_costo (cod_centro_costo, nom_centro_costo) VALUES (@p0, @p1)", Otro, "ADMINISTRACION " & Otro)
        Recorrer("CentroCosto", "frmCentroCosto", "dgvCentroUtilidad", "cod_centro_costo", Cod,
                 Sub(d)
                     Texto(d, "txtCodigo").Text = Cod
                     Texto(d, "txtCentro").Text = "VENTAS " & Cod
                 End Sub,
                 Sub(d) Texto(d, "txtCentro").Text = "MERCADEO " & Cod,
                 "SELECT nom_centro_costo FROM centro_costo WHERE cod_centro_costo = @p0", "MERCADEO " & Cod, "centro_costo.rpt",
                 Sub(f)
                     Assert.Contains(Grilla(f, "dgvCentroUtilidad").Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("cod_centro_costo").Value) = Otro)
                     ' With other centres left in the list, printing stays enabled after the
                     ' delete.
                     Assert.True(Ui.Item(f, "tsmImprimir").Enabled)
                 End Sub)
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
                 "SELECT nom_dep FROM departamento WHERE cod_dep = @p0", "PROVINCIA " & Cod, "departamento.rpt")
    End Sub

    <Fact>
    Public Sub SalarioMinimo()
        ' Mod binds tighter than +, so the year is 3000 plus the code modulo 5000, between 3000
        ' and 7999: a code of 12345678 gives 678 and the year 3678.
        Dim Cod = Codigo(), Año = CStr(3000 + CInt(Cod) Mod 5000)
        Recorrer("SalarioMinimoToolStripMenuItem", "frmsalario", "dgvsalario", "ide_salario_minimo", Cod,
                 Sub(d)
                     Texto(d, "txtCodigo").Text = Cod
                     Texto(d, "txtCargo").Text = Año
                     Texto(d, "txtnivel").Text = "1300000"
                 End Sub,
                 Sub(d) Texto(d, "txtnivel").Text = "1423500",
                 "SELECT CAST(val_salario_minimo AS SIGNED) FROM nom_salario_minimo WHERE ide_salario_minimo = @p0", "1423500", "salario_minimo.rpt")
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
                 "SELECT nom_año FROM con_año_contabilidad WHERE ide_año = @p0", "VIGENCIA " & Cod, "año_trabajo.rpt")
    End Sub

    <Fact>
    Public Sub Vendedores()
        Dim Cod = Codigo()
        ' The seller form uses a grid named dgvCargo with a cod_cargo column, while the check
        ' reads the phone back by ide_vendedor.
        Recorrer("VendedorToolStripMenuItem", "frmvendedor", "dgvCargo", "cod_cargo", Cod,
                 Sub(d)
                     Texto(d, "txtCodigo").Text = Cod
                     Texto(d, "txtCargo").Text = "VENDEDOR " & Cod
                     Texto(d, "txtnivel").Text = "CALLE 5"
                     Texto(d, "txttelf").Text = "6020000"
                     Texto(d, "txtcel").Text = "3000000000"
                 End Sub,
                 Sub(d) Texto(d, "txttelf").Text = "6021111",
                 "SELECT tel_vendedor FROM vendedor WHERE ide_vendedor = @p0", "6021111", "vendedor.rpt")
    End Sub
End Class
