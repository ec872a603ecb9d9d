''' <summary>
''' NOM-28, 31, 33, 35, 37, 39: the copy dialogs (opened modal from the Novedades menu) copy the changes of a closed period
''' of the section into its open period.
''' </summary>
Public Class CopiarTests
    ''' <summary>
    ''' Each row gives the form, the suffix of the nom_novedad_ table and the suffix of its concept
    ''' key column.
    ''' </summary>
    <Theory>
    <InlineData("frmCopiarNovedadAuxilio", "auxilio", "auxilio")>
    <InlineData("frmCopiarNovedadBonificacion", "bonificacion", "bonificacion")>
    <InlineData("frmCopiarNovedadIncentivo", "incentivo", "incentivo")>
    <InlineData("frmCopiarNovedadRetroactivoSueldo", "retroactivo", "retroactivo")>
    <InlineData("frmCopiarNovedadDeduccion", "deduccion", "deduccion")>
    <InlineData("frmCopiarNovedadDescuento", "descuento", "descuento")>
    Public Sub CopiaAlPeriodoAbierto(Forma As String, Novedad As String, Concepto As String)
        Dim t = "nom_novedad_" & Novedad
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           ' Both periods are emptied so that the count below sees only what the
                           ' copy made.
                           Sql("DELETE FROM " & t & " WHERE ide_periodo IN (701, 702)")
                           ' One change (id 900, value 50000) for the employee in closed period
                           ' 701, on concept 701 seeded by Datos.Preparar.
                           Sql("INSERT INTO " & t & " (ide_novedad_" & Novedad & ", ide_" & Concepto & ", ide_periodo, cod_tercero, val_novedad_" & Novedad & ") " &
                                      "VALUES (900, 701, 701, @p0, 50000)", Datos.Tercero)
                           AlDialogo(ans, Sub(dlg)
                                              Llenar(dlg, Pares("cboSeccion=" & Datos.Seccion))
                                              Clic(dlg, "btnAceptar")
                                          End Sub)
                           ' The default instance is shown modally, as from the Novedades menu;
                           ' AlDialogo picks the section and accepts.
                           Formularios.Forma(Forma).ShowDialog()
                       End Sub, DialogResult.Yes, 60)
        ' Exactly one row in open period 702: the copy of the single change, not doubled.
        Assert.True(1 = CInt(Valor("SELECT COUNT(*) FROM " & t & " WHERE ide_periodo = 702 AND cod_tercero = @p0", Datos.Tercero)),
                    Forma & ": " & String.Join(" | ", a.Messages))
    End Sub
End Class
