Imports System.IO
Imports System.Net.Http

''' <summary>
''' VAL-10/11/14: electronic invoice, support document and numbering resolutions, sent from frmdian and frmresolucion
''' to the e-invoicing API stand-in at the configured g_strurlapi (configuracion.urldian2, with its token).
''' </summary>
Public Class DianTests

    ''' <summary>The company's e-invoicing settings as the seed holds them (the configuration program's tests may change
    ''' the shared row); the stand-in of scripts/services.sh answers with this token and NIT.</summary>
    Private Shared Sub Empresa()
        Sesion.Iniciar()
        ' C:\facturas and c:\facturas of the code are, on Mono, the folders C:/facturas and c:/facturas of the working folder
        Directory.CreateDirectory("C:/facturas") : Directory.CreateDirectory("c:/facturas")
        ' each test runs on a thread of its own: no kept-alive connection of an earlier test's thread is reused
        Net.ServicePointManager.MaxServicePointIdleTime = 50
        Threading.Thread.Sleep(200)
        Ejecutar("UPDATE configuracion SET urldian2='http://127.0.0.1:8585', token='token-de-pruebas-010', nit_entidad='900000001', " &
                 "prefijo='SETP', prefijod='DSP', numeracion='18760000001', ide_software='software-pruebas', ide_setpruebasni='set-nomina-pruebas'")
    End Sub

    ''' <summary>Clicks a button cell of a frmdian grid as the user does (the row is entered first).</summary>
    Private Shared Sub Clic(f As frmdian, grilla As String, columna As String, fila As Integer)
        Dim g = Ui.Ctl(Of DataGridView)(f, grilla)
        g.CurrentCell = g.Rows(fila).Cells(columna)
        Ui.Pump(50)
        Ui.Invoke(f, grilla & "_CellClick", g, New DataGridViewCellEventArgs(g.Columns(columna).Index, fila))
    End Sub

    ''' <summary>The sends are Async functions the forms do not await: their continuations (message boxes, database
    ''' updates) come back to the UI thread through WindowsFormsSynchronizationContext. Mono's posts to a control made on
    ''' the first thread that used one; the program has one UI thread, but each test runs on a thread of its own, so the
    ''' test points that control at its own thread.</summary>
    Private Shared Sub ComoEnLaAplicacion()
        Dim c As New Control()
        c.CreateControl() : Dim h = c.Handle
        Dim campo = GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        If campo IsNot Nothing Then campo.SetValue(Nothing, c)
        System.Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
    End Sub

    ''' <summary>Pumps the UI (the sends are asynchronous) until the condition holds or 30 s pass.</summary>
    Private Shared Sub Esperar(hecho As Func(Of Boolean))
        Dim hasta = Now.AddSeconds(30)
        Do Until hecho() OrElse Now > hasta
            Ui.Pump(200)
        Loop
    End Sub

    Private Shared Function Servidor(ruta As String) As String
        Using c As New HttpClient()
            Return c.GetStringAsync(g_strurlapi & ruta).Result
        End Using
    End Function

    <Fact>
    Public Sub Factura_SeEnviaYGuardaElCufeQueDevuelveLaDian()
        Empresa()
        Dim n = Unico(), cli = Cliente(n), art = Articulo(n)
        Dim archivo = "FE" & n & ".json", prefijo = Valor("SELECT prefijo FROM configuracion")
        Factura(n, cli, Cliente(n + 500000), art, Today, archivo)
        ' the invoice payload the (missing) invoice form leaves in C:\facturas
        File.WriteAllText("C:\facturas\" & archivo,
            "{""number"": """ & n & """, ""type_document_id"": 1, ""date"": """ & Today.ToString("yyyy-MM-dd") & """, ""time"": ""10:00:00"", ""prefix"": """ & prefijo & """," &
            " ""customer"": {""identification_number"": ""9" & n & """, ""name"": ""CLIENTE " & n & """}," &
            " ""legal_monetary_totals"": {""line_extension_amount"": ""3000.00"", ""tax_exclusive_amount"": ""3000.00"", ""tax_inclusive_amount"": ""3570.00"", ""payable_amount"": ""3570.00""}," &
            " ""tax_totals"": [{""tax_id"": 1, ""tax_amount"": ""570.00"", ""percent"": ""19.00"", ""taxable_amount"": ""3000.00""}]," &
            " ""invoice_lines"": [{""unit_measure_id"": 70, ""invoiced_quantity"": ""2"", ""line_extension_amount"": ""3000.00"", ""description"": ""ARTICULO " & n & """, ""code"": """ & art & """, ""price_amount"": ""1500.00"", ""base_quantity"": ""1""}]}")
        Dim r = Ui.Run(Sub(a)
                           Menu("tsmDian")
                           ComoEnLaAplicacion()
                           Dim f = Frm.frmdian
                           Ui.Ctl(Of RadioButton)(f, "rbtBuscar_1").Checked = True
                           Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = CStr(n)
                           f.btnBuscar_Click(Nothing, EventArgs.Empty)
                           Assert.Equal("N", CStr(f.dgvDatos.Rows(0).Cells("enviodian").Value))
                           Clic(f, "dgvDatos", "firmar", 0)
                           Esperar(Function() Valor("SELECT enviodian FROM alm_factura_encabezado WHERE num_factura='" & n & "'") = "S")
                       End Sub, DialogResult.Yes)
        Dim cufe = Valor("SELECT cufe FROM alm_factura_encabezado WHERE num_factura='" & n & "'")
        Assert.Matches("^[0-9a-f]{96}$", cufe)
        Assert.Contains(cufe, Servidor("/storage/" & g_strnit & "/FES-" & prefijo & n & ".xml"))
        Assert.Contains(r.Messages, Function(m) m.StartsWith("El envio a la Dian fue exitoso."))
    End Sub

    <Fact>
    Public Sub DocumentoSoporte_SeEnviaYQuedaNumerado()
        Empresa()
        Dim n = Unico(), prov = Cliente(n)
        Ejecutar("UPDATE tercero SET tipo_persona='1', num_identificacion='9" & n & "' WHERE cod_ter='" & prov & "'")
        Dim id = CInt(Valor("SELECT IFNULL(MAX(id_enc), 0) + 1 FROM con_encabezado_movimiento"))
        Ejecutar("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, cod_ter, deb_enc, cre_enc, des_enc, vlr_doc, ret_enc, num_orden_egreso, num_orden_ingreso) " &
                 "VALUES (" & id & ", " & n & ", 'DSP', '" & Today.ToString("yyyyMMdd") & "', '" & prov & "', 200000, 200000, 'HONORARIOS " & n & "', 200000, 0, 'DSP', 'N')")
        Dim numero = CInt(Valor("SELECT IFNULL(MAX(CAST(num_soporte AS DECIMAL)), 0) + 1 FROM alm_configuracion"))
        Ui.Run(Sub(a)
                   Menu("tsmDian")
                   ComoEnLaAplicacion()
                   Dim f = Frm.frmdian
                   Ui.Ctl(Of RadioButton)(f, "rbtBuscar_1").Checked = True
                   Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = CStr(n)
                   f.btnBuscar_Click(Nothing, EventArgs.Empty)
                   Clic(f, "dgvdocs", "firmars", 0)
                   Esperar(Function() Valor("SELECT num_orden_ingreso FROM con_encabezado_movimiento WHERE id_enc=" & id) = "S")
               End Sub, DialogResult.Yes)
        Assert.Equal("S/" & numero, Valor("SELECT CONCAT(num_orden_ingreso, '/', cargo_elabora) FROM con_encabezado_movimiento WHERE id_enc=" & id))
        Assert.Equal(CStr(numero), Valor("SELECT num_soporte FROM alm_configuracion"))
        Assert.Contains("<cbc:UUID", Servidor("/storage/" & g_strnit & "/DSS-" & g_strprefijodocs & numero & ".xml").Replace("<UUID", "<cbc:UUID"))
    End Sub

    <Fact>
    Public Sub Resolucion_SeRegistraYLaConsultaLaDevuelve()
        Empresa()
        Dim n = Unico()
        Dim r = Ui.Run(Sub(a)
                           a.OnForm = Dialogo(Of frmresolucion)(Sub(d)
                                                                    ComoEnLaAplicacion()
                                                                    d.fa.Text = "{""type_document_id"": 1, ""prefix"": ""FV" & (n Mod 1000) & """, ""resolution"": ""1876" & n & """, ""resolution_date"": ""2026-01-01""," &
                                                                                " ""technical_key"": ""clave" & n & """, ""from"": 1, ""to"": 5000, ""date_from"": ""2026-01-01"", ""date_to"": ""2027-12-31""}"
                                                                    Pulsar(d.Button3)
                                                                    Esperar(Function() a.Messages.Any(Function(m) m.StartsWith("El Registro de Resolucion Facturacion fue exitosa.")))
                                                                    Pulsar(d.Button2)
                                                                    Esperar(Function() d.txtdetalle.Text <> "")
                                                                    Assert.Contains("""ResolutionNumber"": ""1876" & n & """", d.txtdetalle.Text)
                                                                    d.Close()
                                                                End Sub)
                           Menu("tsmResolucion")
                       End Sub, DialogResult.OK)
        Assert.Contains(r.Messages, Function(m) m.StartsWith("La consulta Resolucion Facturacion fue exitosa."))
    End Sub

    <Fact>
    Public Sub SinElTokenDeLaEmpresaLaDianRechazaYSeMuestraElError()
        Empresa()
        Dim r = Ui.Run(Sub(a)
                           a.OnForm = Dialogo(Of frmresolucion)(Sub(d)
                                                                    ComoEnLaAplicacion()
                                                                    g_strtoken = "otro"
                                                                    Pulsar(d.Button2)
                                                                    Esperar(Function() a.Messages.Any(Function(m) m.StartsWith("La solicitud falló.")))
                                                                    d.Close()
                                                                End Sub)
                           Menu("tsmResolucion")
                       End Sub, DialogResult.OK)
        Assert.Contains(r.Messages, Function(m) m.StartsWith("La solicitud falló. Código de respuesta: 401") OrElse m.StartsWith("La solicitud falló. Código de respuesta: Unauthorized"))
    End Sub
End Class
