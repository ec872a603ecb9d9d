''' <summary>
''' CFG-10 to CFG-14: the company's settings in the single configuracion row (customer points, NIIF, digital
''' invoice and e-mail flags, general data), changed from their forms.
''' </summary>
Public Class ConfiguracionEmpresaTests
    Private Shared Function Valor(Columna As String) As String
        ' Reads one column from the first row of configuracion. Columna goes into the SQL text as
        ' is, so it can also be an expression, such as the DATE_FORMAT call in
        ' DatosGeneralesGuardaCamposYLogo. Convert.ToString turns a DBNull into an empty string.
        Return Convert.ToString(Consulta("SELECT " & Columna & " FROM configuracion").Rows(0)(0))
    End Function

    ''' <summary>
    ''' Opens the flag's list, runs Modificar (or Nuevo) with SI chosen (Llenar adds the rest, Guardado checks it),
    ''' prints the setting as the report Informe, and deletes the listed setting with Eliminar, which clears the flag
    ''' in Columna again.
    ''' </summary>
    Private Shared Sub Activar(Menu As String, Forma As String, Columna As String, Informe As String, Llenar As Action(Of Form),
                               Optional Nuevo As Boolean = False, Optional Guardado As Action = Nothing)
        Ui.Run(Sub(a)
                   Dim f = Abrir(Iniciar(), Menu, Forma)
                   AlAbrir(a, Sub(d)
                                  ' SI is chosen on every dialog before Llenar runs, so the flag
                                  ' saved by Nuevo or Modificar is S.
                                  Ui.Ctl(Of RadioButton)(d, "rbtsi").Checked = True
                                  If Llenar IsNot Nothing Then Llenar(d)
                              End Sub)
                   If Nuevo Then Clic(f, "tsmNuevo") Else Clic(f, "tsmModificar")
                   ' The flag is read straight from the table right after the save, not from the
                   ' form.
                   Assert.Equal("S", Valor(Columna))
                   If Guardado IsNot Nothing Then Guardado()
                   Clic(f, "tsmImprimir")
                   ' The Entidad formula holds the company name as a quoted literal, hence the
                   ' single quotes inside the string.
                   Assert.Equal("'COMERCIALIZADORA DEL VALLE DE PRUEBAS'", Reporte.DataDefinition.FormulaFields("Entidad").Text)
                   Assert.EndsWith(Informe, Reporte.FileName)
                   Assert.Equal("S", Convert.ToString(Reporte.Table.Rows(0)(Columna)))
                   Clic(f, "tsmEliminar")
                   ' Eliminar keeps the single configuracion row and only sets the flag back to N,
                   ' which the list's first row then shows.
                   Assert.Equal("N", Valor(Columna))
                   Assert.Equal("N", Convert.ToString(Grilla(f, "dgvsalario").Rows(0).Cells("nit_gerente").Value))
               End Sub, DialogResult.Yes)
    End Sub

    Private Shared Sub Restaurar(Columna As String, Valor As String)
        ' The column name is joined into the statement text; only the value goes in as the
        ' parameter @p0.
        Ejecutar("UPDATE configuracion SET " & Columna & " = @p0", Valor)
    End Sub

    <Fact>
    Public Sub PuntosCliente()
        ' Starting from N means the S that Activar asserts can only come from this run's save.
        Restaurar("aplica_puntos", "N")
        Activar("PuntosClienteToolStripMenuItem", "frmpuntos", "aplica_puntos", "puntos_cliente.rpt",
                Sub(d)
                    ' On this form the base amount is typed into txtCargo and the points into
                    ' txtnivel, as the Guardado checks read them back from base_calculo and
                    ' puntos.
                    Texto(d, "txtCargo").Text = "10000"
                    Texto(d, "txtnivel").Text = "3"
                End Sub,
                Guardado:=Sub()
                              Assert.Equal(10000D, CDec(Valor("base_calculo")))
                              Assert.Equal(3D, CDec(Valor("puntos")))
                          End Sub)
        ' After Activar's Eliminar the points are also 0, not just the flag N.
        Assert.Equal(0D, CDec(Valor("puntos")))
    End Sub

    <Fact>
    Public Sub NormaNiifDesdeNuevoYModificar()
        ' The earlier value is kept so the Finally block puts it back whatever happens in between.
        Dim Antes = Valor("norma_niif")
        Try
            Restaurar("norma_niif", "N")
            ' The second Activar starts from the N that the first one's Eliminar left, so
            ' Modificar has to turn it into S again.
            Activar("NormaInternacionalNIIFToolStripMenuItem", "frmniif", "norma_niif", "norma_niif.rpt", Nothing, Nuevo:=True)
            Activar("NormaInternacionalNIIFToolStripMenuItem", "frmniif", "norma_niif", "norma_niif.rpt", Nothing)
        Finally
            Restaurar("norma_niif", Antes)
        End Try
    End Sub

    <Fact>
    Public Sub FacturaDigitalDesdeNuevoYModificar()
        Restaurar("digital", "N")
        ' The first run saves through Nuevo, the second through Modificar; both end with the flag
        ' at N.
        Activar("FacturaDigitalToolStripMenuItem", "frmfactura", "digital", "factura_digital.rpt", Nothing, Nuevo:=True)
        Activar("FacturaDigitalToolStripMenuItem", "frmfactura", "digital", "factura_digital.rpt", Nothing)
    End Sub

    <Fact>
    Public Sub EnvioDeCorreoDesdeNuevoYModificar()
        Restaurar("envia", "N")
        Activar("EnvioDeCorreoToolStripMenuItem", "frmcorreo", "envia", "envio_correo.rpt", Nothing, Nuevo:=True)
        Activar("EnvioDeCorreoToolStripMenuItem", "frmcorreo", "envia", "envio_correo.rpt", Nothing)
    End Sub

    <Fact>
    Public Sub DatosGeneralesGuardaCamposYLogo()
        Dim Tel = Codigo()
        Dim a = Ui.Run(Sub(r)
                           Dim Mdi = Iniciar()
                           AlAbrir(r, Sub(d)
                                          ' A fresh code as the phone number tells this run's save
                                          ' apart from any earlier one.
                                          Texto(d, "txtTelefono").Text = Tel
                                          Texto(d, "txtprefijo").Text = "FV"
                                          ' A 4 by 3 image goes into the logo box; its width of 4
                                          ' is what the final assertion reads back.
                                          Ui.Ctl(Of PictureBox)(d, "picEncabezadoIzquierdo").Image = New Bitmap(4, 3)
                                      End Sub)
                           Clic(Mdi, "tsmDatosGenerales")
                       End Sub, DialogResult.Yes)
        ' The save confirmation is answered Yes by the DialogResult.Yes passed to Ui.Run.
        Assert.Contains("Desea guardar los cambios realizados?", a.Messages)
        Assert.Equal(Tel, Valor("tel_entidad"))
        Assert.Equal("FV", Valor("prefijo"))
        ' Fields the test does not touch keep their stored values through the save.
        Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", Valor("nom_entidad"))
        Assert.Equal("2026-01-01", Valor("DATE_FORMAT(fecha_resolucion, '%Y-%m-%d')"))
        ' The stored logo bytes are decoded back into an image, so the check proves a readable
        ' picture was saved, not just some bytes.
        Assert.Equal(4, Image.FromStream(New IO.MemoryStream(DirectCast(Consulta("SELECT logo_encabezado_izquierdo FROM configuracion").Rows(0)(0), Byte()))).Width)
    End Sub
End Class
