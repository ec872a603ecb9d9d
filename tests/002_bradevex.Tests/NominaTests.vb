Imports System.Windows.Forms

''' <summary>Generate (BRA-42) and liquidate (BRA-43) the payroll of ADMIN BRADEVEX for its open period.</summary>
Public Class NominaTests
    Private Shared Sub Llenar(d As Form)
        Elegir(Ui.Ctl(Of ComboBox)(d, "cboSeccion"), "ADMIN BRADEVEX")
        Primero(d, "cboPeriodo")
        Ui.Ctl(Of Control)(d, "mskFechaNomina").Text = "31/03/2026"
        Ui.Ctl(Of Button)(d, "btnGenerar").PerformClick()
    End Sub

    <Fact>
    Public Sub GenerarNomina()
        Datos()
        Sql("DELETE FROM nom_generar_nomina WHERE ide_periodo = 291")
        Dim filas As Integer
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Iniciar(), Formas.frmGenerarNomina)
                           AlAbrir(Of frmGenerarNominaRegistro)(ans, Sub(d)
                                                                        Llenar(d)
                                                                        filas = d.dgvNomina.RowCount
                                                                    End Sub)
                           Barra(f, "tsbNuevo")
                       End Sub)
        Assert.True(filas >= 1, "nothing generated; messages: " & String.Join(" | ", a.Messages))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM nom_generar_nomina WHERE ide_periodo = 291 AND ide_tercero_cargo = 291")))
    End Sub

    ''' <summary>The liquidation is computed, and its save is refused: the program's saves end on 2021-12-10.</summary>
    <Fact>
    Public Sub LiquidarNominaRechazadaPorFechaDeCierre()
        Datos()
        Sql("INSERT IGNORE INTO nom_generar_nomina (ide_nomina, ide_periodo, ide_seccion, ide_tercero_cargo, fec_nomina, fec_generacion, ide_usuario) VALUES (29101, 291, 291, 291, '20260331', '20260331', 1)")
        Sql("DELETE FROM nom_liquidar_nomina WHERE ide_periodo = 291")
        Dim filas As Integer
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Iniciar(), Formas.frmLiquidarNomina)
                           AlAbrir(Of frmLiquidarNominaRegistro)(ans, Sub(d)
                                                                         Llenar(d)
                                                                         filas = Ui.Ctl(Of DataGridView)(d, "dgvNomina").RowCount
                                                                     End Sub)
                           Barra(f, "tsbNuevo")
                       End Sub)
        Assert.True(filas >= 1, "nothing liquidated; messages: " & String.Join(" | ", a.Messages))
        Assert.True(a.Messages.Exists(Function(m) m.Contains("Error crítico")), String.Join(" | ", a.Messages))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM nom_liquidar_nomina WHERE ide_periodo = 291")))
    End Sub
End Class
