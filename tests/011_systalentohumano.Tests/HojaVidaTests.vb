''' <summary>TH-03 CV edit (photo, languages, references), TH-04 delete, TH-05/06 printing.</summary>
Public Class HojaVidaTests

    ''' <summary>A payroll person H n with a CV, born, documented and living in the test's own town n.</summary>
    Friend Shared Sub PersonaConHojaVida(n As Integer)
        Ejecutar("INSERT INTO departamento(cod_dep, nom_dep, ide_pais) VALUES('D" & n & "', 'DEPTO " & n & "', 57)")
        Ejecutar("INSERT INTO municipio(ide_mun, cod_mun, nom_mun, cod_dep) VALUES('" & n & "', '001', 'PUEBLO " & n & "', 'D" & n & "')")
        Ejecutar("INSERT INTO tercero(cod_ter, nit_ter, num_identificacion, ide_tipo_identificacion, nom_ter, pri_nombre, pri_apellido, cod_tipo, est_tercero, " &
                 "sex_tercero, fec_nacimiento, dir_ter, ide_mun, dig_verificacion) VALUES('H" & n & "', '8" & n & "', '8" & n & "', 13, 'HV" & n & " ANA', 'ANA', 'HV" & n & "', 'T', '1', " &
                 "'F', '1990-03-15', 'CALLE " & n & "', '" & n & "', '')")
        Ejecutar("INSERT INTO thu_hoja_vida_tercero(ide_hoja_vida_tercero, cod_ter, ide_pais_nacionalidad, ide_mun_expedida, ide_mun_nacimiento, " &
                 "ide_mun_correspondencia, administrativo, asistencial, grupo_sanguineo, num_libreta_militar, dim_libreta_militar, clase_libreta_militar, categoria) " &
                 "VALUES(" & n & ", 'H" & n & "', 57, " & n & ", " & n & ", " & n & ", 'S', 'N', 'O+', '', '', '', '')")
    End Sub

    Private Shared Sub Lugar(n As Integer, dep As ComboBox, mun As ComboBox)
        Elegir(dep, "D" & n) : Elegir(mun, CStr(n))
    End Sub

    <Fact>
    Public Sub ModificarHojaVida_GuardaFotoIdiomaYReferencia()
        Sesion.Iniciar()
        Dim n = Unico()
        PersonaConHojaVida(n)
        Dim a = Ui.Run(Sub(r)
                           Dim l = Buscar(n)
                           r.OnForm = Function(d)
                                          Dim f = TryCast(d, frmPersonalRegistro)
                                          If f Is Nothing Then Return False
                                          d.BeginInvoke(Sub()
                                                            f.txtPrimerNombre.Text = "ANABEL"
                                                            Dim i = f.dgvIdioma.Rows.Add()
                                                            With f.dgvIdioma.Rows(i)
                                                                .Cells("nom_idioma").Value = 2 : .Cells("intensidad_horas_idioma").Value = "120"
                                                                .Cells("habla").Value = "B" : .Cells("lee").Value = "B" : .Cells("escribe").Value = "R"
                                                                .Cells("instituto_idioma").Value = "CENTRO " & n
                                                            End With
                                                            f.picPersona.Image = New Bitmap(4, 4)
                                                            f.tbc.SelectedTab = f.tbpReferenciasPersonalFamiliar
                                                            f.cboTipoReferencia.SelectedIndex = 0 : f.txtNombresApellidosReferencia.Text = "REF " & n
                                                            Elegir(f.cboPaisReferencia, "57") : Lugar(n, f.cboDepartamentoReferencia, f.cboCiudadReferencia)
                                                            f.txtTelefonoReferencia.Text = "3001234567" : f.txtCargoReferencia.Text = "JEFE"
                                                            f.txtCorreoElectronicoReferencia.Text = "ref@correo.example"
                                                            f.btnAsignarFilaReferencia.PerformClick()
                                                            f.btnAceptar.PerformClick()
                                                        End Sub)
                                          Return True
                                      End Function
                           l.tsmModificar.PerformClick()
                       End Sub, DialogResult.Yes)
        Assert.Contains("Información almacenada con éxito", a.Messages)
        Assert.Equal("HV" & n & " ANABEL ", Valor("SELECT nom_ter FROM tercero WHERE cod_ter='H" & n & "'"))
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM thu_hoja_vida_tercero WHERE cod_ter='H" & n & "' AND imagen_tercero IS NOT NULL"))
        Assert.Equal("INGLES", Valor("SELECT nom_idioma FROM view_tercero_idioma WHERE cod_ter='H" & n & "'"))
        Assert.Equal("LAB REF " & n & " PUEBLO " & n, Valor("SELECT CONCAT(tipo_referencia, ' ', nombre_referencia, ' ', nom_mun_referencia) FROM view_tercero_referencias WHERE cod_ter='H" & n & "'"))
    End Sub

    ''' <summary>Searches the person H n by name in the CV list as the menu opens it.</summary>
    Private Shared Function Buscar(n As Integer) As frmPersonal
        Ui.Item(Ui.Show(Of mdiMenu)(Frm.mdiMenu), "tsmPersonal").PerformClick()
        Dim l = Frm.frmPersonal
        l.rbtPersonal.Checked = True : l.txtNombre.Text = "HV" & n & " ANA" : l.cboEstado.SelectedIndex = 0
        l.btnBuscar_Click(l.btnBuscar, EventArgs.Empty)
        Assert.Equal(1, l.dgvPersonal.RowCount)
        Return l
    End Function

    <Fact>
    Public Sub EliminarHojaVidaYTercero_BorraPersonaYSusDatos()
        Sesion.Iniciar()
        Dim n = Unico()
        PersonaConHojaVida(n)
        Ejecutar("INSERT INTO thu_idioma_tercero(ide_idioma_tercero, ide_idioma, cod_ter, habla) VALUES(" & n & ", 2, 'H" & n & "', 'B')")
        Ui.Run(Sub(r)
                   Dim l = Buscar(n)
                   r.OnForm = Function(d)
                                  Dim f = TryCast(d, frmElimiarTerceroHojavida)
                                  If f Is Nothing Then Return False
                                  d.BeginInvoke(Sub()
                                                    f.rbtTerceroHojaVida.Checked = True
                                                    f.btnAceptar.PerformClick()
                                                End Sub)
                                  Return True
                              End Function
                   l.tsmEliminar.PerformClick()
                   Assert.Equal(0, l.dgvPersonal.RowCount)
               End Sub, DialogResult.Yes)
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM tercero WHERE cod_ter='H" & n & "'"))
        Assert.Equal("0", Valor("SELECT (SELECT COUNT(*) FROM thu_hoja_vida_tercero WHERE cod_ter='H" & n & "') + " &
                                "(SELECT COUNT(*) FROM thu_idioma_tercero WHERE cod_ter='H" & n & "')"))
    End Sub

    ''' <summary>TH-06 list report of the search, then TH-05 the CV with its language subreport; a CV-only
    ''' delete in between must leave the list report on the search (not on the DELETE statements).</summary>
    <Fact>
    Public Sub Imprimir_ListaYHojaDeVidaConSubreportes()
        Sesion.Iniciar()
        Dim n = Unico()
        PersonaConHojaVida(n)
        Ejecutar("INSERT INTO thu_idioma_tercero(ide_idioma_tercero, ide_idioma, cod_ter, habla) VALUES(" & n & ", 2, 'H" & n & "', 'B')")
        Dim lista = -1, encabezado = "", idioma = "", personas = -1
        Ui.Run(Sub(r)
                   Dim l = Buscar(n)
                   r.OnForm = Function(d)
                                  If TypeOf d Is frmReporteNet Then
                                      Dim rep = DirectCast(d, frmReporteNet).g_Reporte
                                      If rep.FileName.EndsWith("terceronominaimagen.rpt") Then
                                          personas = rep.Rows.Count
                                          idioma = CStr(rep.Subreports("Idioma").Rows(0)("nom_idioma"))
                                      Else
                                          lista = rep.Rows.Count : encabezado = rep.DataDefinition.FormulaFields("encabezado").Text
                                      End If
                                      Return False                                 ' closed
                                  End If
                                  Dim f = TryCast(d, frmElimiarTerceroHojavida)
                                  If f Is Nothing Then Return False
                                  d.BeginInvoke(Sub()
                                                    f.rbtHojaVida.Checked = True
                                                    f.btnAceptar.PerformClick()
                                                End Sub)
                                  Return True
                              End Function
                   Dim imprimir = DirectCast(Frm.mdiMenu.tsBarra.Items.Find("tsbImprimir", False).Last(), ToolStripSplitButton).DropDownItems
                   imprimir("tsmTerceroNomina").PerformClick()
                   l.tsmEliminar.PerformClick()                                     ' CV only
                   imprimir("tsmListaTerceroNomina ").PerformClick()
               End Sub, DialogResult.Yes)
        Assert.Equal(1, personas)
        Assert.Equal("INGLES", idioma)
        Assert.Equal(1, lista)
        Assert.Equal("'LISTADO DE HOJAS DE VIDA'", encabezado)
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM tercero WHERE cod_ter='H" & n & "'"))
    End Sub
End Class
