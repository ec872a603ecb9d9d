Imports System.Windows.Forms

''' <summary>
''' NOM-04 … NOM-25: Configuración catalogues. Each list form is opened as its menu handler opens it; its toolbar's
''' Nuevo opens the registration dialog, which is filled and saved; the new row must be in the table.
''' </summary>
Public Class CatalogosTests
    <Theory>
    <InlineData("frmPeriodo", "nom_periodo_liquidacion_pago", "cboSeccion=OPERATIVOS;mskFechaDesde=01/02/2026;mskFechaHasta=28/02/2026")>
    <InlineData("frmSeccion", "nom_nomina_seccion")>
    <InlineData("frmSalarioTercero", "nom_salario_tercero")>
    <InlineData("frmAuxilio", "nom_auxilio")>
    <InlineData("frmBonificacion", "nom_bonificacion")>
    <InlineData("frmIncentivo", "nom_incentivo")>
    <InlineData("frmhorasextras", "nom_horasextras")>
    <InlineData("frmRetroactivoSueldo", "nom_retroactivo_sueldo")>
    <InlineData("frmDeduccion", "nom_deduccion")>
    <InlineData("frmDescuento", "nom_descuento")>
    <InlineData("frmAportePatronal", "nom_aporte_patronal")>
    <InlineData("frmAportePatronalSalud", "nom_aporte_patronal_salud")>
    <InlineData("frmAportePatronalPension", "nom_aporte_patronal_pension")>
    <InlineData("frmAportePatronalRiegos", "nom_aporte_patronal_arp")>
    <InlineData("frmAporteParafiscal", "nom_aporte_parafiscal")>
    <InlineData("frmAporteCesantias", "nom_aporte_cesantias")>
    <InlineData("frmprimaservicios", "nom_aporte_primaservicios")>
    <InlineData("frmvacaciones", "nom_aporte_vacaciones")>
    <InlineData("frmEntidadAporteSalud", "nom_entidad_aporte_salud")>
    <InlineData("frmEntidadAportePension", "nom_entidad_aporte_pension")>
    <InlineData("frmEntidadAporteRiegos", "nom_entidad_aporte_arp")>
    <InlineData("frmOperadorPlanillaIntegrada", "nom_operador_planilla")>
    Public Sub NuevoGuardaUnaFila(Lista As String, Tabla As String, Optional Valores As String = Nothing)
        Dim antes As Integer
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           antes = Datos.Filas(Tabla)
                           AbrirLista(Lista)
                           AlDialogo(ans, Sub(dlg)
                                              Llenar(dlg, Pares(Valores))
                                              Clic(dlg, "btnAceptar")
                                          End Sub)
                           Barra("tsbNuevo")
                       End Sub, DialogResult.Yes, 60)
        Assert.True(Datos.Filas(Tabla) = antes + 1, Lista & ": " & String.Join(" | ", a.Messages))
    End Sub
End Class
