''' <summary>NOM-42 …: generating and settling the payroll of the section's open period.</summary>
Public Class NominaTests
    ''' <summary>Runs the generation dialog of frmGenerarNomina's Nuevo for the open period: one row per employee is saved.</summary>
    Public Shared Function Generar(ans As DialogAnswerer) As Integer
        ' Clears the period's generated rows, so the saved rows that follow come only from this
        ' run.
        Sql("DELETE FROM nom_generar_nomina WHERE ide_periodo = 702")
        AbrirLista("frmGenerarNomina")
        ' Stays -1 when the dialog never appears, which callers asserting a positive count report
        ' as a failure.
        Dim filas As Integer = -1
        ' Registered before tsbNuevo opens the dialog. The handler fills section, day and first
        ' month, generates, reads the grid, and accepts.
        AlDialogo(ans, Sub(dlg)
                           Llenar(dlg, Pares("cboSeccion=" & Datos.Seccion & ";txtDia=15"))
                           Dim mes = Ui.Ctl(Of ComboBox)(dlg, "cboMes")
                           mes.SelectedIndex = 0
                           ' Setting values from code moves no focus, so the Leave handlers that
                           ' react to the day and month are invoked explicitly, with no sender.
                           Ui.Invoke(dlg, "txtDia_Leave", Nothing, EventArgs.Empty)
                           Ui.Invoke(dlg, "cboMes_Leave", Nothing, EventArgs.Empty)
                           Clic(dlg, "btnGenerar")
                           ' Counted after Generar fills the grid and before Aceptar saves it.
                           filas = Ui.Ctl(Of DataGridView)(dlg, "dgvNomina").RowCount
                           Clic(dlg, "btnAceptar")
                       End Sub)
        Barra("tsbNuevo")
        Return filas
    End Function

    ''' <summary>Documentos › Causar Nomina (frmGenerarDocumentoNomina) for the generated payroll of the open period.</summary>
    Public Shared Sub Causar(ans As DialogAnswerer)
        Variables.g_blnGenerarCausacion = True
        AlDialogo(ans, Sub(dlg)
                           Llenar(dlg, Pares("cboSeccion=" & Datos.Seccion & ";txtDia=15"))
                           Ui.Ctl(Of ComboBox)(dlg, "cboMes").SelectedIndex = 0
                           Ui.Invoke(dlg, "txtDia_Leave", Nothing, EventArgs.Empty)
                           Ui.Invoke(dlg, "cboMes_Leave", Nothing, EventArgs.Empty)
                           ' Buscar loads the generated payroll of the chosen period; Aceptar then
                           ' posts its causation.
                           Clic(dlg, "btnBuscar")
                           Clic(dlg, "btnAceptar")
                       End Sub)
        ' Shown by name as a modal dialog; it returns once the handler's Aceptar has run.
        Formularios.Forma("frmGenerarDocumentoNomina").ShowDialog()
    End Sub

    ''' <summary>NOM-44: the causation of the generated payroll is posted (NOM voucher) and marked on it.</summary>
    <Fact>
    Public Sub CausarNominaGeneraElComprobante()
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           ' Reopens period 702, which LiquidarNominaCierraElPeriodo leaves
                           ' closed, so generation and causation can run on it.
                           Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado = 'N' WHERE ide_periodo = 702")
                           Generar(ans)
                           Causar(ans)
                       End Sub, DialogResult.Yes, 120)
        Dim msg = String.Join(" | ", a.Messages)
        ' MAX gives NULL when no row was marked as caused, which the next assertion catches before
        ' any conversion.
        Dim num = Valor("SELECT MAX(num_causacion) FROM nom_generar_nomina WHERE ide_periodo = 702 AND gen_causacion = 'S'")
        Assert.True(Not IsDBNull(num) AndAlso CStr(num) <> "", msg)
        ' Exactly one NOM voucher header must carry the causation number stored on the payroll.
        Assert.True(CInt(Valor("SELECT COUNT(*) FROM con_encabezado_movimiento WHERE cod_tmc = 'NOM' AND num_enc = @p0", num)) = 1, msg)
    End Sub

    <Fact>
    Public Sub GenerarNominaGuardaLosEmpleadosDelPeriodo()
        Dim filas As Integer
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           filas = Generar(ans)
                       End Sub, DialogResult.Yes, 90)
        Dim msg = String.Join(" | ", a.Messages)
        Assert.True(filas > 0, "grid empty: " & msg)
        Assert.True(CInt(Valor("SELECT COUNT(*) FROM nom_generar_nomina WHERE ide_periodo = 702 AND ide_seccion = 701")) > 0, msg)
    End Sub

    ''' <summary>NOM-42, NOM-43: the lists of the generated and the settled payroll print their sheet (Imprimir): a line per employee and the totals.</summary>
    <Theory>
    <InlineData("frmGenerarNomina")>
    <InlineData("frmLiquidarNomina")>
    Public Sub ImprimeLaPlanilla(Lista As String)
        Dim filas As Integer = -1
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           ' Liquidar generates the payroll itself, so both branches leave a saved
                           ' payroll to list.
                           If Lista = "frmGenerarNomina" Then Generar(ans) Else Liquidar(ans)
                           Dim f = AbrirLista(Lista)
                           Barra("tsbBuscar")
                           Dim sec = Ui.Ctl(Of ComboBox)(f, "cboSeccion")
                           sec.SelectedIndex = sec.FindStringExact(Datos.Seccion)
                           Dim p = Ui.Ctl(Of ComboBox)(f, "cboPeriodo")
                           ' Selects the period whose ItemData is 702. The loop does not stop, so
                           ' the last matching item is the one selected.
                           For i = 0 To p.Items.Count - 1
                               If CStr(Ui.Member(p.Items(i), "ItemData")) = "702" Then p.SelectedIndex = i
                           Next
                           Clic(f, "btnBuscar")
                           ' Clears itself, so only the first form opened by printing is handled.
                           ' The sheet's rows are read through BeginInvoke, once the form is
                           ' running.
                           ans.OnForm = Function(d)
                                            ans.OnForm = Nothing
                                            d.BeginInvoke(Sub()
                                                              filas = Ui.Ctl(Of DataGridView)(d, "dgvNomina").RowCount
                                                              d.Close()
                                                          End Sub)
                                            Return True
                                        End Function
                           Barra("tsbImprimir")
                       End Sub, DialogResult.Yes, 90)
        ' At least two rows means at least one employee line plus the totals line.
        Assert.True(filas >= 2, "sheet rows: " & filas & " | " & String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>NOM-42: the printed sheet of the generated payroll totals an incentive change of the period, like the other changes.</summary>
    <Fact>
    Public Sub ImprimeElTotalDeLosIncentivos()
        Dim total As Object = Nothing
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           Generar(ans)
                           ' Inserted after Generar, so the total comes from the change table when
                           ' the sheet is printed, not from the generated rows.
                           Sql("DELETE FROM nom_novedad_incentivo WHERE ide_periodo = 702")
                           Sql("INSERT INTO nom_novedad_incentivo (ide_novedad_incentivo, ide_incentivo, ide_periodo, cod_tercero, can_incentivo, val_novedad_incentivo) VALUES (7021, 701, 702, @p0, 1, 90000)", Datos.Tercero)
                           Dim f = AbrirLista("frmGenerarNomina")
                           Barra("tsbBuscar")
                           Dim sec = Ui.Ctl(Of ComboBox)(f, "cboSeccion")
                           sec.SelectedIndex = sec.FindStringExact(Datos.Seccion)
                           Dim p = Ui.Ctl(Of ComboBox)(f, "cboPeriodo")
                           For i = 0 To p.Items.Count - 1
                               If CStr(Ui.Member(p.Items(i), "ItemData")) = "702" Then p.SelectedIndex = i
                           Next
                           Clic(f, "btnBuscar")
                           ans.OnForm = Function(d)
                                            ans.OnForm = Nothing
                                            d.BeginInvoke(Sub()
                                                              Dim g = Ui.Ctl(Of DataGridView)(d, "dgvNomina")
                                                              ' The totals are in the last row. If the column is
                                                              ' missing, total stays Nothing and the assertion
                                                              ' fails with the messages.
                                                              If g.Columns.Contains("incentivo_701") Then total = g.Rows(g.RowCount - 1).Cells("incentivo_701").Value
                                                              d.Close()
                                                          End Sub)
                                            Return True
                                        End Function
                           Barra("tsbImprimir")
                       End Sub, DialogResult.Yes, 90)
        ' Removes the inserted change after the run, so other tests of the period don't count it.
        Sql("DELETE FROM nom_novedad_incentivo WHERE ide_novedad_incentivo = 7021")
        ' 90,000 prorated over the 31 days of January for the 30 days worked: 87,097.
        Assert.True(total IsNot Nothing AndAlso Math.Round(CDbl(total)) = 87097, "total: " & (total & "") & " | " & String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>NOM-43: the generated payroll of the open period is settled: rows in nom_liquidar_nomina, period closed.</summary>
    ''' <summary>Generates, causes and settles the payroll of the open period 2 (without changes); returns the settlement grid's rows.</summary>
    Public Shared Function Liquidar(ans As DialogAnswerer) As Integer
        Dim filas As Integer = -1
        ' Reopens every closing flag of period 702 and clears its earlier settlement rows, so this
        ' settlement starts from the same state each time.
        Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado = 'N', per_cerrado_cesantias = 'N', per_cerrado_primaservicios = 'N', per_cerrado_vacaciones = 'N' WHERE ide_periodo = 702")
        Sql("DELETE FROM nom_liquidar_nomina WHERE ide_periodo = 702")
        ' the settlement of a period without changes (the other tests enter changes in it in any order)
        For Each n In {"auxilio", "bonificacion", "horasextras", "incentivo", "retroactivo", "deduccion", "descuento", "primas", "vacaciones"}
            ' The table names are built from the fixed list above.
            Sql("DELETE FROM nom_novedad_" & n & " WHERE ide_periodo = 702")
        Next
        ' Settlement runs on the payroll generated and caused just before; this order is what the
        ' two helpers above leave in place.
        Generar(ans)
        Causar(ans)
        AbrirLista("frmLiquidarNomina")
        AlDialogo(ans, Sub(dlg)
                           Llenar(dlg, Pares("cboSeccion=" & Datos.Seccion & ";txtDia=15"))
                           Ui.Ctl(Of ComboBox)(dlg, "cboMes").SelectedIndex = 0
                           Ui.Invoke(dlg, "txtDia_Leave", Nothing, EventArgs.Empty)
                           Ui.Invoke(dlg, "cboMes_Leave", Nothing, EventArgs.Empty)
                           Clic(dlg, "btnGenerar")
                           filas = Ui.Ctl(Of DataGridView)(dlg, "dgvNomina").RowCount
                           Clic(dlg, "btnAceptar")
                       End Sub)
        Barra("tsbNuevo")
        Return filas
    End Function

    ''' <summary>NOM-43: the generated payroll of the open period is settled: rows in nom_liquidar_nomina, period closed.</summary>
    <Fact>
    Public Sub LiquidarNominaCierraElPeriodo()
        Dim filas As Integer = -1
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           filas = Liquidar(ans)
                       End Sub, DialogResult.Yes, 120)
        Dim msg = String.Join(" | ", a.Messages)
        Assert.True(filas > 0, "grid empty: " & msg)
        Assert.True(CInt(Valor("SELECT COUNT(*) FROM nom_liquidar_nomina WHERE ide_periodo = 702")) > 0, msg)
        ' Settling the period marks it closed, which is why the other tests reopen it first.
        Assert.Equal("S", CStr(Valor("SELECT per_cerrado FROM nom_periodo_liquidacion_pago WHERE ide_periodo = 702")))
    End Sub
End Class
