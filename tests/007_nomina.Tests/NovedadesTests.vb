''' <summary>
''' NOM-27, 29, 30, 32, 34, 36, 38, 40, 41: a payroll change (novedad) is entered for the employee in the open period of
''' the section through the list form's Nuevo and its registration dialog.
''' </summary>
Public Class NovedadesTests
    <Theory>
    <InlineData("frmNovedadAuxilio", "nom_novedad_auxilio")>
    <InlineData("frmNovedadhorasextras", "nom_novedad_horasextras")>
    <InlineData("frmNovedadBonificacion", "nom_novedad_bonificacion")>
    <InlineData("frmNovedadIncentivo", "nom_novedad_incentivo")>
    <InlineData("frmNovedaRetroactivoSueldo", "nom_novedad_retroactivo")>
    <InlineData("frmNovedadDeduccion", "nom_novedad_deduccion")>
    <InlineData("frmNovedadDescuento", "nom_novedad_descuento")>
    <InlineData("frmNovedadprimas", "nom_novedad_primas")>
    <InlineData("frmNovedadvacaciones", "nom_novedad_vacaciones")>
    Public Sub NuevaNovedad(Lista As String, Tabla As String)
        Formularios.NuevoGuardaUnaFila(Lista, Tabla, "limpiar=cod_tercero='" & Datos.Tercero & "';lista.cboSeccion=" & Datos.Seccion & ";cboSeccion=" & Datos.Seccion)
    End Sub
End Class
