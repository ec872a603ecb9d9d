Imports System.Windows.Forms

''' <summary>The configuration catalogues (BRA-04 to BRA-26), each through its list form and its Registro dialog.</summary>
Public Class CatalogosTests
    <Fact>
    Public Sub PeriodoNuevo()
        Sql("INSERT IGNORE INTO nom_nomina_seccion (ide_seccion, nom_seccion, ide_clase_nomina) VALUES (90, 'SECCION PERIODO', 1)")
        Dim r0 = Ui.Run(Sub(a)
                   Dim p = Iniciar()
                   Dim f = Abrir(p, Formas.frmPeriodo)
                   AlAbrir(Of frmPeriodoRegistro)(a, Sub(r)
                                                        Elegir(r.cboSeccion, "SECCION PERIODO")
                                                        r.mskFechaDesde.Text = "01/03/2026"
                                                        r.mskFechaHasta.Text = "31/03/2026"
                                                        Elegir(r.cboMes, "MARZO")
                                                    End Sub)
                   Clic(f, "tsmNuevo")
               End Sub)
        Assert.True(r0.Forms.Count > 0, String.Join("|", r0.Messages))
        Assert.Equal("MARZO", CStr(Valor("SELECT mes_periodo FROM nom_periodo_liquidacion_pago WHERE ide_seccion = 90")))
    End Sub
End Class
