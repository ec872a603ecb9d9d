''' <summary>
''' The payroll changes (BRA-27 to BRA-41): entry through each list form's Nuevo and its dialog, and the copy dialogs.
''' Bonuses, overtime, incentives, retroactive pay and deductions are entered against a concept made through its
''' Configuración screen, which leaves the concept's NIIF accounts out.
''' </summary>
Public Class NovedadesTests
    ''' <summary>Registers a change of the concept for the employee 2091 of ADMIN BRADEVEX in its open period, and prints the list.</summary>
    Private Shared Sub Registrar(Of TR As Form)(Lista As Func(Of Form), Tabla As String, Combo As String, Concepto As String)
        ' Deletes BT91's rows of the table in every period, so the count below is exactly one only
        ' if this entry saved.
        Datos()
        Sql("DELETE FROM " & Tabla & " WHERE cod_tercero = 'BT91'")
        ' Set by the report handler below; it stays Nothing if no report window opens.
        Dim informe As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Iniciar(), Lista())
                           AlAbrir(Of TR)(ans, Sub(d)
                                                   Elegir(Ui.Ctl(Of ComboBox)(d, "cboSeccion"), "ADMIN BRADEVEX")
                                                   Ui.Escribir(d, "txtIdentificacion", "2091")
                                                   ' Find searches nested controls and may return none,
                                                   ' so dialogs without a quantity box are skipped.
                                                   For Each cantidad In d.Controls.Find("txtCantidad", True)
                                                       cantidad.Text = "1"
                                                   Next
                                                   Elegir(Ui.Ctl(Of ComboBox)(d, Combo), Concepto)
                                                   ' Only the discount dialog has txtValorDescuento: a
                                                   ' fixed value of 30,000 is chosen for it.
                                                   If d.Controls.Find("txtValorDescuento", True).Length > 0 Then
                                                       Elegir(Ui.Ctl(Of ComboBox)(d, "cboDepende"), "VALOR")
                                                       Ui.Escribir(d, "txtValorDescuento", "30000")
                                                   End If
                                               End Sub)
                           Barra(f, "tsbNuevo")
                           ' The list searches again after the entry; Imprimir hands that search to the report window.
                           ans.OnForm = Function(d)
                                            If Not TypeOf d Is frmReporteNet Then Return False
                                            informe = DirectCast(d, frmReporteNet).g_Reporte
                                            ' Closing is deferred to the report window's loop, so
                                            ' it shows first and Imprimir's click can return.
                                            d.BeginInvoke(New Action(AddressOf d.Close))
                                            Return True
                                        End Function
                           Barra(f, "tsbImprimir")
                       End Sub)
        Assert.True(1 = CInt(Valor("SELECT COUNT(*) FROM " & Tabla & " WHERE cod_tercero = 'BT91' AND ide_periodo = 291")),
                    "no row; messages: " & String.Join(" | ", a.Messages))
        Assert.True(informe IsNot Nothing, "no report; messages: " & String.Join(" | ", a.Messages))
        ' The report path must end in \Reportes\novedad_ followed by lowercase letters and .rpt,
        ' e.g. …\Reportes\novedad_auxilio.rpt.
        Assert.Matches("\\Reportes\\novedad_[a-z]+\.rpt$", informe.FileName)
    End Sub

    <Fact>
    Public Sub NovedadAuxilio()
        ' AUXILIO PRUEBA is one of the three concepts Datos seeds with their six accounts.
        Registrar(Of frmNovedadAuxilioRegistro)(Function() Formas.frmNovedadAuxilio, "nom_novedad_auxilio", "cboAuxilio", "AUXILIO PRUEBA")
    End Sub

    <Fact>
    Public Sub NovedadHorasExtras()
        ' The concept argument is evaluated before Registrar is called, so CatalogosTests.Concepto
        ' runs before Registrar's Datos and DELETE.
        Registrar(Of frmNovedadhorasextrasRegistro)(Function() Formas.frmNovedadhorasextras, "nom_novedad_horasextras", "cboBonificacion",
                                                    CatalogosTests.Concepto(Of frmhorasextrasRegistro)(Function() Formas.frmhorasextras, "Bonificacion", "nom_horasextras", "nom_horasextras"))
    End Sub

    <Fact>
    Public Sub NovedadBonificacion()
        Registrar(Of frmNovedadBonificacionRegistro)(Function() Formas.frmNovedadBonificacion, "nom_novedad_bonificacion", "cboBonificacion",
                                                     CatalogosTests.Concepto(Of frmBonificacionRegistro)(Function() Formas.frmBonificacion, "Bonificacion", "nom_bonificacion", "nom_bonificacion"))
    End Sub

    <Fact>
    Public Sub NovedadIncentivo()
        Registrar(Of frmNovedadIncentivoRegistro)(Function() Formas.frmNovedadIncentivo, "nom_novedad_incentivo", "cboIncentivo",
                                                  CatalogosTests.Concepto(Of frmIncentivoRegistro)(Function() Formas.frmIncentivo, "Incentivo", "nom_incentivo", "nom_incentivo"))
    End Sub

    <Fact>
    Public Sub NovedadRetroactivo()
        ' Registrar gets the list form through the My.Forms property frmNovedaRetroactivoSueldo,
        ' as that name stands.
        Registrar(Of frmNovedadRetroactivoSueldoRegistro)(Function() Formas.frmNovedaRetroactivoSueldo, "nom_novedad_retroactivo", "cboRetroactivo",
                                                          CatalogosTests.Concepto(Of frmRetroactivoSueldoRegistro)(Function() Formas.frmRetroactivoSueldo, "Retroactivo", "nom_retroactivo_sueldo", "nom_retroactivo"))
    End Sub

    <Fact>
    Public Sub NovedadDeduccion()
        ' As with the others, CatalogosTests.Deduccion runs first and its result is the text
        ' chosen in cboDeduccion.
        Registrar(Of frmNovedadDeduccionRegistro)(Function() Formas.frmNovedadDeduccion, "nom_novedad_deduccion", "cboDeduccion", CatalogosTests.Deduccion())
    End Sub

    <Fact>
    Public Sub NovedadDescuento()
        ' Registrar sets this dialog's dependency to VALOR and 30,000, because it alone has
        ' txtValorDescuento.
        Registrar(Of frmNovedadDescuentoRegistro)(Function() Formas.frmNovedadDescuento, "nom_novedad_descuento", "cboDescuento", "DESCUENTO PRUEBA")
    End Sub

    <Fact>
    Public Sub NovedadPrimas()
        ' Datos seeds PRIMASERVICIOS PRUEBA in nom_aporte_primaservicios; the dialog lists its
        ' concepts in cboBonificacion.
        Registrar(Of frmNovedadprimasRegistro)(Function() Formas.frmNovedadprimas, "nom_novedad_primas", "cboBonificacion", "PRIMASERVICIOS PRUEBA")
    End Sub

    <Fact>
    Public Sub NovedadVacaciones()
        Registrar(Of frmNovedadvacacionesRegistro)(Function() Formas.frmNovedadvacaciones, "nom_novedad_vacaciones", "cboBonificacion", "VACACIONES PRUEBA")
    End Sub

    ''' <summary>
    ''' Copies the changes of a closed period of OPERATIVOS into its open one, through the copy dialog the menu opens
    ''' modally; Columnas and Valores make the source row.
    ''' </summary>
    Private Shared Sub Copiar(Of TC As Form)(Menu As String, Tabla As String, Columnas As String, ParamArray Valores As Object())
        Datos()
        ' Section 292 with a closed February period 2921 (per_cerrado 'S') and an open March
        ' period 2922.
        Sql("INSERT IGNORE INTO nom_nomina_seccion (ide_seccion, nom_seccion, ide_clase_nomina) VALUES (292, 'OPERATIVOS BRADEVEX', 1)")
        Sql("INSERT IGNORE INTO nom_periodo_liquidacion_pago (ide_periodo, per_desde, per_hasta, mes_periodo, per_cerrado, ide_seccion) VALUES (2921, '20260201', '20260228', 'FEBRERO', 'S', 292), (2922, '20260301', '20260331', 'MARZO', 'N', 292)")
        ' Clears both periods, so the source row is the only one and the copy is counted from
        ' zero.
        Sql("DELETE FROM " & Tabla & " WHERE ide_periodo IN (2921, 2922)")
        ' One parameter per value, @p0 to @pN-1, then the fixed period and employee. For example,
        ' CopiarDeduccion's five values give @p0 to @p4.
        Sql("INSERT INTO " & Tabla & " (" & Columnas & ", ide_periodo, cod_tercero) VALUES (" & String.Join(", ", Valores.Select(Function(v, i) "@p" & i)) & ", 2921, 'BT91')", Valores)
        Dim a = Ui.Run(Sub(ans)
                           Dim m = Iniciar()
                           ' The menu shows the dialog's default instance, which lists the sections when it is built:
                           ' drop any instance built before the rows above existed, so the menu builds it anew.
                           GetType(Global.bradevex.My.MyProject.MyForms).GetProperty(GetType(TC).Name).SetValue(Formas, Nothing)
                           AlAbrir(Of TC)(ans, Sub(d)
                                                   Elegir(Ui.Ctl(Of ComboBox)(d, "cboSeccion"), "OPERATIVOS BRADEVEX")
                                                   ' The first entry of each list is taken as source
                                                   ' and destination; the assertion holds only if they
                                                   ' are 2921 and 2922.
                                                   Primero(d, "cboPeriodoOrigen")
                                                   Primero(d, "cboPeriodoDestino")
                                               End Sub)
                           ' The menu item opens TC modally, and the AlAbrir handler fills and
                           ' accepts it.
                           Clic(m, Menu)
                       End Sub)
        ' Exactly one BT91 row must now exist in the open period 2922.
        Assert.True(1 = CInt(Valor("SELECT COUNT(*) FROM " & Tabla & " WHERE ide_periodo = 2922 AND cod_tercero = 'BT91'")),
                    "not copied; messages: " & String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>
    ''' Starts with a comma so it can follow a column list directly. Each caller's last six values
    ''' follow its order: budget 2101, debit 510506, credit 250505, each code followed by its name.
    ''' </summary>
    Private Const C6 = ", cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion"

    <Fact>
    Public Sub CopiarAuxilio()
        ' Values in column order: row id 29201, concept 291 from Datos, value 100,000, then the
        ' six account values.
        Copiar(Of frmCopiarNovedadAuxilio)("tsmCopiarAuxilio", "nom_novedad_auxilio", "ide_novedad_auxilio, ide_auxilio, val_novedad_auxilio" & C6, 29201, 291, 100000, "2101", "GASTOS DE PERSONAL", "510506", "SUELDOS", "250505", "SALARIOS POR PAGAR")
    End Sub

    <Fact>
    Public Sub CopiarBonificacion()
        Copiar(Of frmCopiarNovedadBonificacion)("tsmCopiarBonificacion", "nom_novedad_bonificacion", "ide_novedad_bonificacion, ide_bonificacion, can_bonificacion, val_novedad_bonificacion" & C6, 29201, 291, 1, 100000, "2101", "GASTOS DE PERSONAL", "510506", "SUELDOS", "250505", "SALARIOS POR PAGAR")
    End Sub

    <Fact>
    Public Sub CopiarIncentivo()
        ' This copy item is named CopiarIncentivoToolStripMenuItem, not tsm…, so the name is
        ' passed as it stands.
        Copiar(Of frmCopiarNovedadIncentivo)("CopiarIncentivoToolStripMenuItem", "nom_novedad_incentivo", "ide_novedad_incentivo, ide_incentivo, can_incentivo, val_novedad_incentivo" & C6, 29201, 291, 1, 100000, "2101", "GASTOS DE PERSONAL", "510506", "SUELDOS", "250505", "SALARIOS POR PAGAR")
    End Sub

    <Fact>
    Public Sub CopiarRetroactivo()
        Copiar(Of frmCopiarNovedadRetroactivoSueldo)("tsmCopiarRetroactivo", "nom_novedad_retroactivo", "ide_novedad_retroactivo, ide_retroactivo, val_novedad_retroactivo" & C6, 29201, 291, 100000, "2101", "GASTOS DE PERSONAL", "510506", "SUELDOS", "250505", "SALARIOS POR PAGAR")
    End Sub

    <Fact>
    Public Sub CopiarDeduccion()
        ' Deduction and discount rows carry only an expense account pair, not the six C6 columns.
        Copiar(Of frmCopiarNovedadDeduccion)("tsmCopiarDeduccion", "nom_novedad_deduccion", "ide_novedad_deduccion, ide_deduccion, val_novedad_deduccion, cod_cuenta_egreso, nom_cuenta_egreso", 29201, 291, 30000, "250505", "SALARIOS POR PAGAR")
    End Sub

    <Fact>
    Public Sub CopiarDescuento()
        ' cod_depende 1 comes before the expense account in the column list.
        Copiar(Of frmCopiarNovedadDescuento)("tsmCopiarDescuento", "nom_novedad_descuento", "ide_novedad_descuento, ide_descuento, val_novedad_descuento, cod_depende, cod_cuenta_egreso, nom_cuenta_egreso", 29201, 291, 30000, 1, "250505", "SALARIOS POR PAGAR")
    End Sub

    ''' <summary>A vacation type of dependency 3 is its percentage of the hourly rate times the quantity: 10 % of 10,000 for 2 hours is 2,000.</summary>
    <Fact>
    Public Sub NovedadVacacionesPorHoraCuentaLaCantidadUnaVez()
        Datos()
        Sql("DELETE FROM nom_aporte_vacaciones WHERE ide_aporte_vacaciones = 29302")
        ' Type 29302 has value 0, percentage 10 and dependency 3. With the hourly salary of 10,000
        ' from Datos, 2 hours give 2,000; counting the quantity twice would give 4,000.
        Sql("INSERT INTO nom_aporte_vacaciones (ide_aporte_vacaciones, nom_aporte_vacaciones, año_aporte_vacaciones, val_aporte_vacaciones, por_aporte_vacaciones, cod_depende, ide_seccion" & C6 & ") " &
            "VALUES (29302, 'VACACIONES POR HORA', 2026, 0, 10, 3, 291, '2101', 'GASTOS DE PERSONAL', '510506', 'SUELDOS', '250505', 'SALARIOS POR PAGAR')")
        Sql("DELETE FROM nom_novedad_vacaciones WHERE cod_tercero = 'BT91'")
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Iniciar(), Formas.frmNovedadvacaciones)
                           AlAbrir(Of frmNovedadvacacionesRegistro)(ans, Sub(d)
                                                                              Elegir(d.cboSeccion, "ADMIN BRADEVEX")
                                                                              Ui.Escribir(d, "txtIdentificacion", "2091")
                                                                              ' The quantity goes into txtCantidad, reached by
                                                                              ' name through Ui.Ctl.
                                                                              Ui.Ctl(Of Control)(d, "txtCantidad").Text = "2"
                                                                              Elegir(d.cboBonificacion, "VACACIONES POR HORA")
                                                                          End Sub)
                           Barra(f, "tsbNuevo")
                       End Sub)
        Assert.True(2000 = CDbl(Valor("SELECT val_novedad_vacaciones FROM nom_novedad_vacaciones WHERE cod_tercero = 'BT91' AND ide_periodo = 291")),
                    "messages: " & String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>Modificar on a vacation entry, accepted as it is, saves it with its type's accounts.</summary>
    <Fact>
    Public Sub NovedadVacacionesModificar()
        Datos()
        Sql("DELETE FROM nom_novedad_vacaciones WHERE cod_tercero = 'BT91'")
        ' Entry 29301 starts with empty account columns, so 2101 afterwards can come only from its
        ' type 291.
        Sql("INSERT INTO nom_novedad_vacaciones (ide_novedad_vacaciones, ide_vacaciones, ide_periodo, cod_tercero, can_vacaciones, val_novedad_vacaciones" & C6 & ") " &
            "VALUES (29301, 291, 291, 'BT91', 1, 100000, '', '', '', '', '', '')")
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Iniciar(), Formas.frmNovedadvacaciones)
                           Barra(f, "tsbBuscar")
                           Elegir(f.cboSeccion, "ADMIN BRADEVEX")
                           ' The period is chosen by its ItemData key "291" instead of its text;
                           ' FindIndex gives -1 if it is absent, which leaves no period selected.
                           f.cboPeriodo.SelectedIndex = f.cboPeriodo.Items.Cast(Of Elementos.ItemData)().ToList().FindIndex(Function(i) i.ItemData = "291")
                           Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                           Dim g = f.dgvNovedadBonificacion
                           ' The row is found by its id, so other rows in the list do not matter.
                           Dim fila = g.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CInt(r.Cells("ide_novedad_vacaciones").Value) = 29301)
                           If fila Is Nothing Then Throw New Exception("not listed: " & g.RowCount & " rows, period " & f.cboPeriodo.Text & "; messages: " & String.Join(" | ", ans.Messages))
                           ' Making a cell of the row current selects the entry Modificar acts on.
                           g.CurrentCell = fila.Cells("ide_novedad_vacaciones")
                           ' An empty fill step accepts the dialog with the data it loaded.
                           AlAbrir(Of frmNovedadvacacionesRegistro)(ans, Sub(d)
                                                                          End Sub)
                           Barra(f, "tsbModificar")
                       End Sub)
        ' 2101 is the budget account Datos gives vacation type 291.
        Assert.True("2101" = CStr(Valor("SELECT cod_cuenta_presupuesto FROM nom_novedad_vacaciones WHERE ide_novedad_vacaciones = 29301")),
                    "messages: " & String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>Editing an allowance change is not refused as a duplicate of itself, and the change takes its concept's accounts.</summary>
    <Fact>
    Public Sub NovedadAuxilioModificada()
        Datos()
        Sql("DELETE FROM nom_novedad_auxilio WHERE cod_tercero = 'BT91'")
        ' Change 29401 starts with no account columns and a value of 70,000.
        Sql("INSERT INTO nom_novedad_auxilio (ide_novedad_auxilio, ide_auxilio, ide_periodo, cod_tercero, val_novedad_auxilio) VALUES (29401, 291, 291, 'BT91', 70000)")
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Iniciar(), Formas.frmNovedadAuxilio)
                           ' Buscar shows the search panel.
                           Barra(f, "tsbBuscar")
                           Elegir(Ui.Ctl(Of ComboBox)(f, "cboSeccion"), "ADMIN BRADEVEX")
                           ' The list offers every period of the section: the open March one, as the list writes it.
                           Elegir(Ui.Ctl(Of ComboBox)(f, "cboPeriodo"), Format(#3/1/2026#, "dd - MMM - yyyy") & " - " & Format(#3/31/2026#, "dd - MMM - yyyy"))
                           Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                           Dim g = Ui.Ctl(Of DataGridView)(f, "dgvNovedadAuxilio")
                           ' Without rows nothing is selected, and the assertions below then fail.
                           If g.RowCount > 0 Then g.CurrentCell = g.Rows(0).Cells("nom_ter")
                           ' The dialog opens with the change's data; Aceptar saves it as it stands.
                           AlAbrir(Of frmNovedadAuxilioRegistro)(ans, Sub(d)
                                                                     End Sub)
                           Barra(f, "tsbModificar")
                       End Sub)
        ' Concatenating with "" turns a null or DBNull into text, so the comparison cannot throw.
        Assert.True("2101" = (Valor("SELECT cod_cuenta_presupuesto FROM nom_novedad_auxilio WHERE ide_novedad_auxilio = 29401") & ""),
                    "not saved; messages: " & String.Join(" | ", a.Messages))
        ' The value must still be 70,000 after the unchanged save.
        Assert.Equal(70000D, CDec(Valor("SELECT val_novedad_auxilio FROM nom_novedad_auxilio WHERE ide_novedad_auxilio = 29401")))
    End Sub

    ''' <summary>A fixed amount typed before the discount is switched to a percentage of the salary is not what is saved.</summary>
    <Fact>
    Public Sub NovedadDescuentoPorcentajeTrasValor()
        Datos()
        Sql("DELETE FROM nom_novedad_descuento WHERE cod_tercero = 'BT91'")
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Iniciar(), Formas.frmNovedadDescuento)
                           AlAbrir(Of frmNovedadDescuentoRegistro)(ans, Sub(d)
                                                                       Elegir(Ui.Ctl(Of ComboBox)(d, "cboSeccion"), "ADMIN BRADEVEX")
                                                                       Ui.Escribir(d, "txtIdentificacion", "2091")
                                                                       Elegir(Ui.Ctl(Of ComboBox)(d, "cboDescuento"), "DESCUENTO PRUEBA")
                                                                       ' The fixed 30,000 is typed first and the dependency
                                                                       ' is switched to SALARIO afterwards, so a save that
                                                                       ' kept the typed value would store 30,000.
                                                                       Elegir(Ui.Ctl(Of ComboBox)(d, "cboDepende"), "VALOR")
                                                                       Ui.Escribir(d, "txtValorDescuento", "30000")
                                                                       Elegir(Ui.Ctl(Of ComboBox)(d, "cboDepende"), "SALARIO")
                                                                       Ui.Escribir(d, "txtPorcentajeDescuento", "10")
                                                                   End Sub)
                           Barra(f, "tsbNuevo")
                       End Sub)
        ' 10 percent of the salary of 2,400,000 (30 of 30 days).
        Dim guardado = Valor("SELECT val_novedad_descuento FROM nom_novedad_descuento WHERE cod_tercero = 'BT91' AND ide_periodo = 291")
        ' Null and DBNull are checked before CDec, which would throw on either.
        Assert.True(guardado IsNot Nothing AndAlso Not IsDBNull(guardado) AndAlso CDec(guardado) = 240000D,
                    "saved: " & (guardado & "") & "; messages: " & String.Join(" | ", a.Messages))
    End Sub
End Class
