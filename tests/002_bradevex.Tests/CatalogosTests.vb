''' <summary>The configuration catalogues (BRA-04 to BRA-26), each through its list form's Nuevo and its Registro dialog.</summary>
Public Class CatalogosTests
    ''' <summary>
    ''' The prefix, a space and the first six hex digits of a fresh GUID, upper-cased, e.g. "SECCION
    ''' 3F9A0C". Each run gets a name no earlier row has, so Hay's count of exactly one holds.
    ''' </summary>
    Private Shared Function Unico(Prefijo As String) As String
        Return Prefijo & " " & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
    End Function

    ''' <summary>Opens the list form as its menu handler does, clicks Nuevo, fills the dialog with Llenar and accepts it.</summary>
    Private Shared Function Nuevo(Of TR As Form)(Lista As Func(Of Form), Llenar As Action(Of TR)) As DialogAnswerer
        Datos()
        Return Ui.Run(Sub(a)
                          ' Lista is a function rather than a form, so the form instance is
                          ' fetched inside Ui.Run, on the thread that shows it.
                          Dim f = Abrir(Iniciar(), Lista())
                          ' Registered before the Nuevo click, so the registration dialog that
                          ' Nuevo opens is filled and accepted.
                          AlAbrir(Of TR)(a, Llenar)
                          ' The answerer is returned so the caller can put its collected messages
                          ' into a failed assert.
                          Barra(f, "tsbNuevo")
                      End Sub)
    End Function

    ''' <summary>
    ''' Types the budget, causation debit and causation credit accounts. Banco adds the payment bank
    ''' account, for the dialogs that have one.
    ''' </summary>
    Private Shared Sub Cuentas(d As Form, Optional Banco As Boolean = False)
        Ui.Escribir(d, "txtCodigoPresupuesto", "2101")
        Ui.Escribir(d, "txtCodigoDebitoCausacion", "510506")
        Ui.Escribir(d, "txtCodigoCreditoCausacion", "250505")
        If Banco Then Ui.Escribir(d, "txtCodigoBancoPago", "111005")
    End Sub

    ''' <summary>
    ''' Passes only if exactly one row matches, so a duplicate fails as much as a missing row. Campo
    ''' is pasted into the SQL and may be an expression, as PeriodoNuevo's CONCAT is; only Texto is
    ''' a parameter. The answerer's messages explain a refused save.
    ''' </summary>
    Private Shared Sub Hay(Tabla As String, Campo As String, Texto As String, a As DialogAnswerer)
        Assert.True(1 = CInt(Valor("SELECT COUNT(*) FROM " & Tabla & " WHERE " & Campo & " = @p0", Texto)), "no row; messages: " & String.Join(" | ", a.Messages))
    End Sub

    <Fact>
    Public Sub PeriodoNuevo()
        ' A section may hold one open period only, so the period goes to a section of its own.
        Sql("INSERT IGNORE INTO nom_nomina_seccion (ide_seccion, nom_seccion, ide_clase_nomina) VALUES (294, 'PERIODOS BRADEVEX', 1)")
        ' Clears the section's earlier periods. The section row itself survives reruns through
        ' INSERT IGNORE, so the new open period is the only one and Hay finds exactly one.
        Sql("DELETE FROM nom_periodo_liquidacion_pago WHERE ide_seccion = 294")
        Dim a = Nuevo(Of frmPeriodoRegistro)(Function() Formas.frmPeriodo,
                     Sub(r)
                         Elegir(r.cboSeccion, "PERIODOS BRADEVEX")
                         ' The masked boxes take dd/MM/yyyy, here April 1 to 30, 2026.
                         r.mskFechaDesde.Text = "01/04/2026"
                         r.mskFechaHasta.Text = "30/04/2026"
                         Elegir(r.cboMes, "ABRIL")
                     End Sub)
        ' CONCAT of section and month, 294 and ABRIL, gives "294ABRIL", which finds the period by
        ' both in one comparison.
        Hay("nom_periodo_liquidacion_pago", "CONCAT(ide_seccion, mes_periodo)", "294ABRIL", a)
    End Sub

    <Fact>
    Public Sub SeccionNueva()
        Dim n = Unico("SECCION")
        Dim a = Nuevo(Of frmSeccionRegistro)(Function() Formas.frmSeccion,
                     Sub(r)
                         ' Any payroll class does; the first item of the combo is taken.
                         Primero(r, "cboClaseNomina")
                         r.txtNombreSeccion.Text = n
                     End Sub)
        Hay("nom_nomina_seccion", "nom_seccion", n, a)
    End Sub

    ''' <summary>
    ''' The concept catalogues share one dialog layout: name, value, salary range, accounts, how it is computed. Makes a
    ''' concept of a fixed value of 50,000 through its Configuración screen and returns its name (the change tests use it).
    ''' </summary>
    Friend Shared Function Concepto(Of TR As Form)(Lista As Func(Of Form), Sufijo As String, Tabla As String, Campo As String) As String
        ' Sufijo names the controls as well as the row. For example, "Auxilio" addresses
        ' txtNombreAuxilio and txtValorAuxilio and gives a name like "AUXILIO 3F9A0C".
        Dim n = Unico(Sufijo.ToUpper())
        Dim a = Nuevo(Of TR)(Lista, Sub(d)
                                        Ui.Ctl(Of Control)(d, "txtNombre" & Sufijo).Text = n
                                        Ui.Ctl(Of Control)(d, "txtValor" & Sufijo).Text = "50000"
                                        ' A salary range of 1 to 5,000,000 that the concept
                                        ' applies to.
                                        Ui.Ctl(Of Control)(d, "txtSalarioDesde").Text = "1"
                                        Ui.Ctl(Of Control)(d, "txtSalarioHasta").Text = "5000000"
                                        Cuentas(d)
                                        ' VALOR is picked so the concept is the fixed 50,000 typed
                                        ' above.
                                        Elegir(Ui.Ctl(Of ComboBox)(d, "cboDepende"), "VALOR")
                                    End Sub)
        Hay(Tabla, Campo, n, a)
        Return n
    End Function

    <Fact>
    Public Sub AuxilioNuevo()
        Concepto(Of frmAuxilioRegistro)(Function() Formas.frmAuxilio, "Auxilio", "nom_auxilio", "nom_auxilio")
    End Sub

    <Fact>
    Public Sub BonificacionNueva()
        Concepto(Of frmBonificacionRegistro)(Function() Formas.frmBonificacion, "Bonificacion", "nom_bonificacion", "nom_bonificacion")
    End Sub

    <Fact>
    Public Sub IncentivoNuevo()
        Concepto(Of frmIncentivoRegistro)(Function() Formas.frmIncentivo, "Incentivo", "nom_incentivo", "nom_incentivo")
    End Sub

    <Fact>
    Public Sub HorasExtrasNueva()
        Concepto(Of frmhorasextrasRegistro)(Function() Formas.frmhorasextras, "Bonificacion", "nom_horasextras", "nom_horasextras")
    End Sub

    <Fact>
    Public Sub RetroactivoNuevo()
        ' Tabla and Campo are given apart because here the name column, nom_retroactivo, is not
        ' named like its table.
        Concepto(Of frmRetroactivoSueldoRegistro)(Function() Formas.frmRetroactivoSueldo, "Retroactivo", "nom_retroactivo_sueldo", "nom_retroactivo")
    End Sub

    <Fact>
    Public Sub DeduccionNueva()
        Deduccion()
    End Sub

    ''' <summary>Makes a deduction of a fixed value of 20,000 through its Configuración screen and returns its name.</summary>
    Friend Shared Function Deduccion() As String
        ' Friend and returning the name, so the change tests can make a deduction and then find it
        ' by that name.
        Dim n = Unico("DEDUCCION")
        Dim a = Nuevo(Of frmDeduccionRegistro)(Function() Formas.frmDeduccion,
                     Sub(d)
                         d.txtNombreDeduccion.Text = n
                         Elegir(d.cboDepende, "VALOR")
                         Primero(d, "cboClaseDeduccion")
                         ' The fixed 20,000 that VALOR, chosen above, calls for.
                         d.txtValorDeduccion.Text = "20000"
                         ' One accounting code, the expense account the deduction posts to.
                         Ui.Escribir(d, "txtCodigoContable", "250505")
                     End Sub)
        Hay("nom_deduccion", "nom_deduccion", n, a)
        Return n
    End Function

    <Fact>
    Public Sub DescuentoNuevo()
        Dim n = Unico("DESCUENTO")
        Dim a = Nuevo(Of frmDescuentoRegistro)(Function() Formas.frmDescuento,
                     Sub(d)
                         d.txtNombreDescuento.Text = n
                         Ui.Escribir(d, "txtCodigoContable", "250505")
                     End Sub)
        Hay("nom_descuento", "nom_descuento", n, a)
    End Sub

    <Fact>
    Public Sub AportePatronalNuevo()
        Dim n = Unico("APORTE")
        ' The employer contribution dialog needs only a name; its column is nom_patronal.
        Dim a = Nuevo(Of frmAportePatronalRegistro)(Function() Formas.frmAportePatronal, Sub(d) d.txtNombreAporte.Text = n)
        Hay("nom_aporte_patronal", "nom_patronal", n, a)
    End Sub

    ''' <summary>Employer contributions to health, pension and occupational risk: section, entity, percentage, accounts.</summary>
    Private Shared Sub AporteEntidad(Of TR As Form)(Lista As Func(Of Form), Tabla As String)
        ' These rows have no name of their own to look up, so the check is that the table grew by
        ' exactly one row from this count.
        Dim antes = CInt(Valor("SELECT COUNT(*) FROM " & Tabla))
        Dim a = Nuevo(Of TR)(Lista, Sub(d)
                                        ' ADMIN BRADEVEX is the section the other payroll tests
                                        ' also use.
                                        Elegir(Ui.Ctl(Of ComboBox)(d, "cboSeccion"), "ADMIN BRADEVEX")
                                        Primero(d, "cboEntidad")
                                        Primero(d, "cboDepende")
                                        ' Typed with a decimal comma, as the dialogs read it:
                                        ' PorcentajesNuevo gets 8.33 back from "8,33".
                                        Ui.Ctl(Of Control)(d, "txtPorcentajeAporte").Text = "8,5"
                                        Cuentas(d, True)
                                    End Sub)
        Assert.True(antes + 1 = CInt(Valor("SELECT COUNT(*) FROM " & Tabla)), "no row; messages: " & String.Join(" | ", a.Messages))
    End Sub

    <Fact>
    Public Sub AportePatronalSaludNuevo()
        AporteEntidad(Of frmAportePatronalSaludRegistro)(Function() Formas.frmAportePatronalSalud, "nom_aporte_patronal_salud")
    End Sub

    <Fact>
    Public Sub AportePatronalPensionNuevo()
        AporteEntidad(Of frmAportePatronalPensionRegistro)(Function() Formas.frmAportePatronalPension, "nom_aporte_patronal_pension")
    End Sub

    <Fact>
    Public Sub AportePatronalRiesgosNuevo()
        AporteEntidad(Of frmAportePatronalRiegosRegistro)(Function() Formas.frmAportePatronalRiegos, "nom_aporte_patronal_arp")
    End Sub

    <Fact>
    Public Sub ParafiscalNuevo()
        ' A fresh name, because Hay below must find exactly one row with it.
        Dim n = Unico("PARAFISCAL")
        Dim a = Nuevo(Of frmAporteParafiscalRegistro)(Function() Formas.frmAporteParafiscal,
                     Sub(d)
                         Elegir(d.cboSeccion, "ADMIN BRADEVEX")
                         d.txtNombreParafiscal.Text = n
                         Primero(d, "cboDepende")
                         d.txtPorcentajeParafiscal.Text = "4"
                         ' Identification 28001 is the third party that OperadorPlanillaNuevo
                         ' expects to be named EPS UNO.
                         Ui.Escribir(d, "txtIdentificacion", "28001")
                         Cuentas(d, True)
                     End Sub)
        Hay("nom_aporte_parafiscal", "nom_parafiscal", n, a)
    End Sub

    ''' <summary>Cesantías, prima de servicios and vacation funds share one dialog layout.</summary>
    Private Shared Sub Fondo(Of TR As Form)(Lista As Func(Of Form), Tabla As String, Campo As String)
        ' The three fund dialogs use the same cesantías control names, so one filler serves
        ' cesantías, prima and vacations.
        Dim n = Unico("FONDO")
        Dim a = Nuevo(Of TR)(Lista, Sub(d)
                                        Elegir(Ui.Ctl(Of ComboBox)(d, "cboSeccion"), "ADMIN BRADEVEX")
                                        Ui.Ctl(Of Control)(d, "txtFondoCesantias").Text = n
                                        Primero(d, "cboClaseFondoCesantias")
                                        Primero(d, "cboDepende")
                                        ' 8,33 per cent, with the decimal comma the dialogs read.
                                        Ui.Ctl(Of Control)(d, "txtPorcentajeFondoCesantias").Text = "8,33"
                                        Ui.Escribir(d, "txtIdentificacion", "28002")
                                        Cuentas(d, True)
                                    End Sub)
        Hay(Tabla, Campo, n, a)
    End Sub

    <Fact>
    Public Sub CesantiasNuevo()
        Fondo(Of frmAporteCesantiasRegistro)(Function() Formas.frmAporteCesantias, "nom_aporte_cesantias", "nom_aporte_cesantias")
    End Sub

    <Fact>
    Public Sub PrimaServiciosNueva()
        Fondo(Of frmprimaserviciosregistro)(Function() Formas.frmPrimaServicios, "nom_aporte_primaservicios", "nom_aporte_primaservicios")
    End Sub

    <Fact>
    Public Sub VacacionesNuevo()
        Fondo(Of frmvacacionesregistro)(Function() Formas.frmvacaciones, "nom_aporte_vacaciones", "nom_aporte_vacaciones")
    End Sub

    ''' <summary>Health, pension and risk entities: a third party picked by its identification.</summary>
    Private Shared Sub Entidad(Of TR As Form)(Lista As Func(Of Form), Tabla As String)
        ' Random.Next(999) gives 0 to 998, so nit runs from 9000 to 9998. For example, nit 9123
        ' gives code "N9123" and name "ENTIDAD 9123".
        Dim nit = CStr(9000 + New Random().Next(999))
        ' The code also fills the identification and NIT. INSERT IGNORE keeps a row left by an
        ' earlier run with the same nit.
        Sql("INSERT IGNORE INTO tercero (cod_ter, num_identificacion, nit_ter, nom_ter, est_tercero) VALUES (@p0, @p0, @p0, @p1, '1')", "N" & nit, "ENTIDAD " & nit)
        ' Typing "N9123" lets the dialog find the third party by its num_identificacion.
        Dim a = Nuevo(Of TR)(Lista, Sub(d) Ui.Escribir(d, "txtIdentificacion", "N" & nit))
        ' The entity row carries the third party's name, so it is found by "ENTIDAD " and nit.
        Hay(Tabla, "nom_tercero", "ENTIDAD " & nit, a)
    End Sub

    <Fact>
    Public Sub EntidadSaludNueva()
        Entidad(Of frmEntidadAporteSaludRegistro)(Function() Formas.frmEntidadAporteSalud, "nom_entidad_aporte_salud")
    End Sub

    <Fact>
    Public Sub EntidadPensionNueva()
        Entidad(Of frmEntidadAportePensionRegistro)(Function() Formas.frmEntidadAportePension, "nom_entidad_aporte_pension")
    End Sub

    <Fact>
    Public Sub EntidadRiesgosNueva()
        Entidad(Of frmEntidadAporteRiegosRegistro)(Function() Formas.frmEntidadAporteRiegos, "nom_entidad_aporte_arp")
    End Sub

    <Fact>
    Public Sub OperadorPlanillaNuevo()
        Dim a = Nuevo(Of frmOperadorPlanillaIntegradaRegistro)(Function() Formas.frmOperadorPlanillaIntegrada,
                     Sub(d)
                         Ui.Escribir(d, "txtIdentificacion", "28001")
                         Ui.Escribir(d, "txtCodigoBanco", "111005")
                     End Sub)
        ' The operator takes its name from the third party found by 28001, hence the search for
        ' EPS UNO.
        Hay("nom_operador_planilla", "nom_operador", "EPS UNO", a)
    End Sub

    <Fact>
    Public Sub PorcentajesNuevo()
        ' The year 2031 is cleared first, so the row the dialog saves is the only one of that
        ' year.
        Sql("DELETE FROM nom_porcentaje_descuentos WHERE año_porcentaje = 2031")
        Dim a = Nuevo(Of frmporcentajeRegistro)(Function() Formas.frmporcentaje,
                     Sub(d)
                         d.año_porcentaje.Text = "2031"
                         d.por_salud_empleado.Text = "4" : d.por_salud_empleador.Text = "8,5"
                         d.por_pension_empleado.Text = "4" : d.por_pension_empleador.Text = "12"
                         d.por_fondo_solidaridad.Text = "1" : d.por_cesantias.Text = "8,33"
                         d.por_cesantias_intereces.Text = "12" : d.por_primaservicios.Text = "8,33"
                         ' the severance rate typed key by key, with its decimals
                         d.por_cesantias.Text = ""
                         For Each k In "8,33"
                             ' Each character goes to the box's WndProc as a message carrying its
                             ' character code, one message per key.
                             Ui.Invoke(d.por_cesantias, "WndProc", Message.Create(d.por_cesantias.Handle, &H102, New IntPtr(AscW(k)), IntPtr.Zero))
                         Next
                     End Sub)
        Hay("nom_porcentaje_descuentos", "año_porcentaje", "2031", a)
        ' The value typed key by key must be stored as 8.33, comma read as decimal point.
        Assert.Equal(8.33D, CDec(Valor("SELECT por_cesantias FROM nom_porcentaje_descuentos WHERE año_porcentaje = 2031")))
    End Sub

    ''' <summary>BRA-06: an employee of the section gets the year's salary, health, pension and severance funds, and accounts.</summary>
    <Fact>
    Public Sub SalarioPersonalNuevo()
        ' An employee of section 291 with a current position and a basic salary of 1,800,000.
        ' INSERT IGNORE keeps the rows of earlier runs.
        Sql("INSERT IGNORE INTO tercero (cod_ter, num_identificacion, nit_ter, nom_ter, est_tercero, tip_personal) VALUES ('BT96', '2096', '2096', 'LUIS GOMEZ', '1', 'E')")
        Sql("INSERT IGNORE INTO thu_tercero_cargo (ide_tercero_cargo, cod_ter, ide_seccion, cod_cargo, nom_cargo, car_actual, sal_basico) VALUES (296, 'BT96', 291, 'AUX', 'AUXILIAR', 'S', 1800000)")
        AportesPatronales()
        ' The employee's earlier salaries are cleared, so the count below can be exactly one.
        Sql("DELETE FROM nom_salario_tercero WHERE cod_tercero = 'BT96'")
        Datos()
        Dim listada As Boolean
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Iniciar(), Formas.frmSalarioTercero)
                           ' The list is set to the section first, so after the save it can show
                           ' the new salary that listada looks for.
                           Elegir(f.cboSeccion, "ADMIN BRADEVEX")
                           AlAbrir(Of frmSalarioTerceroRegistro)(ans, Sub(d)
                                                                          Elegir(d.cboSeccion, "ADMIN BRADEVEX")
                                                                          Ui.Escribir(d, "txtIdentificacion", "2096")
                                                                          ' Thirty days worked, which the daily salary checked
                                                                          ' below divides by.
                                                                          d.txtDiasTrabajados.Text = "30"
                                                                          Primero(d, "cboAporteSalud")
                                                                          Primero(d, "cboAportePension")
                                                                          Primero(d, "cboAporteCesantias")
                                                                          Cuentas(d)
                                                                          Ui.Escribir(d, "txtCodigoBanco", "111005")
                                                                      End Sub)
                           ' Nuevo opens the registration dialog that AlAbrir answers; the list is
                           ' read only after that.
                           Barra(f, "tsbNuevo")
                           listada = f.dgvSalarioPersonal.Rows.Cast(Of DataGridViewRow)().Any(Function(r) "BT96".Equals(r.Cells("cod_ter").Value))
                       End Sub)
        ' The daily salary is the basic salary over 30: 1,800,000 / 30 = 60,000.
        Assert.True(1 = CInt(Valor("SELECT COUNT(*) FROM nom_salario_tercero WHERE cod_tercero = 'BT96' AND año_salario = 2026 AND val_salario = 1800000 AND val_dia_salario = 60000 AND ide_aporte_cesantias = 291")),
                    "no row; messages: " & String.Join(" | ", a.Messages))
        Assert.True(listada, "the list does not show the new salary")
    End Sub

    ''' <summary>BRA-06's Imprimir hands the salaries the search lists and the company's data to the report window.</summary>
    <Fact>
    Public Sub SalarioPersonalSeImprime()
        Datos()
        Dim informe As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Iniciar(), Formas.frmSalarioTercero)
                           ' Buscar comes before the section is chosen and the search button is
                           ' clicked, which fills the list the report is made from.
                           Barra(f, "tsbBuscar")
                           Elegir(f.cboSeccion, "ADMIN BRADEVEX")
                           Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                           ' Set after the search, so only the viewer that Imprimir opens is
                           ' caught. Its report is kept, and the viewer is closed later through
                           ' BeginInvoke, after this handler returns.
                           ans.OnForm = Function(d)
                                            If Not TypeOf d Is frmReporteNet Then Return False
                                            informe = DirectCast(d, frmReporteNet).g_Reporte
                                            d.BeginInvoke(New Action(AddressOf d.Close))
                                            Return True
                                        End Function
                           Barra(f, "tsbImprimir")
                       End Sub)
        Assert.True(informe IsNot Nothing, String.Join(" | ", a.Messages))
        Assert.EndsWith("SALARIO_PERSONAL.rpt", informe.FileName)
        ' The report's rows must include BT91, the employee the documents tests call ANA PEREZ.
        Assert.Contains(informe.Rows.Cast(Of DataRow)(), Function(r) CStr(r("cod_ter")) = "BT91")
        ' The formula field holds the company's name from configuracion, upper-cased and in single
        ' quotes as a formula string.
        Assert.Equal("'" & CStr(Valor("SELECT UPPER(dat_entidad) FROM configuracion")) & "'", informe.DataDefinition.FormulaFields("informacion").Text)
    End Sub

    ''' <summary>A cesantías fund of a percentage only, its value box left empty, is saved with a zero value.</summary>
    <Fact>
    Public Sub CesantiasSinValor()
        Dim n = Unico("FONDO")
        Dim a = Nuevo(Of frmAporteCesantiasRegistro)(Function() Formas.frmAporteCesantias,
                     Sub(d)
                         Elegir(d.cboSeccion, "ADMIN BRADEVEX")
                         d.txtFondoCesantias.Text = n
                         Primero(d, "cboClaseFondoCesantias")
                         Primero(d, "cboDepende")
                         ' The value box is left empty on purpose, with only the percentage given.
                         d.txtValorFondoCesantias.Text = ""
                         d.txtPorcentajeFondoCesantias.Text = "8,33"
                         Ui.Escribir(d, "txtIdentificacion", "28002")
                         Cuentas(d, True)
                     End Sub)
        Hay("nom_aporte_cesantias", "nom_aporte_cesantias", n, a)
        ' An empty value box is stored as 0, and the percentage as typed.
        Assert.Equal(0D, CDec(Valor("SELECT val_aporte_cesantias FROM nom_aporte_cesantias WHERE nom_aporte_cesantias = @p0", n)))
        Assert.Equal(8.33D, CDec(Valor("SELECT por_aporte_cesantias FROM nom_aporte_cesantias WHERE nom_aporte_cesantias = @p0", n)))
    End Sub
End Class
