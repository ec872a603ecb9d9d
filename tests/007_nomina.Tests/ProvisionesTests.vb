Imports System.Windows.Forms

''' <summary>NOM-46…48: the provisions of the settled period (Documentos › Provisionar …).</summary>
Public Class ProvisionesTests
    ''' <summary>Settles period 702, then runs the provision dialog Dialogo as the menu handler opens it (causation mode).</summary>
    Private Shared Sub Provisionar(Dialogo As String, Campo As String)
        Dim fallo As String = ""
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           NominaTests.Liquidar(ans)
                           ' the earlier period (last year's December) was provisioned already
                           Sesion.Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_cesantias = 'S', per_cerrado_primaservicios = 'S', per_cerrado_vacaciones = 'S' WHERE ide_periodo = 701")
                           ' the screens read the year's first concept row (by key): one with its accounts ahead of the others
                           For Each c In {"cesantias", "primaservicios", "vacaciones"}
                               Sesion.Sql("INSERT IGNORE INTO nom_aporte_" & c & " (ide_aporte_" & c & ", nom_aporte_" & c & ", año_aporte_" & c & ", cod_depende) VALUES (70, 'PROVISION " & c.ToUpper & "', @p0, 2)", Sesion.Anno)
                               Sesion.Sql("UPDATE nom_aporte_" & c & " SET " & String.Join(", ", Datos.Cuentas("banco_pago").Split(","c).Zip(Datos.Valores("banco_pago").Split(","c), Function(k, x) k & " = " & x)) &
                                          ", cod_tercero = 'E701', nit_tercero = '800100', nom_tercero = 'FONDO', ide_seccion = 701, por_aporte_" & c & " = 8.33 WHERE ide_aporte_" & c & " = 70")
                           Next
                           Variables.g_blnGenerarCausacion = True
                           AlDialogo(ans, Sub(dlg)
                                              Try ' an error left in the dialog would keep it open
                                              Periodo(dlg)
                                              Llenar(dlg, Pares("cboSeccion=" & Datos.Seccion & ";txtDia=15"))
                                              Periodo(dlg)
                                              Ui.Invoke(dlg, "txtDia_Leave", Nothing, EventArgs.Empty)
                                              Clic(dlg, "btnBuscar")
                                              Clic(dlg, "btnAceptar")
                                              Catch ex As Exception
                                              fallo = ex.ToString
                                              dlg.DialogResult = DialogResult.Cancel
                                              End Try
                                          End Sub)
                           Formularios.Forma(Dialogo).ShowDialog()
                       End Sub, DialogResult.Yes, 150)
        Dim msg = String.Join(" | ", a.Messages) & fallo
        Dim cerrado = CStr(Sesion.Valor("SELECT " & Campo & " FROM nom_periodo_liquidacion_pago WHERE ide_periodo = 702"))
        ' the other tests enter changes in the open period
        Sesion.Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado = 'N', per_cerrado_cesantias = 'N', per_cerrado_primaservicios = 'N', per_cerrado_vacaciones = 'N' WHERE ide_periodo = 702")
        Assert.True(cerrado = "S", msg)
    End Sub

    ''' <summary>Picks the settled period 702 in the dialog's period list (it lists those of every section).</summary>
    Private Shared Sub Periodo(dlg As Form)
        Dim p = Ui.Ctl(Of ComboBox)(dlg, "cboPeriodo")
        For i = 0 To p.Items.Count - 1
            If CStr(Ui.Member(p.Items(i), "ItemData")) = "702" Then p.SelectedIndex = i
        Next
    End Sub

    <Fact>
    Public Sub ProvisionarCesantiasCierraElPeriodo()
        Provisionar("frmGenerarcesantias", "per_cerrado_cesantias")
    End Sub

    <Fact>
    Public Sub ProvisionarPrimaServiciosCierraElPeriodo()
        Provisionar("frmGenerarprimaservicios", "per_cerrado_primaservicios")
    End Sub

    <Fact>
    Public Sub ProvisionarVacacionesCierraElPeriodo()
        Provisionar("frmGenerarvacacionesNomina", "per_cerrado_vacaciones")
    End Sub
End Class
