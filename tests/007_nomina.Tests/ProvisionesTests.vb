''' <summary>
''' NOM-46…48: the provisions of the settled period (Documentos › Provisionar …), which list the employee's prima change
''' of the period in the column of its prima concept.
''' </summary>
Public Class ProvisionesTests
    ''' <summary>Settles period 702, then runs the provision dialog Dialogo as the menu handler opens it (causation mode).</summary>
    Private Shared Sub Provisionar(Dialogo As String, Campo As String)
        Dim fallo As String = ""
        Dim prima As Double = -1
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           NominaTests.Liquidar(ans)
                           ' a prima change of the settled period, of the prima concept 701
                           Sql("INSERT INTO nom_novedad_primas (ide_novedad_primas, ide_primas, ide_periodo, cod_tercero, can_primas, val_novedad_primas) VALUES (7021, 701, 702, @p0, 1, 120000)", Datos.Tercero)
                           ' the earlier period (last year's December) was provisioned already
                           Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_cesantias = 'S', per_cerrado_primaservicios = 'S', per_cerrado_vacaciones = 'S' WHERE ide_periodo = 701")
                           ' the screens read the year's first concept row (by key): one with its accounts ahead of the others
                           For Each c In {"cesantias", "primaservicios", "vacaciones"}
                               Sql("INSERT IGNORE INTO nom_aporte_" & c & " (ide_aporte_" & c & ", nom_aporte_" & c & ", año_aporte_" & c & ", cod_depende) VALUES (70, @p1, @p0, 2)", Anno, "PROVISION " & c.ToUpper)
                               Sql("UPDATE nom_aporte_" & c & " SET " & Datos.Asignar("banco_pago") &
                                          ", cod_tercero = 'E701', nit_tercero = '800100', nom_tercero = 'FONDO', ide_seccion = 701, por_aporte_" & c & " = 8.33 WHERE ide_aporte_" & c & " = 70", Datos.Valores("banco_pago"))
                           Next
                           Variables.g_blnGenerarCausacion = True
                           AlDialogo(ans, Sub(dlg)
                                              Try ' an error left in the dialog would keep it open
                                              Periodo(dlg)
                                              Llenar(dlg, Pares("cboSeccion=" & Datos.Seccion & ";txtDia=15"))
                                              Periodo(dlg)
                                              Ui.Invoke(dlg, "txtDia_Leave", Nothing, EventArgs.Empty)
                                              Clic(dlg, "btnBuscar")
                                              Dim g = Ui.Ctl(Of DataGridView)(dlg, "dgvNomina")
                                              For Each r As DataGridViewRow In g.Rows
                                                  If Datos.Tercero.Equals(r.Cells("cod_ter").Value) AndAlso g.Columns.Contains("primas_701") Then prima = pg.f_Val(CStr(r.Cells("primas_701").Value))
                                              Next
                                              Clic(dlg, "btnAceptar")
                                              Catch ex As Exception
                                              fallo = ex.ToString
                                              dlg.DialogResult = DialogResult.Cancel
                                              End Try
                                          End Sub)
                           Formularios.Forma(Dialogo).ShowDialog()
                       End Sub, DialogResult.Yes, 150)
        Dim msg = String.Join(" | ", a.Messages) & fallo
        Dim cerrado = CStr(Valor("SELECT " & Campo & " FROM nom_periodo_liquidacion_pago WHERE ide_periodo = 702"))
        ' the other tests enter changes in the open period
        Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado = 'N', per_cerrado_cesantias = 'N', per_cerrado_primaservicios = 'N', per_cerrado_vacaciones = 'N' WHERE ide_periodo = 702")
        Assert.True(cerrado = "S", msg)
        Assert.True(prima = 120000, "prima: " & prima & " | " & msg)
    End Sub

    ''' <summary>Picks the settled period 702 in the dialog's period list (it lists those of every section).</summary>
    Private Shared Sub Periodo(dlg As Form)
        Dim p = Ui.Ctl(Of ComboBox)(dlg, "cboPeriodo")
        For i = 0 To p.Items.Count - 1
            If CStr(Ui.Member(p.Items(i), "ItemData")) = "702" Then p.SelectedIndex = i
        Next
    End Sub

    ''' <summary>Runs Provisionar cesantías (causation mode) for the settled period 702, as the menu handler opens it.</summary>
    Private Shared Sub Cesantias(ans As DialogAnswerer)
        Variables.g_blnGenerarCausacion = True
        AlDialogo(ans, Sub(dlg)
                           Periodo(dlg)
                           Llenar(dlg, Pares("cboSeccion=" & Datos.Seccion & ";txtDia=15"))
                           Periodo(dlg)
                           Ui.Invoke(dlg, "txtDia_Leave", Nothing, EventArgs.Empty)
                           Clic(dlg, "btnBuscar")
                           Clic(dlg, "btnAceptar")
                       End Sub)
        Formularios.Forma("frmGenerarcesantias").ShowDialog()
    End Sub

    ''' <summary>NOM-46: a cesantías provision that stops at an employee (a position without cost centre) leaves none of its vouchers.</summary>
    <Fact>
    Public Sub ProvisionarCesantiasQueSeDetieneNoDejaComprobantes()
        Dim Contar = Function() CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE cod_tmc = 'NOM' AND des_enc LIKE 'PROVISION DE CESANTIAS%'"))
        Dim antes = Contar()
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           NominaTests.Liquidar(ans)
                           Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_cesantias = 'S' WHERE ide_periodo = 701")
                           ' the section's first employee is provisioned, then the second position stops the run
                           Sql("UPDATE thu_tercero_cargo SET cod_centro_costo = NULL WHERE ide_tercero_cargo = 702")
                           Cesantias(ans)
                       End Sub, DialogResult.Yes, 150)
        Sql("UPDATE thu_tercero_cargo SET cod_centro_costo = '01' WHERE ide_tercero_cargo = 702")
        Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado = 'N', per_cerrado_cesantias = 'N' WHERE ide_periodo = 702")
        Assert.True(antes = Contar(), "vouchers before " & antes & ", after " & Contar() & " | " & String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>NOM-46: a cesantías provision refused for want of the year's concept leaves no transaction open: once the concept is set, the provision closes the period.</summary>
    <Fact>
    Public Sub ProvisionarCesantiasSinConceptoYLuegoConElCierraElPeriodo()
        Dim cerrado As String = ""
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           NominaTests.Liquidar(ans)
                           Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_cesantias = 'S' WHERE ide_periodo = 701")
                           Sql("UPDATE nom_aporte_cesantias SET año_aporte_cesantias = año_aporte_cesantias + 100 WHERE año_aporte_cesantias = @p0", Anno)
                           Try
                               Cesantias(ans)
                           Finally
                               Sql("UPDATE nom_aporte_cesantias SET año_aporte_cesantias = año_aporte_cesantias - 100 WHERE año_aporte_cesantias = @p0", Anno + 100)
                           End Try
                           Cesantias(ans)
                           cerrado = CStr(Valor("SELECT per_cerrado_cesantias FROM nom_periodo_liquidacion_pago WHERE ide_periodo = 702"))
                       End Sub, DialogResult.Yes, 180)
        Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado = 'N', per_cerrado_cesantias = 'N' WHERE ide_periodo = 702")
        Assert.True(cerrado = "S", String.Join(" | ", a.Messages))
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

    ''' <summary>NOM-46…48: with two salaried employees in the section, each one's provision voucher carries its own totals.</summary>
    <Theory>
    <InlineData("frmGenerarcesantias", "per_cerrado_cesantias", "PROVISION DE CESANTIAS%")>
    <InlineData("frmGenerarprimaservicios", "per_cerrado_primaservicios", "PROVISION DE PRIMA%")>
    <InlineData("frmGenerarvacacionesNomina", "per_cerrado_vacaciones", "PROVISION DE VACACIONES%")>
    Public Sub ProvisionarTotalizaCadaComprobante(Dialogo As String, Campo As String, Descripcion As String)
        Sql("REPLACE INTO nom_salario_tercero (ide_salario, cod_tercero, año_salario, val_salario, val_dia_salario, val_hora_salario, dia_trabajados, " &
                   "val_maximo_descuento, ide_entidad_aporte_salud, ide_entidad_aporte_pension, ide_aporte_cesantias, " & Datos.Cuentas("banco_pago") & ") " &
                   "VALUES (702, 'T702', @p0, 1500000, 50000, 6250, 30, 0, 701, 701, 701, " & Datos.Marcadores(1, Datos.Valores("banco_pago").Length) & ")",
                   New Object() {Anno}.Concat(Datos.Valores("banco_pago")).ToArray())
        ' an earlier test's run on a concept without accounts may have left vouchers of no amount: only this run's count
        Dim SinTotal = Function() CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE cod_tmc = 'NOM' AND des_enc LIKE @p0 AND (deb_enc IS NULL OR deb_enc = 0)", Descripcion))
        Dim antes = SinTotal()
        Try
            Provisionar(Dialogo, Campo)
        Finally
            Sql("DELETE FROM nom_salario_tercero WHERE ide_salario = 702")
        End Try
        Assert.Equal(antes, SinTotal())
    End Sub
End Class
