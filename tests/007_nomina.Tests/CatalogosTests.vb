Imports System.Windows.Forms

''' <summary>
''' NOM-04 … NOM-26: Configuración catalogues. Each list form is opened as its menu handler opens it; its toolbar's
''' Nuevo opens the registration dialog, which is filled and saved; the new row must be in the table.
''' </summary>
Public Class CatalogosTests
    <Theory>
    <InlineData("frmPeriodo", "nom_periodo_liquidacion_pago", "limpiar=ide_seccion=702;cboSeccion=SECCION NOMINA 007 B;mskFechaDesde=01/02/2026;mskFechaHasta=28/02/2026")>
    <InlineData("frmSeccion", "nom_nomina_seccion")>
    <InlineData("frmSalarioTercero", "nom_salario_tercero", "limpiar=cod_tercero='T702';txtIdentificacion=70002;lista.cboSeccion=SECCION NOMINA 007")>
    <InlineData("frmAuxilio", "nom_auxilio")>
    <InlineData("frmBonificacion", "nom_bonificacion")>
    <InlineData("frmIncentivo", "nom_incentivo")>
    <InlineData("frmhorasextras", "nom_horasextras")>
    <InlineData("frmRetroactivoSueldo", "nom_retroactivo_sueldo")>
    <InlineData("frmDeduccion", "nom_deduccion")>
    <InlineData("frmDescuento", "nom_descuento")>
    <InlineData("frmAportePatronal", "nom_aporte_patronal")>
    <InlineData("frmAportePatronalSalud", "nom_aporte_patronal_salud", "limpiar=ide_seccion=701;cboSeccion=SECCION NOMINA 007")>
    <InlineData("frmAportePatronalPension", "nom_aporte_patronal_pension", "limpiar=ide_seccion=701;cboSeccion=SECCION NOMINA 007")>
    <InlineData("frmAportePatronalRiegos", "nom_aporte_patronal_arp", "limpiar=ide_seccion=701;cboSeccion=SECCION NOMINA 007")>
    <InlineData("frmAporteParafiscal", "nom_aporte_parafiscal")>
    <InlineData("frmAporteCesantias", "nom_aporte_cesantias")>
    <InlineData("frmprimaservicios", "nom_aporte_primaservicios")>
    <InlineData("frmvacaciones", "nom_aporte_vacaciones")>
    <InlineData("frmEntidadAporteSalud", "nom_entidad_aporte_salud")>
    <InlineData("frmEntidadAportePension", "nom_entidad_aporte_pension")>
    <InlineData("frmEntidadAporteRiegos", "nom_entidad_aporte_arp")>
    <InlineData("frmOperadorPlanillaIntegrada", "nom_operador_planilla")>
    Public Sub NuevoGuardaUnaFila(Lista As String, Tabla As String, Optional Valores As String = Nothing)
        Formularios.NuevoGuardaUnaFila(Lista, Tabla, Valores)
    End Sub

    ''' <summary>NOM-26: the yearly percentages are edited (the form has no insert); the edit reaches the row.</summary>
    <Fact>
    Public Sub PorcentajesModificar()
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Sesion.Sql("REPLACE INTO nom_porcentaje_descuentos (ide_periodo, ide_porcentaje, año_porcentaje, por_salud_empleado, por_salud_empleador, " &
                                      "por_pension_empleado, por_pension_empleador, por_fondo_solidaridad, por_cesantias, por_cesantias_intereces, por_primaservicios) " &
                                      "VALUES (701, 701, @p0, 4, 8.5, 4, 12, 1, 8.33, 12, 8.33)", Sesion.Anno)
                           AbrirLista("frmporcentaje")
                           AlDialogo(ans, Sub(dlg)
                                              Ui.Ctl(Of TextBox)(dlg, "por_salud_empleador").Text = "9,5"
                                              Clic(dlg, "btnAceptar")
                                          End Sub)
                           Barra("tsbModificar")
                       End Sub, DialogResult.Yes, 60)
        Assert.True(9.5D = CDec(Sesion.Valor("SELECT por_salud_empleador FROM nom_porcentaje_descuentos WHERE ide_porcentaje = 701")), String.Join(" | ", a.Messages))
    End Sub
End Class
