''' <summary>
''' NOM-27, 29, 30, 32, 34, 36, 38, 40, 41: a payroll change (novedad) is entered for the employee in the open period of
''' the section through the list form's Nuevo and its registration dialog.
''' </summary>
Public Class NovedadesTests
    <Theory>
    <InlineData("frmNovedadAuxilio", "nom_novedad_auxilio")>
    <InlineData("frmNovedadIncentivo", "nom_novedad_incentivo")>
    <InlineData("frmNovedadDeduccion", "nom_novedad_deduccion")>
    <InlineData("frmNovedadDescuento", "nom_novedad_descuento")>
    <InlineData("frmNovedadprimas", "nom_novedad_primas")>
    <InlineData("frmNovedadvacaciones", "nom_novedad_vacaciones")>
    Public Sub NuevaNovedad(Lista As String, Tabla As String)
        Formularios.NuevoGuardaUnaFila(Lista, Tabla, "limpiar=cod_tercero=@p0;lista.cboSeccion=" & Datos.Seccion & ";cboSeccion=" & Datos.Seccion)
    End Sub

    ''' <summary>
    ''' Makes a concept through its Configuración screen (Lista's Nuevo), then enters a change of it for the employee
    ''' through the change list's Nuevo as a user fills the dialog: section, identification, concept, then Despues; returns
    ''' the amount saved for the employee in the open period.
    ''' </summary>
    Private Shared Function Registrar(Catalogo As String, Concepto As String, Campos As String, Lista As String, Novedad As String, Combo As String,
                                      Optional Despues As Action(Of Form) = Nothing) As Decimal
        Dim nombre = Concepto.ToUpper & " " & Datos.Marca
        Formularios.NuevoGuardaUnaFila(Catalogo, If(Concepto = "retroactivo", "nom_retroactivo_sueldo", "nom_" & Concepto), Campos.Replace("{nombre}", nombre))
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           Sql("DELETE FROM nom_novedad_" & Novedad & " WHERE cod_tercero = @p0", Datos.Tercero)
                           AbrirLista(Lista)
                           AlDialogo(ans, Sub(dlg)
                                              Dim sec = Ui.Ctl(Of ComboBox)(dlg, "cboSeccion")
                                              sec.SelectedIndex = sec.FindStringExact(Datos.Seccion)
                                              Ui.Escribir(dlg, "txtIdentificacion", Datos.Identificacion)
                                              Dim c = Ui.Ctl(Of ComboBox)(dlg, Combo)
                                              c.SelectedIndex = c.FindStringExact(nombre)
                                              If Despues IsNot Nothing Then Despues(dlg)
                                              Clic(dlg, "btnAceptar")
                                          End Sub)
                           Barra("tsbNuevo")
                       End Sub, DialogResult.Yes, 60)
        Dim valor = Empresa.Valor("SELECT val_novedad_" & Novedad & " FROM nom_novedad_" & Novedad & " WHERE cod_tercero = @p0 AND ide_periodo = 702", Datos.Tercero)
        Assert.True(valor IsNot Nothing, Lista & ": no row; " & String.Join(" | ", a.Messages))
        Return CDec(valor)
    End Function

    ''' <summary>NOM-37: a retroactive pay of a fixed value, its concept made through its Configuración screen (which gives no NIIF accounts).</summary>
    <Fact>
    Public Sub RetroactivoDeUnConceptoDeLaConfiguracion()
        Assert.Equal(50000D, Registrar("frmRetroactivoSueldo", "retroactivo", "txtNombreRetroactivo={nombre};cboDepende=VALOR;txtValorRetroactivo=50000;txtPorcentajeRetroactivo=0",
                                       "frmNovedaRetroactivoSueldo", "retroactivo", "cboRetroactivo"))
    End Sub

    ''' <summary>
    ''' NOM-29, NOM-30, NOM-32: overtime, bonuses and incentives valued at 125 % of the hour (the employee's hour is 8,333): the hours typed
    ''' after the concept is picked give 1.25 × 8,333 × 4 = 41,665.
    ''' </summary>
    <Theory>
    <InlineData("frmhorasextras", "horasextras", "frmNovedadhorasextras", "Bonificacion")>
    <InlineData("frmBonificacion", "bonificacion", "frmNovedadBonificacion", "Bonificacion")>
    <InlineData("frmIncentivo", "incentivo", "frmNovedadIncentivo", "Incentivo")>
    Public Sub PorcentajeDelValorHora(Catalogo As String, Concepto As String, Lista As String, Campo As String)
        Assert.Equal(41665D, Registrar(Catalogo, Concepto, "txtNombre" & Campo & "={nombre};cboDepende=VALOR HORA;txtValor" & Campo & "=0;txtPorcentaje" & Campo & "=125",
                                       Lista, Concepto, "cbo" & Campo, Sub(dlg) Ui.Escribir(dlg, "txtCantidad", "4")))
    End Sub

    ''' <summary>
    ''' NOM-41: a fixed amount typed before the discount is switched to a percentage of the salary is not what is saved;
    ''' 10 % of the salary of 2,000,000 (30 of 30 days) is.
    ''' </summary>
    <Fact>
    Public Sub DescuentoPorcentajeTrasValor()
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           Sql("DELETE FROM nom_novedad_descuento WHERE cod_tercero = @p0", Datos.Tercero)
                           AbrirLista("frmNovedadDescuento")
                           AlDialogo(ans, Sub(dlg)
                                              Dim sec = Ui.Ctl(Of ComboBox)(dlg, "cboSeccion")
                                              sec.SelectedIndex = sec.FindStringExact(Datos.Seccion)
                                              Ui.Escribir(dlg, "txtIdentificacion", Datos.Identificacion)
                                              Dim c = Ui.Ctl(Of ComboBox)(dlg, "cboDescuento")
                                              c.SelectedIndex = c.FindStringExact("DESCUENTO")
                                              Dim dep = Ui.Ctl(Of ComboBox)(dlg, "cboDepende")
                                              dep.SelectedIndex = dep.FindStringExact("VALOR")
                                              Ui.Escribir(dlg, "txtValorDescuento", "30000")
                                              dep.SelectedIndex = dep.FindStringExact("SALARIO")
                                              Ui.Escribir(dlg, "txtPorcentajeDescuento", "10")
                                              Clic(dlg, "btnAceptar")
                                          End Sub)
                           Barra("tsbNuevo")
                       End Sub, DialogResult.Yes, 60)
        Dim valor = Empresa.Valor("SELECT val_novedad_descuento FROM nom_novedad_descuento WHERE cod_tercero = @p0 AND ide_periodo = 702", Datos.Tercero)
        Assert.True(valor IsNot Nothing AndAlso Not IsDBNull(valor) AndAlso CDec(valor) = 200000D, "saved: " & (valor & "") & "; " & String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>
    ''' Opens the incentive change Ide of the open period through the list's Modificar, picks the concept Incentivo (a name)
    ''' when one is given, types Cantidad and saves.
    ''' </summary>
    Private Shared Sub EditarIncentivo(ans As DialogAnswerer, Ide As Integer, Incentivo As String, Cantidad As String)
        Dim f = AbrirLista("frmNovedadIncentivo")
        Barra("tsbBuscar")
        Dim sec = Ui.Ctl(Of ComboBox)(f, "cboSeccion")
        sec.SelectedIndex = sec.FindStringExact(Datos.Seccion)
        Dim p = Ui.Ctl(Of ComboBox)(f, "cboPeriodo")
        For i = 0 To p.Items.Count - 1
            If CStr(Ui.Member(p.Items(i), "ItemData")) = "702" Then p.SelectedIndex = i
        Next
        Clic(f, "btnBuscar")
        Dim g = Ui.Ctl(Of DataGridView)(f, "dgvNovedadIncentivo")
        For Each r As DataGridViewRow In g.Rows
            If CStr(r.Cells("ide_novedad_incentivo").Value) = CStr(Ide) Then g.CurrentCell = r.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        Next
        AlDialogo(ans, Sub(dlg)
                           If Incentivo IsNot Nothing Then
                               Dim c = Ui.Ctl(Of ComboBox)(dlg, "cboIncentivo")
                               c.SelectedIndex = c.FindStringExact(Incentivo)
                           End If
                           Ui.Escribir(dlg, "txtCantidad", Cantidad)
                           Clic(dlg, "btnAceptar")
                       End Sub)
        Barra("tsbModificar")
    End Sub

    Private Shared Function Cantidad(Ide As Integer) As Decimal
        Return CDec(Valor("SELECT can_incentivo FROM nom_novedad_incentivo WHERE ide_novedad_incentivo = @p0", Ide))
    End Function

    ''' <summary>NOM-32: an incentive change edited in its quantity alone (same concept, period and person) is saved.</summary>
    <Fact>
    Public Sub IncentivoEditadoEnSuCantidad()
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           Sql("DELETE FROM nom_novedad_incentivo WHERE cod_tercero = @p0", Datos.Tercero)
                           Sql("INSERT INTO nom_novedad_incentivo (ide_novedad_incentivo, ide_incentivo, ide_periodo, cod_tercero, can_incentivo, val_novedad_incentivo) VALUES (7031, 701, 702, @p0, 1, 50000)", Datos.Tercero)
                           EditarIncentivo(ans, 7031, Nothing, "3")
                       End Sub, DialogResult.Yes, 60)
        Assert.True(Cantidad(7031) = 3D, "quantity " & Cantidad(7031) & " | " & String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>NOM-32: an edit refused because the person already has the chosen incentive in the period leaves no transaction open: the next edit is saved.</summary>
    <Fact>
    Public Sub IncentivoRepetidoRechazadoYLuegoOtraEdicion()
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           Sql("REPLACE INTO nom_incentivo (ide_incentivo, nom_incentivo, año_incentivo, val_incentivo, por_incentivo, sal_desde, sal_hasta, cod_depende) " &
                               "VALUES (7702, 'CONCEPTO INCENTIVO B', @p0, 50000, 0, 0, 90000000, 1)", Anno)
                           Sql("UPDATE nom_incentivo SET " & Datos.Asignar() & " WHERE ide_incentivo = 7702", Datos.Valores())
                           Sql("DELETE FROM nom_novedad_incentivo WHERE cod_tercero = @p0", Datos.Tercero)
                           Sql("INSERT INTO nom_novedad_incentivo (ide_novedad_incentivo, ide_incentivo, ide_periodo, cod_tercero, can_incentivo, val_novedad_incentivo) " &
                               "VALUES (7031, 701, 702, @p0, 1, 50000), (7032, 7702, 702, @p0, 1, 50000)", Datos.Tercero)
                           EditarIncentivo(ans, 7032, "CONCEPTO INCENTIVO", "2")
                           EditarIncentivo(ans, 7032, Nothing, "4")
                       End Sub, DialogResult.Yes, 90)
        Dim msg = String.Join(" | ", a.Messages)
        Assert.Contains("El incentivo ya se asiganó a la persona seleccionada.", msg)
        Assert.True(Cantidad(7032) = 4D, "quantity " & Cantidad(7032) & " | " & msg)
    End Sub
End Class
