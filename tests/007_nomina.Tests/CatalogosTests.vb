''' <summary>
''' NOM-04 … NOM-26: Configuración catalogues. Each list form is opened as its menu handler opens it; its toolbar's
''' Nuevo opens the registration dialog, which is filled and saved; the new row must be in the table.
''' </summary>
Public Class CatalogosTests
    <Theory>
    <InlineData("frmPeriodo", "nom_periodo_liquidacion_pago", "limpiar=ide_seccion=702;cboSeccion=SECCION NOMINA 007 B;mskFechaDesde=01/02/2026;mskFechaHasta=28/02/2026")>
    <InlineData("frmSeccion", "nom_nomina_seccion")>
    <InlineData("frmSalarioTercero", "nom_salario_tercero", "limpiar=cod_tercero='T702';txtIdentificacion=70002;cboSeccion=SECCION NOMINA 007;lista.cboSeccion=SECCION NOMINA 007")>
    <InlineData("frmAuxilio", "nom_auxilio")>
    <InlineData("frmBonificacion", "nom_bonificacion")>
    <InlineData("frmIncentivo", "nom_incentivo")>
    <InlineData("frmhorasextras", "nom_horasextras")>
    <InlineData("frmRetroactivoSueldo", "nom_retroactivo_sueldo")>
    <InlineData("frmDeduccion", "nom_deduccion")>
    <InlineData("frmDescuento", "nom_descuento")>
    <InlineData("frmAportePatronal", "nom_aporte_patronal")>
    <InlineData("frmAportePatronalSalud", "nom_aporte_patronal_salud", "limpiar=ide_seccion=701 AND ide_patronal_salud<>701;cboSeccion=SECCION NOMINA 007")>
    <InlineData("frmAportePatronalSalud", "nom_aporte_patronal_salud", "limpiar=ide_seccion=701 AND ide_patronal_salud<>701;cboSeccion=SECCION NOMINA 007;txtPorcentajeAporte=")>
    <InlineData("frmAportePatronalPension", "nom_aporte_patronal_pension", "limpiar=ide_seccion=701 AND ide_patronal_pension<>701;cboSeccion=SECCION NOMINA 007")>
    <InlineData("frmAportePatronalPension", "nom_aporte_patronal_pension", "limpiar=ide_seccion=701 AND ide_patronal_pension<>701;cboSeccion=SECCION NOMINA 007;txtPorcentajeAporte=")>
    <InlineData("frmAportePatronalRiegos", "nom_aporte_patronal_arp", "limpiar=ide_seccion=701 AND ide_patronal_arp<>701;cboSeccion=SECCION NOMINA 007")>
    <InlineData("frmAportePatronalRiegos", "nom_aporte_patronal_arp", "limpiar=ide_seccion=701 AND ide_patronal_arp<>701;cboSeccion=SECCION NOMINA 007;txtPorcentajeAporte=")>
    <InlineData("frmAporteParafiscal", "nom_aporte_parafiscal")>
    <InlineData("frmAporteCesantias", "nom_aporte_cesantias")>
    <InlineData("frmprimaservicios", "nom_aporte_primaservicios")>
    <InlineData("frmvacaciones", "nom_aporte_vacaciones")>
    <InlineData("frmEntidadAporteSalud", "nom_entidad_aporte_salud", "limpiar=cod_tercero=@p0")>
    <InlineData("frmEntidadAportePension", "nom_entidad_aporte_pension", "limpiar=cod_tercero=@p0")>
    <InlineData("frmEntidadAporteRiegos", "nom_entidad_aporte_arp", "limpiar=cod_tercero=@p0")>
    <InlineData("frmOperadorPlanillaIntegrada", "nom_operador_planilla", "limpiar=nom_operador LIKE 'EMPLEADO DE PRUEBA%' OR nom_operador LIKE 'PRUEBA%'")>
    Public Sub NuevoGuardaUnaFila(Lista As String, Tabla As String, Optional Valores As String = Nothing)
        ' All the work, including the before-and-after row count of Tabla, happens in the shared
        ' helper.
        Formularios.NuevoGuardaUnaFila(Lista, Tabla, Valores)
    End Sub

    ''' <summary>NOM-26: the yearly percentages are edited (the form has no insert); the edit reaches the row.</summary>
    <Fact>
    Public Sub PorcentajesModificar()
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           ' REPLACE restores row 701 with known rates for the working year on
                           ' each run, whatever an earlier run changed.
                           Sql("REPLACE INTO nom_porcentaje_descuentos (ide_porcentaje, año_porcentaje, por_salud_empleado, por_salud_empleador, " &
                                      "por_pension_empleado, por_pension_empleador, por_fondo_solidaridad, por_cesantias, por_cesantias_intereces, por_primaservicios) " &
                                      "VALUES (701, @p0, 4, 8.5, 4, 12, 1, 8.33, 12, 8.33)", Anno)
                           Dim f = AbrirLista("frmporcentaje")
                           ' the user picks this year's row in the list
                           Dim g = Ui.Ctl(Of DataGridView)(f, "dgvPeriodo")
                           ' Whichever grid row shows 701 becomes the current row, the one
                           ' Modificar acts on; if no row matches, nothing is selected.
                           For Each r As DataGridViewRow In g.Rows
                               If CStr(r.Cells("ide_periodo").Value) = "701" Then g.CurrentCell = r.Cells("año_porcentaje")
                           Next
                           ' The handler is registered before the toolbar click, because the
                           ' dialog opens modally inside Barra and the test cannot act until it
                           ' has loaded.
                           AlDialogo(ans, Sub(dlg)
                                              ' A comma is typed as the decimal mark; the
                                              ' assertion reads back 9.5.
                                              Ui.Ctl(Of TextBox)(dlg, "por_salud_empleador").Text = "9,5"
                                              ' the severance rate typed key by key, with its decimals
                                              Dim c = Ui.Ctl(Of TextBox)(dlg, "por_cesantias")
                                              ' Unlike setting Text, each character here is posted
                                              ' to WndProc as a WM_CHAR (&H102) message, so the
                                              ' box's keystroke handling sees "8", ",", "3" and
                                              ' "5" one by one.
                                              c.Text = ""
                                              For Each k In "8,35"
                                                  Ui.Invoke(c, "WndProc", Message.Create(c.Handle, &H102, New IntPtr(AscW(k)), IntPtr.Zero))
                                              Next
                                              ' If Aceptar leaves the dialog open, AlDialogo
                                              ' cancels it; the row then keeps 8.5 and 8.33, and
                                              ' the assertions fail with the messages shown.
                                              Clic(dlg, "btnAceptar")
                                          End Sub)
                           Barra("tsbModificar")
                       End Sub, DialogResult.Yes, 60)
        ' Messages from the run are attached so that a failure shows any refusal the form
        ' displayed.
        Assert.True(9.5D = CDec(Valor("SELECT por_salud_empleador FROM nom_porcentaje_descuentos WHERE ide_porcentaje = 701")), String.Join(" | ", a.Messages))
        Assert.True(8.35D = CDec(Valor("SELECT por_cesantias FROM nom_porcentaje_descuentos WHERE ide_porcentaje = 701")), String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>NOM-14: Modificar on the list of employer-contribution concepts renames the chosen one.</summary>
    <Fact>
    Public Sub AportePatronalModificar()
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           ' Row 709 is reset each run so that the rename starts from the same
                           ' name.
                           Sql("REPLACE INTO nom_aporte_patronal (ide_patronal, nom_patronal) VALUES (709, 'APORTE 007')")
                           Dim f = AbrirLista("frmAportePatronal")
                           Dim g = Ui.Ctl(Of DataGridView)(f, "dgvAportePatronal")
                           For Each r As DataGridViewRow In g.Rows
                               ' Selects row 709's name cell so that Modificar edits that concept.
                               If CStr(r.Cells("ide_patronal").Value) = "709" Then g.CurrentCell = r.Cells("nom_patronal")
                           Next
                           AlDialogo(ans, Sub(dlg)
                                              Ui.Ctl(Of Control)(dlg, "txtNombreAporte").Text = "APORTE 007 RENOMBRADO"
                                              Clic(dlg, "btnAceptar")
                                          End Sub)
                           Barra("tsbModificar")
                       End Sub, DialogResult.Yes, 60)
        ' The new name must be stored on row 709 itself, not on an added row.
        Assert.True("APORTE 007 RENOMBRADO" = CStr(Valor("SELECT nom_patronal FROM nom_aporte_patronal WHERE ide_patronal = 709")), String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>A deduction or retroactive concept named as one of the year's is refused; the dialog is not closed as saved.</summary>
    <Theory>
    <InlineData("frmDeduccion", "txtNombreDeduccion=DEDUCCION 007")>
    <InlineData("frmRetroactivoSueldo", "txtNombreRetroactivo=RETROACTIVO")>
    Public Sub NombreRepetidoNoCierraComoGuardado(lista As String, campos As String)
        ' Set inside the dialog action straight after Aceptar, before AlDialogo cancels a dialog
        ' left open.
        Dim r = DialogResult.None
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           ' Gives the year a deduction named "DEDUCCION 007". The retroactive
                           ' case instead collides with "RETROACTIVO", which Datos.Preparar seeds
                           ' as row 701.
                           Sql("REPLACE INTO nom_deduccion (ide_deduccion, nom_deduccion, año_deduccion) VALUES (709, 'DEDUCCION 007', @p0)", Anno)
                           AbrirLista(lista)
                           AlDialogo(ans, Sub(dlg)
                                              Llenar(dlg, Pares(campos))
                                              Clic(dlg, "btnAceptar")
                                              r = dlg.DialogResult
                                          End Sub)
                           Barra("tsbNuevo")
                       End Sub, DialogResult.Yes, 60)
        Assert.True(r <> DialogResult.OK, String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>Registro › Nuevo of the sections list opens the new-section dialog, as the toolbar's Nuevo does.</summary>
    <Fact>
    Public Sub SeccionMenuNuevoAbreElRegistro()
        Dim abierto As Form = Nothing
        Ui.Run(Sub(ans)
                   Sesion.Iniciar()
                   Dim f = DirectCast(AbrirLista("frmSeccion"), frmSeccion)
                   ' The action only records the dialog; as it stays open and modal, AlDialogo
                   ' then cancels it.
                   AlDialogo(ans, Sub(dlg) abierto = dlg)
                   f.tsmNuevo.PerformClick()
                   ' Gives the BeginInvoke posted by AlDialogo time to run before Ui.Run returns.
                   Ui.Pump(200)
               End Sub, DialogResult.OK, 60)
        Assert.IsType(Of frmSeccionRegistro)(abierto)
    End Sub
End Class
