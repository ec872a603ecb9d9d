''' <summary>
''' The reports the list forms print (toolbar Imprimir) reach the report viewer with the rows the list found: the
''' salaries of the section (NOM-06, SALARIO_PERSONAL) and the changes of a period (NOM-27 … NOM-41, novedad_*).
''' </summary>
Public Class ReportesTests
    ''' <summary>
    ''' Each row gives a list form, the report file its Imprimir must load, and the novedad table to
    ''' seed. The horas extras, primas and vacaciones lists all expect novedad_bonificacion.rpt.
    ''' </summary>
    <Theory>
    <InlineData("frmSalarioTercero", "SALARIO_PERSONAL.rpt", "auxilio")>
    <InlineData("frmNovedadAuxilio", "novedad_auxilio.rpt", "auxilio")>
    <InlineData("frmNovedadBonificacion", "novedad_bonificacion.rpt", "bonificacion")>
    <InlineData("frmNovedadhorasextras", "novedad_bonificacion.rpt", "horasextras")>
    <InlineData("frmNovedadIncentivo", "novedad_incentivo.rpt", "incentivo")>
    <InlineData("frmNovedaRetroactivoSueldo", "novedad_retroactivo.rpt", "retroactivo")>
    <InlineData("frmNovedadDeduccion", "novedad_deduccion.rpt", "deduccion")>
    <InlineData("frmNovedadDescuento", "novedad_descuento.rpt", "descuento")>
    <InlineData("frmNovedadprimas", "novedad_bonificacion.rpt", "primas")>
    <InlineData("frmNovedadvacaciones", "novedad_bonificacion.rpt", "vacaciones")>
    Public Sub ImprimirLlevaLasFilasAlReporte(Lista As String, Reporte As String, Novedad As String)
        ' The starting values "" and -1 make both asserts fail when no viewer opens, and the
        ' failure message carries the messages seen.
        Dim archivo = "", filas = -1
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           ' With Novedad = "bonificacion" this writes row 901 of
                           ' nom_novedad_bonificacion for concept 701, period 702 and the
                           ' section's employee, worth 50000, so the search has a change to find.
                           Sql("REPLACE INTO nom_novedad_" & Novedad & " (ide_novedad_" & Novedad & ", ide_" & Novedad & ", ide_periodo, cod_tercero, val_novedad_" & Novedad & ") " &
                                      "VALUES (901, 701, 702, @p0, 50000)", Datos.Tercero)
                           Dim f = AbrirLista(Lista)
                           Barra("tsbBuscar")
                           Dim sec = Ui.Ctl(Of ComboBox)(f, "cboSeccion")
                           ' FindStringExact gives -1 when the section's text is not listed, and
                           ' that leaves nothing selected.
                           sec.SelectedIndex = sec.FindStringExact(Datos.Seccion)
                           ' Find also searches nested containers. A list with no cboPeriodo gives
                           ' length 0, and the search then runs by section alone.
                           Dim periodos = f.Controls.Find("cboPeriodo", True)
                           If periodos.Length > 0 Then
                               Dim p = DirectCast(periodos(0), ComboBox)
                               For i = 0 To p.Items.Count - 1
                                   ' Items are matched by their ItemData rather than their text.
                                   ' If several items carry "702", the last one stays selected.
                                   If CStr(Ui.Member(p.Items(i), "ItemData")) = "702" Then p.SelectedIndex = i
                               Next
                           End If
                           Clic(f, "btnBuscar")
                           ' The handler is set after the search and before Imprimir, so it
                           ' catches the viewer that Imprimir opens. It clears itself first so no
                           ' later form runs it again.
                           ans.OnForm = Function(r)
                                            ans.OnForm = Nothing
                                            ' BeginInvoke queues the reads and the Close on the
                                            ' viewer's message loop, so they run once the viewer
                                            ' is up rather than inside the call that hands it
                                            ' over.
                                            r.BeginInvoke(Sub()
                                                              Dim rep = Ui.Member(r, "g_Reporte")
                                                              archivo = CStr(Ui.Member(rep, "FileName"))
                                                              ' The DataTable's row count is the number of rows
                                                              ' the list passed. Any other DataSource type makes
                                                              ' the cast throw.
                                                              filas = DirectCast(Ui.Member(rep, "DataSource"), DataTable).Rows.Count
                                                              r.Close()
                                                          End Sub)
                                            Return True
                                        End Function
                           Barra("tsbImprimir")
                       End Sub, DialogResult.OK, 60)
        ' EndsWith checks only the file name, so the report folder the viewer uses does not
        ' matter.
        Assert.True(archivo.EndsWith(Reporte), "report: " & archivo & " | " & String.Join(" | ", a.Messages))
        ' The count stays -1 when the viewer never opened and is 0 when the list passed an empty
        ' table.
        Assert.True(filas > 0, "no rows in the report: " & String.Join(" | ", a.Messages))
    End Sub

    ''' <summary>Closing the report viewer (Ventana › Cerrar) closes and disposes its two report documents.</summary>
    <Fact>
    Public Sub CerrarElVisorLiberaSusInformes()
        Dim liberados = 0
        Ui.Run(Sub()
                   Dim r = Formularios.Forma("frmReporteNet")
                   For Each c In {"g_Reporte", "g_Reporte1"}
                       ' Each of g_Reporte and g_Reporte1 gets a Disposed handler, so the count
                       ' reaches 2 only if both documents are disposed.
                       AddHandler DirectCast(Ui.Member(r, c), ComponentModel.Component).Disposed, Sub() liberados += 1
                   Next
                   Ui.Show(r)
                   ' The menu handler is called directly with the viewer as sender, as the Ventana
                   ' › Cerrar click would call it.
                   Ui.Invoke(r, "tsmCerrar_Click", r, EventArgs.Empty)
               End Sub)
        Assert.Equal(2, liberados)
    End Sub
End Class
