''' <summary>
''' VAL-10..14: electronic invoice, support document, electronic payroll and its deletion note, and numbering
''' resolutions, sent from frmdian and frmresolucion to the e-invoicing API stand-in at the configured g_strurlapi (configuracion.urldian2, with its token).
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
        Ejecutar("UPDATE configuracion SET urldian2=@p0, token=@p1, prefijo=@p2, prefijod=@p3, numeracion=@p4, ide_software=@p5, ide_setpruebasni=@p6",
                 "http://127.0.0.1:8585", "token-de-pruebas-010", "SETP", "DSP", "18760000001", "software-pruebas", "set-nomina-pruebas")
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

    ''' <summary>The document's PDF (ruta on the DIAN's API), downloaded to the user's documents folder as nombre.pdf, as
    ''' the program said (opening it in the PDF viewer is the Windows shell's, so the code's error message follows here).</summary>
    Private Shared Sub Descargado(r As DialogAnswerer, nombre As String, ruta As String)
        Dim pdf = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), nombre & ".pdf")
        Assert.Contains("PDF descargado en: " & pdf, r.Messages)
        Using c As New HttpClient()
            Assert.Equal(c.GetByteArrayAsync(g_strurlapi & ruta).Result, File.ReadAllBytes(pdf))
        End Using
        File.Delete(pdf)
    End Sub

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
                           Esperar(Function() Valor("SELECT enviodian FROM alm_factura_encabezado WHERE num_factura=@p0", CStr(n)) = "S")
                           Clic(f, "dgvDatos", "pdf", 0)
                           Esperar(Function() a.Messages.Any(Function(m) m.StartsWith("PDF descargado en:")))
                       End Sub, DialogResult.Yes)
        Dim cufe = Valor("SELECT cufe FROM alm_factura_encabezado WHERE num_factura=@p0", CStr(n))
        Assert.Matches("^[0-9a-f]{96}$", cufe)
        Assert.Contains(cufe, Servidor("/storage/" & g_strnit & "/FES-" & prefijo & n & ".xml"))
        Assert.Contains(r.Messages, Function(m) m.StartsWith("El envio a la Dian fue exitoso."))
        Descargado(r, prefijo & n, "/storage/" & g_strnit & "/FES-" & prefijo & n & ".pdf")
    End Sub

    <Fact>
    Public Sub Factura_UnClicEnElEncabezadoNoFirmaNiDescargaOtraFila()
        Empresa()
        Dim n = Unico()
        Factura(n, Cliente(n), Cliente(n + 500000), Articulo(n), Today, "FE" & n & ".json")
        Dim r = Ui.Run(Sub(a)
                           Menu("tsmDian")
                           Dim f = Frm.frmdian
                           Ui.Ctl(Of RadioButton)(f, "rbtBuscar_1").Checked = True
                           Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = CStr(n)
                           f.btnBuscar_Click(Nothing, EventArgs.Empty)
                           f.dgvDatos.CurrentCell = f.dgvDatos.Rows(0).Cells("num_factura")
                           ' the header of the sign column (row -1); then, with no invoice found, the header of the PDF column
                           Ui.Invoke(f, "dgvDatos_CellClick", f.dgvDatos, New DataGridViewCellEventArgs(f.dgvDatos.Columns("firmar").Index, -1))
                           Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = n & "9"
                           f.btnBuscar_Click(Nothing, EventArgs.Empty)
                           Ui.Invoke(f, "dgvDatos_CellClick", f.dgvDatos, New DataGridViewCellEventArgs(f.dgvDatos.Columns("pdf").Index, -1))
                       End Sub, DialogResult.No)
        Assert.DoesNotContain(r.Messages, Function(m) m.StartsWith("Desea enviar"))
        Assert.Equal("N", Valor("SELECT enviodian FROM alm_factura_encabezado WHERE num_factura=@p0", CStr(n)))
    End Sub

    <Fact>
    Public Sub DocumentoPos_SeEnviaComoEquivalenteYGuardaSuCude()
        Empresa()
        Dim n = Unico(), cli = Cliente(n), art = Articulo(n)
        Dim archivo = "EPOS" & n & ".json"
        Factura(n, cli, Cliente(n + 500000), art, Today, archivo)
        File.WriteAllText("C:\facturas\" & archivo,
            "{""number"": """ & n & """, ""type_document_id"": 15, ""date"": """ & Today.ToString("yyyy-MM-dd") & """, ""time"": ""10:00:00"", ""prefix"": ""EPOS""," &
            " ""legal_monetary_totals"": {""line_extension_amount"": ""3000.00"", ""payable_amount"": ""3570.00""}," &
            " ""tax_totals"": [{""tax_id"": 1, ""tax_amount"": ""570.00"", ""percent"": ""19.00"", ""taxable_amount"": ""3000.00""}]," &
            " ""invoice_lines"": [{""invoiced_quantity"": ""2"", ""line_extension_amount"": ""3000.00"", ""description"": ""ARTICULO " & n & """}]}")
        Ui.Run(Sub(a)
                   Menu("tsmDian")
                   ComoEnLaAplicacion()
                   Dim f = Frm.frmdian
                   Ui.Ctl(Of RadioButton)(f, "rbtBuscar_1").Checked = True
                   Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = CStr(n)
                   f.btnBuscar_Click(Nothing, EventArgs.Empty)
                   Assert.Equal(0, f.dgvDatos.RowCount)
                   Clic(f, "dgvpos", "firmarp", 0)
                   Esperar(Function() Valor("SELECT enviodian FROM alm_factura_encabezado WHERE num_factura=@p0", CStr(n)) = "S")
               End Sub, DialogResult.Yes)
        Dim cude = Valor("SELECT cufe FROM alm_factura_encabezado WHERE num_factura=@p0", CStr(n))
        Assert.Matches("^[0-9a-f]{96}$", cude)
        Assert.Contains(cude, Servidor("/storage/" & g_strnit & "/POSS-EPOS" & n & ".xml"))
    End Sub

    <Fact>
    Public Sub DocumentoSoporte_SeEnviaYQuedaNumerado()
        Empresa()
        Dim n = Unico(), prov = Cliente(n)
        Ejecutar("UPDATE tercero SET tipo_persona='1', num_identificacion=@p0 WHERE cod_ter=@p1", "9" & n, prov)
        Dim id = CInt(Valor("SELECT IFNULL(MAX(id_enc), 0) + 1 FROM con_encabezado_movimiento"))
        Ejecutar("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, cod_ter, deb_enc, cre_enc, des_enc, vlr_doc, ret_enc, num_orden_egreso, num_orden_ingreso) " &
                 "VALUES (@p0, @p1, 'DSP', @p2, @p3, 200000, 200000, @p4, 200000, 0, 'DSP', 'N')", id, n, Today.ToString("yyyyMMdd"), prov, "HONORARIOS " & n)
        Dim numero = CInt(Valor("SELECT IFNULL(MAX(CAST(num_soporte AS DECIMAL)), 0) + 1 FROM alm_configuracion"))
        Dim r = Ui.Run(Sub(a)
                           Menu("tsmDian")
                           ComoEnLaAplicacion()
                           Dim f = Frm.frmdian
                           Ui.Ctl(Of RadioButton)(f, "rbtBuscar_1").Checked = True
                           Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = CStr(n)
                           f.btnBuscar_Click(Nothing, EventArgs.Empty)
                           Clic(f, "dgvdocs", "firmars", 0)
                           Esperar(Function() Valor("SELECT num_orden_ingreso FROM con_encabezado_movimiento WHERE id_enc=@p0", id) = "S")
                           f.btnBuscar_Click(Nothing, EventArgs.Empty)
                           Clic(f, "dgvdocs", "PDFS", 0)
                           Esperar(Function() a.Messages.Any(Function(m) m.StartsWith("PDF descargado en:")))
                       End Sub, DialogResult.Yes)
        Assert.Equal("S/" & numero, Valor("SELECT CONCAT(num_orden_ingreso, '/', cargo_elabora) FROM con_encabezado_movimiento WHERE id_enc=@p0", id))
        Assert.Equal(CStr(numero), Valor("SELECT num_soporte FROM alm_configuracion"))
        ' the document as the program sent it, kept in c:\facturas
        Dim enviado = File.ReadAllText("c:\facturas\" & g_strprefijodocs & numero & ".json")
        For Each dato In {"""number"": """ & numero & """", """identification_number"": ""9" & n & """", """description"": ""HONORARIOS " & n & """"}
            Assert.Contains(dato, enviado)
        Next
        Descargado(r, g_strprefijodocs & numero, "/storage/" & g_strnit & "/DSS-" & g_strprefijodocs & numero & ".pdf")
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

    ''' <summary>Payroll n of a new employee in period n (November of the working year), as the payroll program
    ''' liquidates it: salary 1,300,000 for 30 days, transport allowance 162,000, health and pension 52,000 each;
    ''' numero/cune: the payroll number and CUNE of a payroll already sent ("" when not sent).</summary>
    Private Shared Sub Nomina(n As Integer, Optional numero As String = "", Optional cune As String = "")
        Dim emp = Cliente(n)
        Ejecutar("UPDATE tercero SET tipo_persona='2', num_identificacion=@p0 WHERE cod_ter=@p1", "9" & n, emp)
        Ejecutar("INSERT INTO nom_periodo_liquidacion_pago (ide_periodo, per_desde, per_hasta, mes_periodo) VALUES (@p0, @p1, @p2, 'NOVIEMBRE')", n, Anno & "1101", Anno & "1130")
        Ejecutar("INSERT INTO nom_liquidar_nomina (ide_nomina, ide_periodo, cod_tercero, nit_tercero, nom_tercero, sal_basico, bas_devengado, dia_trabajados, cod_centro_utilidad, nom_centro_utilidad) " &
                 "VALUES (@p0, @p0, @p1, @p2, @p3, 1300000, 1300000, 30, @p4, @p5)", n, emp, "9" & n, "CLIENTE " & n, numero, cune)
        Ejecutar("INSERT INTO nom_auxilio (ide_auxilio, nom_auxilio) VALUES (@p0, 'AUXILIO DE TRANSPORTE')", n)
        Ejecutar("INSERT INTO nom_novedad_auxilio (ide_novedad_auxilio, ide_auxilio, ide_periodo, cod_tercero, val_novedad_auxilio) VALUES (@p0, @p0, @p0, @p1, 162000)", n, emp)
        For i = 0 To 1
            Ejecutar("INSERT INTO nom_deduccion (ide_deduccion, nom_deduccion) VALUES (@p0, @p1)", n + i, {"SALUD", "PENSION"}(i))
            Ejecutar("INSERT INTO nom_novedad_deduccion (ide_novedad_deduccion, ide_deduccion, ide_periodo, cod_tercero, val_novedad_deduccion) VALUES (@p0, @p0, @p1, @p2, 52000)", n + i, n, emp)
        Next
    End Sub

    ''' <summary>Chooses payroll period n on the payroll tab and loads it (Buscar).</summary>
    Private Shared Sub Periodo(f As frmdian, n As Integer)
        Dim cbo = f.cboPeriodo
        Mostrar(cbo)
        cbo.SelectedIndex = Enumerable.Range(0, cbo.Items.Count).First(Function(i) CStr(cbo.Items(i).ItemData) = CStr(n))
        Pulsar(f.Button1)
    End Sub

    <Fact>
    Public Sub Nomina_SeEnviaYGuardaSuNumeroYElCune()
        Empresa()
        Dim n = Unico()
        Nomina(n)
        Dim numero = CInt(Valor("SELECT IFNULL(MAX(CAST(num_nomina AS DECIMAL)), 0) + 1 FROM alm_configuracion"))
        Dim r = Ui.Run(Sub(a)
                           Menu("tsmDian")
                           ComoEnLaAplicacion()
                           Dim f = Frm.frmdian
                           ' the user searches the period again (Buscar): the grid shows it once (the employee and the totals)
                           Periodo(f, n)
                           Periodo(f, n)
                           Assert.Equal(2, f.dgvNomina.RowCount)
                           Assert.Equal(1358000.0, pg.f_Val(f.dgvNomina.Rows(0).Cells("net_pagado").Value))
                           Clic(f, "dgvNomina", "enviodiann", 0)
                           Esperar(Function() Valor("SELECT cod_centro_utilidad FROM nom_liquidar_nomina WHERE ide_nomina=@p0", n) <> "")
                       End Sub, DialogResult.Yes)
        Assert.Contains(r.Messages, Function(m) m.StartsWith("El envio Nomina a la Dian fue exitoso."))
        Assert.Equal(CStr(numero), Valor("SELECT cod_centro_utilidad FROM nom_liquidar_nomina WHERE ide_nomina=@p0", n))
        Assert.Equal(CStr(numero), Valor("SELECT num_nomina FROM alm_configuracion"))
        Dim cune = Valor("SELECT nom_centro_utilidad FROM nom_liquidar_nomina WHERE ide_nomina=@p0", n)
        Assert.Matches("^[0-9a-f]{96}$", cune)
        Dim xml = Servidor("/api/download/" & g_strnit & "/NIS-NI" & numero & ".xml")
        For Each dato In {"CUNE=""" & cune & """", "FechaLiquidacionInicio=""" & Anno & "-11-01""", "FechaLiquidacionFin=""" & Anno & "-11-30""",
                          "SueldoTrabajado=""1300000.00""", "AuxilioTransporte=""162000.00""", "<Salud Deduccion=""52000.00""", "<FondoPension Deduccion=""52000.00"""}
            Assert.Contains(dato, xml)
        Next
    End Sub

    ''' <summary>Payroll document NI n as the DIAN took it on day fecha (yyyy-MM-dd), sent straight to the stand-in: its CUNE.</summary>
    Private Shared Function Enviada(n As Integer, fecha As String) As String
        Using c As New HttpClient()
            c.DefaultRequestHeaders.Add("Authorization", "Bearer token-de-pruebas-010")
            Dim r = c.PostAsync("http://127.0.0.1:8585/api/ubl2.1/payroll", New StringContent("{""type_document_id"": 9, ""prefix"": ""NI"", ""consecutive"": """ & n & """," &
                " ""period"": {""issue_date"": """ & fecha & """, ""settlement_start_date"": """ & Anno & "-11-01"", ""settlement_end_date"": """ & Anno & "-11-30""}," &
                " ""worker"": {""identification_number"": ""9" & n & """}, ""accrued"": {""accrued_total"": ""1462000.00""}, ""deductions"": {""deductions_total"": ""104000.00""}}",
                Text.Encoding.UTF8, "application/json")).Result
            Return CStr(Newtonsoft.Json.Linq.JObject.Parse(r.Content.ReadAsStringAsync().Result)("cune"))
        End Using
    End Function

    <Fact>
    Public Sub NotaDeEliminacion_AnulaLaNominaEnviada()
        Empresa()
        ' the payroll went to the DIAN on an earlier day: the note names that day as the cancelled document's
        Dim n = Unico(), dia = Today.AddDays(-3).ToString("yyyy-MM-dd"), cune = Enviada(n, dia)
        Nomina(n, CStr(n), cune)
        Dim nota = CInt(Valor("SELECT IFNULL(MAX(CAST(num_nominanota AS DECIMAL)), 0) + 1 FROM alm_configuracion"))
        Ui.Run(Sub(a)
                   Menu("tsmDian")
                   ComoEnLaAplicacion()
                   Dim f = Frm.frmdian
                   Periodo(f, n)
                   Clic(f, "dgvNomina", "eliminar", 0)
                   Esperar(Function() Valor("SELECT cod_centro_utilidad FROM nom_liquidar_nomina WHERE ide_nomina=@p0", n) = "")
               End Sub, DialogResult.Yes)
        Assert.Equal("/", Valor("SELECT CONCAT(cod_centro_utilidad, '/', nom_centro_utilidad) FROM nom_liquidar_nomina WHERE ide_nomina=@p0", n))
        Assert.Equal(CStr(nota), Valor("SELECT num_nominanota FROM alm_configuracion"))
        Assert.Contains("NumeroPred=""" & n & """ CUNEPred=""" & cune & """ FechaGenPred=""" & dia & """", Servidor("/api/download/" & g_strnit & "/NAS-NA" & nota & ".xml"))
    End Sub

    <Fact>
    Public Sub NotaDeEliminacion_SeEnviaConComillasEnLaDireccionDeLaEmpresa()
        Empresa()
        Dim n = Unico(), direccion = g_strdireccion
        Nomina(n, CStr(n), Enviada(n, Today.ToString("yyyy-MM-dd")))
        Dim nota = CInt(Valor("SELECT IFNULL(MAX(CAST(num_nominanota AS DECIMAL)), 0) + 1 FROM alm_configuracion"))
        Try
            Ui.Run(Sub(a)
                       Menu("tsmDian")
                       ComoEnLaAplicacion()
                       g_strdireccion = "CALLE 5 # 10-20 LOCAL ""B"""
                       Periodo(Frm.frmdian, n)
                       Clic(Frm.frmdian, "dgvNomina", "eliminar", 0)
                       Esperar(Function() a.Messages.Any(Function(m) m.StartsWith("La solicitud falló")) OrElse
                                   Valor("SELECT cod_centro_utilidad FROM nom_liquidar_nomina WHERE ide_nomina=@p0", n) = "")
                   End Sub, DialogResult.Yes)
        Finally
            g_strdireccion = direccion
        End Try
        Assert.Equal(CStr(nota), Valor("SELECT num_nominanota FROM alm_configuracion"))
    End Sub

    <Fact>
    Public Sub Eliminar_UnBorradoFallidoNoDejaLaTransaccionAbierta()
        Sesion.Iniciar()
        Dim n = Unico()
        Factura(n, Cliente(n), Cliente(n + 500000), Articulo(n), Today, "FE" & n & ".json")
        Dim r = Ui.Run(Sub(a)
                           Menu("tsmDian")
                           Dim f = Frm.frmdian
                           Ui.Ctl(Of RadioButton)(f, "rbtBuscar_1").Checked = True
                           Ui.Ctl(Of TextBox)(f, "txtCodigo").Text = CStr(n)
                           f.btnBuscar_Click(Nothing, EventArgs.Empty)
                           f.dgvDatos.CurrentCell = f.dgvDatos.Rows(0).Cells("num_factura")
                           Ui.Item(Principal(), "tsbEliminar").PerformClick()
                           ' the program's next save opens its own transaction on the same connection
                           cn.BeginTransaction().Rollback()
                       End Sub, DialogResult.Yes)
        Assert.Equal(2, r.Messages.Count)
    End Sub

    ''' <summary>Half a month worked: the total accrued is the prorated salary plus the prorated transport allowance.</summary>
    <Fact>
    Public Sub Nomina_ElTotalDevengadoSumaElSalarioDevengadoYElAuxilio()
        Empresa()
        Dim n = Unico()
        Nomina(n)
        Ejecutar("UPDATE nom_liquidar_nomina SET dia_trabajados=15 WHERE ide_nomina=@p0", n)
        Ui.Run(Sub(a)
                   Menu("tsmDian")
                   ComoEnLaAplicacion()
                   Periodo(Frm.frmdian, n)
                   Clic(Frm.frmdian, "dgvNomina", "enviodiann", 0)
                   Esperar(Function() Valor("SELECT cod_centro_utilidad FROM nom_liquidar_nomina WHERE ide_nomina=@p0", n) <> "")
               End Sub, DialogResult.Yes)
        Dim numero = Valor("SELECT cod_centro_utilidad FROM nom_liquidar_nomina WHERE ide_nomina=@p0", n)
        Assert.Contains("<DevengadosTotal>731000.00</DevengadosTotal>", Servidor("/api/download/" & g_strnit & "/NIS-NI" & numero & ".xml"))
    End Sub
End Class
