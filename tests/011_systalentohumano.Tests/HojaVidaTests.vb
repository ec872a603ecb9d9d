''' <summary>TH-03 CV create and edit (photo, studies, languages, experience, references), TH-04 delete, TH-05/06 printing.</summary>
Public Class HojaVidaTests

    ''' <summary>A payroll person H n with a CV, born, documented and living in the test's own town n.</summary>
    Friend Shared Sub PersonaConHojaVida(n As Integer)
        ' The town is inserted first, because the person's ide_mun and all three CV places point
        ' to municipio n.
        Pueblo(n)
        ' nit_ter and num_identificacion are both 8 n, and nom_ter "HV n ANA" is the text Buscar
        ' searches for. The person is saved with cod_tipo T.
        Ejecutar("INSERT INTO tercero(cod_ter, nit_ter, num_identificacion, ide_tipo_identificacion, nom_ter, pri_nombre, pri_apellido, cod_tipo, est_tercero, " &
                 "sex_tercero, fec_nacimiento, dir_ter, ide_mun, dig_verificacion) VALUES(@p0, @p1, @p1, 13, @p2, 'ANA', @p3, 'T', '1', " &
                 "'F', '1990-03-15', @p4, @p5, '')", "H" & n, "8" & n, "HV" & n & " ANA", "HV" & n, "CALLE " & n, CStr(n))
        ' The new CV id is computed in the same INSERT…SELECT as the current maximum plus one, and
        ' COALESCE makes it 1 on an empty table. The nationality is 57, and the issue, birth and
        ' mail places are all town n.
        Ejecutar("INSERT INTO thu_hoja_vida_tercero(ide_hoja_vida_tercero, cod_ter, ide_pais_nacionalidad, ide_mun_expedida, ide_mun_nacimiento, " &
                 "ide_mun_correspondencia, administrativo, asistencial, grupo_sanguineo, num_libreta_militar, dim_libreta_militar, clase_libreta_militar, categoria) " &
                 "SELECT COALESCE(MAX(ide_hoja_vida_tercero), 0) + 1, @p0, 57, @p1, @p1, @p1, 'S', 'N', 'O+', '', '', '', '' FROM thu_hoja_vida_tercero", "H" & n, CStr(n))
    End Sub

    ''' <summary>
    ''' Each run gets its own department D n and a town with ide_mun n and cod_mun '001'. Because n
    ''' is unique per run, the town's name PUEBLO n is unique too.
    ''' </summary>
    Private Shared Sub Pueblo(n As Integer)
        Ejecutar("INSERT INTO departamento(cod_dep, nom_dep, ide_pais) VALUES(@p0, @p1, 57)", "D" & n, "DEPTO " & n)
        Ejecutar("INSERT INTO municipio(ide_mun, cod_mun, nom_mun, cod_dep) VALUES(@p0, '001', @p1, @p2)", CStr(n), "PUEBLO " & n, "D" & n)
    End Sub

    ''' <summary>
    ''' The department is chosen first, then the town within it.
    ''' </summary>
    Private Shared Sub Lugar(n As Integer, dep As ComboBox, mun As ComboBox)
        Elegir(dep, "D" & n) : Elegir(mun, CStr(n))
    End Sub

    ''' <summary>The seeded department and town, Valle del Cauca and Cali, as Colombia's lists offer them.</summary>
    Private Shared Sub Cali(dep As ComboBox, mun As ComboBox)
        Elegir(dep, "76") : Elegir(mun, "76001")
    End Sub

    ''' <summary>
    ''' The test edits an existing CV through the list's Modificar and then checks the name, photo,
    ''' language and reference in the database.
    ''' </summary>
    <Fact>
    Public Sub ModificarHojaVida_GuardaFotoIdiomaYReferencia()
        Sesion.Iniciar()
        Dim n = Unico()
        PersonaConHojaVida(n)
        Dim a = Ui.Run(Sub(r)
                           ' Buscar opens the list itself and asserts that exactly one person
                           ' matches.
                           Dim l = Buscar(n)
                           ' The handler returns False for any window that is not the registration
                           ' dialog. For the registration dialog, it posts its edits with
                           ' BeginInvoke so they run once the shown dialog is processing messages.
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
                                                            ' The reference tab is selected before its fields
                                                            ' are filled and its row is assigned.
                                                            f.tbc.SelectedTab = f.tbpReferenciasPersonalFamiliar
                                                            f.cboTipoReferencia.SelectedIndex = 0 : f.txtNombresApellidosReferencia.Text = "REF " & n
                                                            Elegir(f.cboPaisReferencia, "57") : Lugar(n, f.cboDepartamentoReferencia, f.cboCiudadReferencia)
                                                            f.txtTelefonoReferencia.Text = "3001234567" : f.txtCargoReferencia.Text = "JEFE"
                                                            f.txtCorreoElectronicoReferencia.Text = "ref@correo.example"
                                                            ' The reference row must be assigned to the grid
                                                            ' before Aceptar saves it.
                                                            f.btnAsignarFilaReferencia.PerformClick()
                                                            f.btnAceptar.PerformClick()
                                                        End Sub)
                                          Return True
                                      End Function
                           l.tsmModificar.PerformClick()
                       End Sub, DialogResult.Yes)
        Assert.Contains("Información almacenada con éxito", a.Messages)
        ' The expected name ends in a space after ANABEL. Only the first name changed; the surname
        ' HV n stays first.
        Assert.Equal("HV" & n & " ANABEL ", Valor("SELECT nom_ter FROM tercero WHERE cod_ter=@p0", "H" & n))
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM thu_hoja_vida_tercero WHERE cod_ter=@p0 AND imagen_tercero IS NOT NULL", "H" & n))
        Assert.Equal("INGLES", Valor("SELECT nom_idioma FROM view_tercero_idioma WHERE cod_ter=@p0", "H" & n))
        ' Reference type index 0 reads back as LAB. The new-CV test picks index 1 and expects FAM.
        Assert.Equal("LAB REF " & n & " PUEBLO " & n, Valor("SELECT CONCAT(tipo_referencia, ' ', nombre_referencia, ' ', nom_mun_referencia) FROM view_tercero_referencias WHERE cod_ter=@p0", "H" & n))
    End Sub

    ''' <summary>Searches the person H n by name in the CV list as the menu opens it.</summary>
    Private Shared Function Buscar(n As Integer) As frmPersonal
        ' The list is opened through the tsmPersonal menu item of the main form, which is shown
        ' first.
        Ui.Item(Ui.Show(Of mdiMenu)(Frm.mdiMenu), "tsmPersonal").PerformClick()
        Dim l = Frm.frmPersonal
        ' The search is by name "HV n ANA" with the first state entry selected.
        l.rbtPersonal.Checked = True : l.txtNombre.Text = "HV" & n & " ANA" : l.cboEstado.SelectedIndex = 0
        ' The click handler is called directly, not through PerformClick.
        l.btnBuscar_Click(l.btnBuscar, EventArgs.Empty)
        Assert.Equal(1, l.dgvPersonal.RowCount)
        Return l
    End Function

    <Fact>
    Public Sub EliminarHojaVidaYTercero_BorraPersonaYSusDatos()
        Sesion.Iniciar()
        Dim n = Unico()
        PersonaConHojaVida(n)
        ' A language row is added so the delete also has to remove rows that depend on the person.
        Ejecutar("INSERT INTO thu_idioma_tercero(ide_idioma_tercero, ide_idioma, cod_ter, habla) VALUES(@p0, 2, @p1, 'B')", n, "H" & n)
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
                   ' After the delete, the search grid is left empty.
                   Assert.Equal(0, l.dgvPersonal.RowCount)
               End Sub, DialogResult.Yes)
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM tercero WHERE cod_ter=@p0", "H" & n))
        Assert.Equal("0", Valor("SELECT (SELECT COUNT(*) FROM thu_hoja_vida_tercero WHERE cod_ter=@p0) + " &
                                "(SELECT COUNT(*) FROM thu_idioma_tercero WHERE cod_ter=@p0)", "H" & n))
    End Sub

    ''' <summary>TH-06 the six list reports of the search, then TH-05 the CV with its language subreport, and with its photo; a CV-only
    ''' delete in between must leave the list report on the search (not on the DELETE statements).</summary>
    <Fact>
    Public Sub Imprimir_ListaYHojaDeVidaConSubreportes()
        Sesion.Iniciar()
        Dim n = Unico()
        PersonaConHojaVida(n)
        Ejecutar("INSERT INTO thu_idioma_tercero(ide_idioma_tercero, ide_idioma, cod_ter, habla) VALUES(@p0, 2, @p1, 'B')", n, "H" & n)
        ' All the values start at -1 or empty, so a report that never opened fails its assertion.
        Dim listas As New List(Of String), idioma = "", personas = -1, conFoto = -1
        Ui.Run(Sub(r)
                   Dim l = Buscar(n)
                   r.OnForm = Function(d)
                                  If TypeOf d Is frmReporteNet Then
                                      ' Each viewer is identified by its report's file name. The
                                      ' CV reports record row counts, and the CV report also
                                      ' records the first language of its Idioma subreport.
                                      Dim rep = DirectCast(d, frmReporteNet).g_Reporte
                                      If rep.FileName.EndsWith("\terceronomina.rpt") Then
                                          personas = rep.Rows.Count
                                          idioma = CStr(rep.Subreports("Idioma").Rows(0)("nom_idioma"))
                                      ElseIf rep.FileName.EndsWith("\terceronominaimagen.rpt") Then
                                          conFoto = rep.Rows.Count
                                      Else
                                          listas.Add(rep.DataDefinition.FormulaFields("encabezado").Text & " " & rep.Rows.Count)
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
                   ' The last item named tsbImprimir on the main toolbar is taken, and its
                   ' drop-down holds all the print items.
                   Dim imprimir = DirectCast(Frm.mdiMenu.tsBarra.Items.Find("tsbImprimir", False).Last(), ToolStripSplitButton).DropDownItems
                   imprimir("tsmTerceroNomina").PerformClick()
                   ' The CV report and the CV-with-photo report print before the delete.
                   imprimir("tsmTerceroNominaImagen").PerformClick()
                   l.tsmEliminar.PerformClick()                                     ' CV only
                   For Each lista In {"", "FechaNacimiento", "TiempoLaboral", "Nacionalidad", "PaisNacimiento", "GrupoSanguineo"}
                       ' Each item name is the base name plus the suffix and a trailing space. The
                       ' empty suffix gives "tsmListaTerceroNomina ".
                       imprimir("tsmListaTerceroNomina" & lista & " ").PerformClick()
                   Next
               End Sub, DialogResult.Yes)
        Assert.Equal(1, personas)
        Assert.Equal(1, conFoto)
        Assert.Equal("INGLES", idioma)
        ' After the CV-only delete, each of the six list reports still lists the one person from
        ' the search.
        Assert.Equal({"'LISTADO DE HOJAS DE VIDA' 1", "'LISTADO HOJAS DE VIDA POR FECHA NACIMIENTO' 1", "'LISTADO HOJAS DE VIDA TIEMPO LABORAL' 1",
                      "'LISTADO HOJAS DE VIDA NACIONALIDAD' 1", "'LISTADO HOJAS DE VIDA PAÍS NACIMIENTO' 1", "'LISTADO HOJAS DE VIDA GRUPO SANGUÍNEO' 1"}, listas)
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM tercero WHERE cod_ter=@p0", "H" & n))
    End Sub

    ''' <summary>TH-05 then TH-06: after the CV of one person of a two-person search is printed, the list report lists the search.</summary>
    <Fact>
    Public Sub ImprimirHojaDeVidaYLuegoLaLista_ListaLaBusqueda()
        Sesion.Iniciar()
        Dim n = Unico(), lista = -1
        PersonaConHojaVida(n)
        ' The second person's name "HV n ANA B" also contains the search text, so the same search
        ' finds two people. Only the first has a CV.
        Ejecutar("INSERT INTO tercero(cod_ter, nit_ter, num_identificacion, ide_tipo_identificacion, nom_ter, cod_tipo, est_tercero, dig_verificacion) " &
                 "VALUES(@p0, @p1, @p1, 13, @p2, 'T', '1', '')", "H" & n & "B", "8" & n & "0", "HV" & n & " ANA B")
        Ui.Run(Sub(r)
                   Ui.Item(Ui.Show(Of mdiMenu)(Frm.mdiMenu), "tsmPersonal").PerformClick()
                   Dim l = Frm.frmPersonal
                   l.rbtPersonal.Checked = True : l.txtNombre.Text = "HV" & n & " ANA" : l.cboEstado.SelectedIndex = 0
                   l.btnBuscar_Click(l.btnBuscar, EventArgs.Empty)
                   ' Both people must be in the search before printing.
                   Assert.Equal(2, l.dgvPersonal.RowCount)
                   r.OnForm = Function(d)
                                  Dim rep = TryCast(d, frmReporteNet)?.g_Reporte
                                  ' Only the list report's row count is kept, and every viewer
                                  ' gets False back.
                                  If rep IsNot Nothing AndAlso rep.FileName.EndsWith("\terceronominalista.rpt") Then lista = rep.Rows.Count
                                  Return False
                              End Function
                   Dim imprimir = DirectCast(Frm.mdiMenu.tsBarra.Items.Find("tsbImprimir", False).Last(), ToolStripSplitButton).DropDownItems
                   ' The CV prints first, so the list report that follows must still cover the
                   ' whole two-person search.
                   imprimir("tsmTerceroNomina").PerformClick()
                   imprimir("tsmListaTerceroNomina ").PerformClick()
               End Sub, DialogResult.Yes)
        ' A count of 2 means the list covered the search, not just the person whose CV was
        ' printed.
        Assert.Equal(2, lista)
    End Sub

    ''' <summary>TH-03 Nuevo: a new person's CV with a photo chosen from a file, a study, a language, a specialty, a
    ''' profession, other knowledge, a past job and a reference, then a second person's in the same dialog without the
    ''' first's knowledge, specialty and profession; both in the seeded department and town.</summary>
    <Fact>
    Public Sub DosHojasDeVidaNuevas_CadaPersonaConLoSuyo()
        Sesion.Iniciar()
        Dim n = Unico()
        ' Position K n, cost centre C n and profession n are named CONTADOR n, CENTRO n and
        ' CONTADURIA n. The selector dialogs pick them by those names.
        Ejecutar("INSERT INTO cargo(cod_cargo, nom_cargo) VALUES(@p0, @p1)", "K" & n, "CONTADOR " & n)
        Ejecutar("INSERT INTO centro_costo(cod_centro_costo, nom_centro_costo) VALUES(@p0, @p1)", "C" & n, "CENTRO " & n)
        Ejecutar("INSERT INTO profesion_oficio(ide_profesion, cod_profesion, nom_profesion) VALUES(@p0, @p1, @p2)", n, "P" & n, "CONTADURIA " & n)
        Dim foto = IO.Path.Combine(IO.Path.GetTempPath(), "foto" & n & ".png")
        ' The Using block disposes the bitmap once it is saved, before the file dialog is asked to
        ' open the file.
        Using b As New Bitmap(6, 8)
            b.Save(foto, Imaging.ImageFormat.Png)
        End Using
        Dim a = Ui.Run(Sub(r)
                           Ui.Item(Ui.Show(Of mdiMenu)(Frm.mdiMenu), "tsmPersonal").PerformClick()
                           r.OnForm = Function(d)
                                          Dim dlg = TryCast(Ui.Member(d, "owner"), OpenFileDialog)   ' the file dialog's form
                                          If dlg IsNot Nothing Then
                                              d.BeginInvoke(Sub()
                                                                ' The handler types the photo path into the dialog's
                                                                ' file name box and clicks its open button.
                                                                DirectCast(Ui.Member(dlg, "fileNameComboBox"), ComboBox).Text = foto
                                                                DirectCast(Ui.Member(dlg, "openSaveButton"), Button).PerformClick()
                                                            End Sub)
                                              Return True
                                          End If
                                          Dim es = TryCast(d, frmespecialidadRegistro)          ' the "..." of the specialty tab
                                          If es IsNot Nothing Then
                                              d.BeginInvoke(Sub()
                                                                es.txtCodigo.Text = "E" & n : es.txtNombre.Text = "ESPECIALIDAD " & n
                                                                es.btnAceptar.PerformClick()
                                                            End Sub)
                                              Return True
                                          End If
                                          If TypeOf d Is frmCargoSeleccionar OrElse TypeOf d Is frmCentroCostoSeleccionar OrElse TypeOf d Is frmProfesionSeleccionar Then
                                              ' The name prefix is chosen by dialog type: CONTADOR
                                              ' for positions, CONTADURIA for professions, and
                                              ' CENTRO for cost centres. Each prefix is followed
                                              ' by n.
                                              d.BeginInvoke(Sub() Seleccionar(d, If(TypeOf d Is frmCargoSeleccionar, "CONTADOR ", If(TypeOf d Is frmProfesionSeleccionar, "CONTADURIA ", "CENTRO ")) & n))
                                              Return True
                                          End If
                                          Dim f = TryCast(d, frmPersonalRegistro)
                                          If f Is Nothing Then Return False
                                          d.BeginInvoke(Sub()
                                                            f.cboEstado.SelectedIndex = 0 : Elegir(f.cboTipoIdentificacion, "13")
                                                            f.txtIdentificacion.Text = "7" & n
                                                            Cali(f.cboDepartamentoExpedida, f.cboCiudadExpedida)
                                                            f.txtPrimerNombre.Text = "LUIS" : f.txtPrimerApellido.Text = "NUEVO" & n
                                                            f.mskFechaNacimiento.Text = "15/03/1990"
                                                            Cali(f.cboDepartamentoNacimiento, f.cboCiudadNacimiento)
                                                            Cali(f.cboDepartamentoCorrespondenciaResidencia, f.cboCiudadCorrespondenciaResidencia)
                                                            f.txtDireccionCorrespondecia.Text = "CALLE " & n
                                                            f.chkTipoLaborDesempeñarAdministrativo.Checked = True
                                                            ' This button opens the file dialog that the first
                                                            ' branch of the handler answers.
                                                            f.btnBuscarImagen.PerformClick()
                                                            f.tbc.SelectedTab = f.tbpInformacionAcademica
                                                            ' Rows.Add returns the new row's index, and that
                                                            ' index is used to fill the row.
                                                            With f.dgvEducacionSuperior.Rows(f.dgvEducacionSuperior.Rows.Add())
                                                                .Cells("modalidad_academica").Value = "UN" : .Cells("semestre_aprobo").Value = "10"
                                                                .Cells("intensidad_horas").Value = "4000" : .Cells("titulo_obtenido").Value = "CONTADOR PUBLICO"
                                                                .Cells("mes_termina").Value = 6 : .Cells("anno_termina").Value = "2012"
                                                                .Cells("instituto").Value = "UNIVERSIDAD " & n
                                                            End With
                                                            With f.dgvIdioma.Rows(f.dgvIdioma.Rows.Add())
                                                                .Cells("nom_idioma").Value = 2 : .Cells("intensidad_horas_idioma").Value = "120"
                                                                .Cells("habla").Value = "B" : .Cells("lee").Value = "B" : .Cells("escribe").Value = "R"
                                                                .Cells("instituto_idioma").Value = "CENTRO " & n
                                                            End With
                                                            With f.dgvConocimientosAdicionales.Rows(f.dgvConocimientosAdicionales.Rows.Add())
                                                                .Cells("conocimiento_adicional").Value = "HOJAS DE CALCULO" : .Cells("habilidad").Value = "MB"
                                                            End With
                                                            f.tbc.SelectedTab = f.tbpProfesionEspecializada
                                                            ' On the specialty tab, the specialty dialog handled
                                                            ' above creates E n, and the assign buttons add the
                                                            ' specialty and the profession.
                                                            f.btnCrearCargos.PerformClick() : f.btnAsignarEspecialidad.PerformClick()
                                                            ' The button nested inside txtCodigoProfesion opens
                                                            ' the profession selector.
                                                            Ui.Ctl(Of Button)(f.txtCodigoProfesion, "Button").PerformClick() : f.btnAsignarProfesion.PerformClick()
                                                            f.tbc.SelectedTab = f.tbpExperienciaLaboral
                                                            f.txtEmpresaEntidad.Text = "EMPRESA " & n : f.cboCausaRetiro.SelectedIndex = 1
                                                            Cali(f.cboDepartamentoExperienciaLaboral, f.cboCiudadExperienciaLaboral)
                                                            f.mskFechaIngresoEntidad.Text = "01/02/2015" : f.mskFechaRetiroEntidad.Text = "31/12/2019"
                                                            ' Each code box gets focus before its inner button
                                                            ' is clicked, which opens the cost centre and then
                                                            ' the position selector.
                                                            Ui.Focus(f.txtCodigoCentroCostoExperienciaLaboral) : Ui.Ctl(Of Button)(f.txtCodigoCentroCostoExperienciaLaboral, "Button").PerformClick()
                                                            Ui.Focus(f.txtCodigoCargoContrato) : Ui.Ctl(Of Button)(f.txtCodigoCargoContrato, "Button").PerformClick()
                                                            Ui.Focus(f.txtDescripcionLaboresDesempeñadas)
                                                            f.cboTipoContrato.SelectedIndex = 1 : f.cboModalidadContrato.SelectedIndex = 0
                                                            f.txtDescripcionLaboresDesempeñadas.Text = "CONTABILIDAD"
                                                            f.btnAsignarFilaExperiencia.PerformClick()
                                                            f.tbc.SelectedTab = f.tbpReferenciasPersonalFamiliar
                                                            f.cboTipoReferencia.SelectedIndex = 1 : f.txtNombresApellidosReferencia.Text = "REF " & n
                                                            Cali(f.cboDepartamentoReferencia, f.cboCiudadReferencia)
                                                            f.txtCargoReferencia.Text = "HERMANA"
                                                            f.btnAsignarFilaReferencia.PerformClick()
                                                            ' The first Aceptar saves LUIS, and the same dialog
                                                            ' is then refilled for the second person without
                                                            ' knowledge, specialty or profession rows.
                                                            f.btnAceptar.PerformClick()
                                                            Elegir(f.cboTipoIdentificacion, "13") : f.txtIdentificacion.Text = "7" & n & "8"
                                                            Cali(f.cboDepartamentoExpedida, f.cboCiudadExpedida)
                                                            f.txtPrimerNombre.Text = "EVA" : f.txtPrimerApellido.Text = "SEGUNDA" & n
                                                            f.mskFechaNacimiento.Text = "20/07/1995"
                                                            Cali(f.cboDepartamentoNacimiento, f.cboCiudadNacimiento)
                                                            ' The residence country is chosen only for the
                                                            ' second person, before their department and town.
                                                            Elegir(f.cboPaisCorrespondenciaResidencia, "57")
                                                            Cali(f.cboDepartamentoCorrespondenciaResidencia, f.cboCiudadCorrespondenciaResidencia)
                                                            f.txtDireccionCorrespondecia.Text = "CARRERA " & n
                                                            f.btnAceptar.PerformClick()
                                                            ' Cancelar closes the dialog after the second save.
                                                            f.btnCancelar.PerformClick()
                                                        End Sub)
                                          Return True
                                      End Function
                           Dim l = Frm.frmPersonal
                           l.tsmNuevo.PerformClick()
                           Assert.Equal(1, l.dgvPersonal.RowCount)                                    ' searched again by the last identification
                           l.txtIdentificacion.Text = "7" & n : l.btnBuscar_Click(l.btnBuscar, EventArgs.Empty)
                           Assert.Equal(2, l.dgvPersonal.RowCount)                                    ' both, the first in row 0
                           ' Fila makes the first visible cell of row i current, so the detail
                           ' grids follow that person.
                           Dim Fila = Sub(i As Integer) l.dgvPersonal.CurrentCell = l.dgvPersonal.Rows(i).Cells.Cast(Of DataGridViewCell).First(Function(x) x.Visible)
                           Fila(1)                                                                    ' the second has none of the first's
                           ' The second person's specialty and profession grids are empty.
                           Assert.Equal({0, 0}, {l.dgvEspecialidad.RowCount, l.dgvProfesion.RowCount})
                           Fila(0)
                           Assert.NotNull(l.picPersona.Image)                                         ' the first, with the photo and details
                           ' The first person has one language, one specialty, one past job and
                           ' one reference.
                           Assert.Equal({1, 1, 1, 1}, {l.dgvIdioma.RowCount, l.dgvEspecialidad.RowCount, l.dgvExperienciaLaboral.RowCount, l.dgvReferencias.RowCount})
                       End Sub, DialogResult.Yes)
        Assert.Equal("Información almacenada con éxito", a.LastMessage)
        ' Only the save question and the success message appear, and the success message appears
        ' twice, once per saved person.
        Assert.All(a.Messages, Sub(m) Assert.Contains(m, {"Desea guardar los cambios realizados?", "Información almacenada con éxito"}))
        Assert.Equal(2, a.Messages.Where(Function(m) m = "Información almacenada con éxito").Count())
        Dim c = Valor("SELECT cod_ter FROM tercero WHERE num_identificacion=@p0", "7" & n)
        ' The double space in the expected value follows the empty part of the name. The new
        ' person is saved as type T in state 1.
        Assert.Equal("NUEVO" & n & " LUIS  T 1", Valor("SELECT CONCAT(nom_ter, ' ', cod_tipo, ' ', est_tercero) FROM tercero WHERE cod_ter=@p0", c))
        ' A stored image length other than 0 shows the photo file was read into the CV.
        Assert.NotEqual("0", Valor("SELECT COALESCE(LENGTH(imagen_tercero), 0) FROM thu_hoja_vida_tercero WHERE cod_ter=@p0", c))
        Assert.Equal("CONTADOR PUBLICO 6", Valor("SELECT CONCAT(titulo_obtenido, ' ', mes_termina) FROM thu_educacion_superior_tercero WHERE cod_ter=@p0", c))
        Assert.Equal("INGLES", Valor("SELECT nom_idioma FROM view_tercero_idioma WHERE cod_ter=@p0", c))
        Assert.Equal(CStr(n), Valor("SELECT ide_profesion FROM thu_profesion_tercero WHERE cod_ter=@p0", c))
        Assert.Equal("HOJAS DE CALCULO MB", Valor("SELECT CONCAT(conocimiento, ' ', habilidad) FROM thu_conocimiento_tercero WHERE cod_ter=@p0", c))
        Assert.Equal("EMPRESA " & n & " K" & n & " C" & n & " 2019-12-31", Valor("SELECT CONCAT(nom_empresa, ' ', cod_cargo, ' ', cod_centro_costo, ' ', DATE_FORMAT(fec_retiro, '%Y-%m-%d')) FROM thu_experiencia_laboral_tercero WHERE cod_ter=@p0", c))
        Assert.Equal("ESPECIALIDAD " & n, Valor("SELECT e.nom_especialidad FROM thu_especialidad_tercero t JOIN especialidad e ON e.ide_especialidad=t.ide_especialidad WHERE t.cod_ter=@p0", c))
        Assert.Equal("FAM REF " & n, Valor("SELECT CONCAT(tipo_referencia, ' ', nombre_referencia) FROM view_tercero_referencias WHERE cod_ter=@p0", c))
        Dim s = Valor("SELECT cod_ter FROM tercero WHERE num_identificacion=@p0", "7" & n & "8")
        ' The second person has a CV but no knowledge, specialty or profession rows, so nothing
        ' was carried over from the first.
        Assert.Equal("SEGUNDA" & n & " EVA  1 0 0 0", Valor("SELECT CONCAT(nom_ter, ' ', (SELECT COUNT(*) FROM thu_hoja_vida_tercero WHERE cod_ter=@p0), ' ', " &
                                                          "(SELECT COUNT(*) FROM thu_conocimiento_tercero WHERE cod_ter=@p0), ' ', " &
                                                          "(SELECT COUNT(*) FROM thu_especialidad_tercero WHERE cod_ter=@p0), ' ', " &
                                                          "(SELECT COUNT(*) FROM thu_profesion_tercero WHERE cod_ter=@p0)) FROM tercero WHERE cod_ter=@p0", s))
    End Sub
End Class
