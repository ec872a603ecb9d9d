''' <summary>
''' Exogenous information (CON-22), format 1001 "Pagos o abonos en cuenta y retenciones practicadas", from the main
''' form's menu: the withholdings of the year's payment vouchers reach the report per third party and DIAN concept.
''' </summary>
Public Class MenuExogenaTests
    <Fact>
    Public Sub PagosOAbonosEnCuentaListaLaRetencionDelTercero()
        Dim cod = CStr(700000 + CInt(Now.Ticks Mod 90000))
        Dim vistos As New MenuInformesTests.Informes
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ' The format reads each third party's DIAN identification type and municipality: the user completes
                           ' the third parties of the vouchers first, as the personnel form sets both.
                           Sql("INSERT IGNORE INTO tipo_identificacion (ide_tipo_identificacion, nom_tipo_identificacion, cod_dian) VALUES (@p0, @p1, @p0)", "31", "NIT")
                           Sql("UPDATE tercero SET ide_tipo_identificacion = @p0 WHERE cod_ter IN (SELECT cod_ter FROM con_detalle_movimiento) " &
                               "AND (ide_tipo_identificacion IS NULL OR ide_tipo_identificacion NOT IN (SELECT ide_tipo_identificacion FROM tipo_identificacion))", "31")
                           Sql("UPDATE tercero SET ide_mun = @p0 WHERE ide_mun IS NULL AND cod_ter IN (SELECT cod_ter FROM con_detalle_movimiento)", "05001")
                           Sql("INSERT INTO tercero (cod_ter, nit_ter, nom_ter, dir_ter, ide_tipo_identificacion, num_identificacion, dig_verificacion, ide_mun) " &
                               "VALUES (@p0, @p0, @p1, @p2, @p3, @p0, @p4, @p5)", cod, "PROVEEDOR EXOGENA", "CALLE 2", "31", "7", "05001")
                           InformesNiifTests.Movimiento("EGR", New Date(2026, 5, 20), "PAGO EXOGENA " & cod, cod, {"511005", 1000, 0}, {"236515", 0, 40}, {"110505", 0, 960})
                           ans.OnForm = MenuInformesTests.Responder(Sub(f)
                                                                        DirectCast(f, frmInformacionExogena).rbt_0.Checked = True
                                                                        Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                                                    End Sub, vistos)
                           MenuComprobantesTests.Clic("InformaciònExogenaToolStripMenuItem")
                       End Sub)
        Assert.Empty(a.Messages)
        Assert.Equal("Pagos o Abonos en Cuenta", vistos.Titulos.Single())
        Dim fila = vistos.Filas.Single().Single(Function(r) CStr(r("cod_tercero")) = cod)
        Assert.Equal("5002", CStr(fila("cod_concepto")))
        Assert.Equal(40.0, CDbl(fila("valor_retenido")))
        Assert.Equal(1000.0, CDbl(fila("pago_abono_no_deducible")))
        Assert.Equal("31", CStr(fila("cod_tipo_identificacion")))
        Assert.Equal("PROVEEDOR EXOGENA", CStr(fila("razon_social")))
        Assert.Equal("001", CStr(fila("cod_municipio")))
    End Sub
End Class
