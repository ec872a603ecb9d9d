''' <summary>VAL-01..03: customers (search, modify, delete, print), redeeming points into a bonus, and the bonuses.</summary>
Public Class ClientesTests

    Private Shared Function Buscar(f As frmClientes, nit As String) As DataGridView
        Ui.Ctl(Of RadioButton)(f, "rbtNumDoc").Checked = True
        Ui.Ctl(Of TextBox)(f, "txtNit").Text = nit
        f.btnBuscar_Click(f.btnBuscar, EventArgs.Empty)
        Return Ui.Ctl(Of DataGridView)(f, "dgvDatos")
    End Function

    <Fact>
    Public Sub Clientes_BuscarModificarImprimirYEliminar()
        Sesion.Iniciar()
        Dim n = Unico(), cod = Cliente(n, "10")
        Dim vistos As New List(Of ReportDocument)
        Dim r = Ui.Run(Sub(a)
                           Menu("tsmClientes")
                           Dim f = Frm.frmClientes
                           Dim dgv = Buscar(f, "9" & n)
                           Assert.Equal(1, dgv.RowCount)
                           Assert.Equal("CALI", dgv.Rows(0).Cells("nom_mun").Value)
                           Assert.Equal("10", CStr(dgv.Rows(0).Cells("puntos").Value))
                           a.OnForm = Dialogo(Of frmClientesRegistro)(Sub(d)
                                                                          d.txtCliente.Text = "CLIENTE CAMBIADO " & n
                                                                          d.txtTelefonos.Text = "777"
                                                                          d.btnGuardar.PerformClick()
                                                                      End Sub)
                           Registro("tsmModificar")
                           ' Mono disables the main form (and so the shared toolbar the print item follows) while the
                           ' dialog's save refreshes the list: the user searches again before printing.
                           Buscar(f, "9" & n)
                           a.OnForm = Reportes(vistos)
                           Registro("tsmImprimir")
                           ' the window's Registro items (Eliminar among them) are the main form's Registro menu
                           Registro("tsmEliminar")
                       End Sub, DialogResult.Yes)
        Assert.Equal("", Valor("SELECT nom_ter FROM tercero WHERE cod_ter=@p0", cod))
        Assert.Contains("Información almacenadas con éxito.", r.Messages)
        Assert.Equal(1, vistos.Count)
        Assert.EndsWith("\Reportes\Cliente.rpt", vistos(0).FileName)
        Assert.Contains(vistos(0).Rows.Cast(Of DataRow), Function(x) CStr(x("nom_ter")) = "CLIENTE CAMBIADO " & n AndAlso CStr(x("tel_ter")) = "777")
    End Sub

    <Fact>
    Public Sub Puntos_SeCanjeanPorUnBonoDeCuatroVecesSuValor()
        Sesion.Iniciar()
        Dim n = Unico(), cod = Cliente(n, "100")
        Dim bono As String = ""
        Ui.Run(Sub(a)
                   Menu("tsmClientes")
                   Dim f = Frm.frmClientes
                   Buscar(f, "9" & n)
                   a.OnForm = Dialogo(Of frmbonoregistro)(Sub(d)
                                                              bono = d.txtcodigobono.Text
                                                              ' the user enters the box, then types the points
                                                              Ui.Focus(d.txtpuntospagados)
                                                              d.txtpuntospagados.Text = "30"
                                                              Ui.Focus(d.mskFecfin1)
                                                              d.mskFecfin1.Text = "31/12/2026"
                                                              d.btnGuardar.PerformClick()
                                                          End Sub)
                   Registro("tsmNuevo")   ' Pagar Puntos
               End Sub, DialogResult.Yes)
        Assert.Equal("70", Valor("SELECT cod_dependencia FROM tercero WHERE cod_ter=@p0", cod))
        Assert.Equal("120.00/30.00/E", Valor("SELECT CONCAT(valor, '/', valor_puntos, '/', est_bono) FROM alm_bonos WHERE cod_bono=@p0 AND cod_ter=@p1", bono, cod))
    End Sub

    ''' <summary>The bonus dialog reads a value of zero in words as "cero".</summary>
    <Fact>
    Public Sub Puntos_UnBonoDeCeroSeLeeCero()
        Sesion.Iniciar()
        Dim n = Unico(), letras = ""
        Cliente(n, "100")
        Ui.Run(Sub(a)
                   Menu("tsmClientes")
                   Buscar(Frm.frmClientes, "9" & n)
                   a.OnForm = Dialogo(Of frmbonoregistro)(Sub(d)
                                                              d.txtpuntospagados.Text = "0"
                                                              letras = d.lblValorLetras.Text
                                                              d.Close()
                                                          End Sub)
                   Registro("tsmNuevo")   ' Pagar Puntos
               End Sub, DialogResult.Yes)
        Assert.StartsWith("CERO", letras)
    End Sub

    <Fact>
    Public Sub Puntos_SinPuntosNoAbreElCanje()
        Sesion.Iniciar()
        Dim n = Unico()
        Cliente(n, "0")
        Dim r = Ui.Run(Sub(a)
                           Menu("tsmClientes")
                           Dim f = Frm.frmClientes
                           Buscar(f, "9" & n)
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump()
                           Assert.DoesNotContain(a.Forms, Function(x) TypeOf x Is frmbonoregistro)
                       End Sub)
        Assert.Contains("El cliente seleccionado no pose puntos disponibles", r.Messages)
    End Sub

    ''' <summary>Bonus n of customer cod (E = issued), worth 4 x points.</summary>
    Private Shared Sub Bono(n As Integer, cod As String, puntos As Integer)
        Ejecutar("INSERT INTO alm_bonos (cod_bono, cod_ter, nit_ter, nom_ter, est_bono, fec_vencimiento, valor_puntos, valor, tipo_bono) " &
                 "VALUES (@p0, @p1, @p2, @p3, 'E', '20261231', @p4, @p5, 'EFECTIVO')", CStr(n), cod, "9" & n, "CLIENTE " & n, puntos, puntos * 4)
    End Sub

    Private Shared Function Fila(f As frmbono, bono As String) As DataGridView
        Dim dgv = Ui.Ctl(Of DataGridView)(f, "dgvDatos")
        Dim x = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("cod_bono").Value) = bono)
        dgv.CurrentCell = x.Cells("cod_bono")
        Ui.Pump()
        Return dgv
    End Function

    <Fact>
    Public Sub Bonos_SePaganYAlEliminarseDevuelvenLosPuntos()
        Sesion.Iniciar()
        Dim n = Unico(), cod = Cliente(n, "5")
        Bono(n, cod, 20)
        Bono(n + 500000, cod, 10)
        Dim vistos As New List(Of ReportDocument)
        Ui.Run(Sub(a)
                   Menu("tsmBonos")
                   Dim f = Frm.frmbono
                   Ui.Invoke(f, "BuscarRegistro")
                   Fila(f, CStr(n))
                   Ui.Item(f, "tsmModificar").PerformClick()
                   Ui.Pump()
                   Fila(f, CStr(n + 500000))
                   a.OnForm = Reportes(vistos)
                   Ui.Item(f, "tsmImprimir").PerformClick()
                   Ui.Pump()
                   Ui.Item(f, "tsmEliminar").PerformClick()
                   Ui.Pump()
               End Sub, DialogResult.Yes)
        Assert.Equal("P", Valor("SELECT est_bono FROM alm_bonos WHERE cod_bono=@p0", CStr(n)))
        Assert.Equal("", Valor("SELECT est_bono FROM alm_bonos WHERE cod_bono=@p0", CStr(n + 500000)))
        Assert.Equal("15", Valor("SELECT cod_dependencia FROM tercero WHERE cod_ter=@p0", cod))
        Assert.EndsWith("\Reportes\bono.rpt", vistos.Single().FileName)
    End Sub
End Class
