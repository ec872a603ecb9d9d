Imports System.Windows.Forms

''' <summary>
''' The documents the payroll posts (BRA-44, 46, 47, 48): each dialog, opened as its menu handler opens it, finds the
''' generated payroll, and its save is refused because the program's saves end on 2021-12-10.
''' </summary>
Public Class DocumentosTests
    Private Shared Sub Rechazado(Of T As Form)(Dialogo As Func(Of Form), Optional Seccion As String = "ADMIN BRADEVEX")
        Datos()
        ' The provisions work on settled payroll periods (per_cerrado S) whose provision is still open.
        Sql("INSERT IGNORE INTO nom_nomina_seccion (ide_seccion, nom_seccion, ide_clase_nomina) VALUES (293, 'PROVISIONES BRADEVEX', 1)")
        Sql("INSERT IGNORE INTO nom_periodo_liquidacion_pago (ide_periodo, per_desde, per_hasta, mes_periodo, per_cerrado, ide_seccion) VALUES (2931, '20260101', '20260131', 'ENERO', 'S', 293)")
        Sql("INSERT IGNORE INTO nom_generar_nomina (ide_nomina, ide_periodo, ide_seccion, ide_tercero_cargo, fec_nomina, fec_generacion, ide_usuario) VALUES (29101, 291, 291, 291, '20260331', '20260331', 1)")
        Dim antes = CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento"))
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           Variables.g_blnGenerarCausacion = True
                           AlAbrir(Of T)(ans, Sub(d)
                                                  Elegir(Ui.Ctl(Of ComboBox)(d, "cboSeccion"), Seccion)
                                                  Primero(d, "cboPeriodo")
                                                  Ui.Ctl(Of Control)(d, "mskFechaNomina").Text = "31/03/2026"
                                                  Ui.Ctl(Of Button)(d, "btnBuscar").PerformClick()
                                              End Sub)
                           Dialogo().ShowDialog()
                       End Sub)
        Assert.True(a.Messages.Exists(Function(m) m.Contains("Error crítico")), String.Join(" | ", a.Messages))
        Assert.Equal(antes, CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento")))
    End Sub

    <Fact>
    Public Sub CausarNomina()
        Rechazado(Of frmGenerarDocumentoNomina)(Function() Formas.frmGenerarDocumentoNomina)
    End Sub

    <Fact>
    Public Sub ProvisionarCesantias()
        Rechazado(Of frmGenerarcesantias)(Function() Formas.frmGenerarcesantias, "PROVISIONES BRADEVEX")
    End Sub

    <Fact>
    Public Sub ProvisionarPrimaServicios()
        Rechazado(Of frmGenerarprimaservicios)(Function() Formas.frmGenerarprimaservicios, "PROVISIONES BRADEVEX")
    End Sub

    <Fact>
    Public Sub ProvisionarVacaciones()
        Rechazado(Of frmGenerarvacacionesNomina)(Function() Formas.frmGenerarvacacionesNomina, "PROVISIONES BRADEVEX")
    End Sub
End Class
