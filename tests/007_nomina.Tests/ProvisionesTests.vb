Imports System.Windows.Forms

''' <summary>NOM-46…48: the provisions of the settled period (Documentos › Provisionar …).</summary>
Public Class ProvisionesTests
    ''' <summary>Settles period 702, then runs the provision dialog Dialogo as the menu handler opens it (causation mode).</summary>
    Private Shared Function Provisionar(Dialogo As String, Campo As String) As String
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           NominaTests.Liquidar(ans)
                           ' the earlier period (last year's December) was provisioned already
                           Sesion.Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_cesantias = 'S', per_cerrado_primaservicios = 'S', per_cerrado_vacaciones = 'S' WHERE ide_periodo = 701")
                           Variables.g_blnGenerarCausacion = True
                           AlDialogo(ans, Sub(dlg)
                                              Llenar(dlg, Pares("cboSeccion=" & Datos.Seccion & ";txtDia=15"))
                                              Dim p = Ui.Ctl(Of ComboBox)(dlg, "cboPeriodo")
                                              p.SelectedIndex = -1
                                              For i = 0 To p.Items.Count - 1
                                                  If CStr(Ui.Member(p.Items(i), "ItemData")) = "702" Then p.SelectedIndex = i
                                              Next
                                              Ui.Invoke(dlg, "txtDia_Leave", Nothing, EventArgs.Empty)
                                              Clic(dlg, "btnBuscar")
                                              Clic(dlg, "btnAceptar")
                                          End Sub)
                           Formularios.Forma(Dialogo).ShowDialog()
                       End Sub, DialogResult.Yes, 240)
        Dim msg = String.Join(" | ", a.Messages)
        Assert.True(CStr(Sesion.Valor("SELECT " & Campo & " FROM nom_periodo_liquidacion_pago WHERE ide_periodo = 702")) = "S", msg)
        Return msg
    End Function

    <Fact>
    Public Sub ProvisionarCesantiasCierraElPeriodo()
        Provisionar("frmGenerarcesantias", "per_cerrado_cesantias")
    End Sub
End Class
