' Loads one person's stored detail records into the registration form's grids and resets its
' data-entry controls. Each Cargar routine takes a tercero code and calls SqlS.f_blnEncontrado to
' check that the code has rows. It then reads them through SqlS.f_dtDataTable on the shared
' g_strConexion and rebuilds one grid row by row. The Buscar routines turn a typed code into an
' upper-cased name on a target control. The Limpia routines reset the work-experience and
' reference entry fields and move focus back to the first field.
#Region "Imports"

Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms.DataGridView
Imports FirebirdSql.Data.FirebirdClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
#End Region


Partial Public Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

#Region "Arreglos"

    ''' <summary>
    ''' Rebuilds dgvIdioma from the language rows of one tercero, joined with the idioma catalog.
    ''' The cell named nom_idioma receives the ide_idioma value, not the name.
    ''' </summary>
    Private Sub CargarIdioma(ByVal strCodTercero As String)
        Dim dtbDatos As DataTable = Nothing

        ' Each quote in the code is doubled before it is placed inside the quoted SQL literal, so
        ' a'b becomes a''b. The grid is only rebuilt when this check returns True.
        If SqlS.f_blnEncontrado("thu_idioma_tercero", "cod_ter='" & Replace(strCodTercero, "'", "''") & "'", "ide_idioma_tercero", g_strConexion) Then
            dtbDatos = SqlS.f_dtDataTable("SELECT thu_idioma_tercero.ide_idioma_tercero, thu_idioma_tercero.ide_idioma, thu_idioma_tercero.habla, thu_idioma_tercero.lee, thu_idioma_tercero.escribe, idioma.cod_idioma, idioma.nom_idioma, thu_idioma_tercero.intensidad_horas, thu_idioma_tercero.graduado, thu_idioma_tercero.instituto " &
                                          "FROM idioma INNER JOIN thu_idioma_tercero ON idioma.ide_idioma = thu_idioma_tercero.ide_idioma " &
                                          "WHERE cod_ter='" & Replace(strCodTercero, "'", "''") & "' ", g_strConexion)
            If dtbDatos.Rows.Count > 0 Then
                With dgvIdioma
                    ' The add-row must be off while filling. The grid rejects RowCount = 0 while
                    ' it allows new rows, and with the add-row present the new row would not be
                    ' the last index used below.
                    .AllowUserToAddRows = False
                    .RowCount = 0
                    For intRow As Integer = 0 To dtbDatos.Rows.Count - 1
                        .Rows.Add()
                        ' Rows(.RowCount - 1) is the row just added by Rows.Add, because the
                        ' add-row is turned off at this point.
                        With .Rows(.RowCount - 1)
                            .Cells("nom_idioma").Value = dtbDatos.Rows(intRow).Item("ide_idioma")
                            .Cells("intensidad_horas_idioma").Value = dtbDatos.Rows(intRow).Item("intensidad_horas")
                            ' Only an exact upper-case "S" gives True. Here "s" or Nothing gives
                            ' False, because this column is not upper-cased as esactual is below.
                            .Cells("graduado_idioma").Value = IIf(dtbDatos.Rows(intRow).Item("graduado").ToString = "S", True, False)
                            .Cells("habla").Value = dtbDatos.Rows(intRow).Item("habla")
                            .Cells("lee").Value = dtbDatos.Rows(intRow).Item("lee")
                            .Cells("escribe").Value = dtbDatos.Rows(intRow).Item("escribe")
                            .Cells("instituto_idioma").Value = dtbDatos.Rows(intRow).Item("instituto")
                        End With
                    Next intRow
                    ' The add-row is turned back on only after all stored rows are in place, so
                    ' the user can append new languages under them.
                    .AllowUserToAddRows = True
                End With
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds dgvConocimientosAdicionales from thu_conocimiento_tercero. All columns are read,
    ''' but only conocimiento and habilidad are copied into the grid.
    ''' </summary>
    Private Sub CargarConocimientoAdicional(ByVal strCodTercero As String)
        Dim dtbDatos As DataTable = Nothing

        If SqlS.f_blnEncontrado("thu_conocimiento_tercero", "cod_ter='" & Replace(strCodTercero, "'", "''") & "'", "ide_conocimiento_tercero", g_strConexion) Then
            dtbDatos = SqlS.f_dtDataTable("SELECT * " &
                                           "FROM thu_conocimiento_tercero " &
                                           "WHERE cod_ter='" & Replace(strCodTercero, "'", "''") & "' ", g_strConexion)
            If dtbDatos.Rows.Count > 0 Then
                With dgvConocimientosAdicionales
                    .AllowUserToAddRows = False
                    .RowCount = 0
                    For intRow As Integer = 0 To dtbDatos.Rows.Count - 1
                        .Rows.Add()
                        With .Rows(.RowCount - 1)
                            .Cells("conocimiento_adicional").Value = dtbDatos.Rows(intRow).Item("conocimiento")
                            .Cells("habilidad").Value = dtbDatos.Rows(intRow).Item("habilidad")
                        End With
                    Next intRow
                    .AllowUserToAddRows = True
                End With
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds dgvExperienciaLaboral from view_tercero_experiencia_laboral. It derives months and
    ''' years worked for each job, then updates the current-job checkbox and the experience totals.
    ''' </summary>
    Private Sub CargarExperienciaLaboral(ByVal strCodTercero As String)
        Dim dtbDatos As DataTable = Nothing
        Dim intRow As Integer = 0

        If SqlS.f_blnEncontrado("thu_experiencia_laboral_tercero", "cod_ter='" & Replace(strCodTercero, "'", "''") & "'", "ide_experiencia_laboral", g_strConexion) Then
            ' Ordering by fec_ingreso lists jobs from the earliest start date to the latest.
            dtbDatos = SqlS.f_dtDataTable("SELECT * FROM view_tercero_experiencia_laboral WHERE cod_ter='" & Replace(strCodTercero, "'", "''") & "' ORDER BY fec_ingreso", g_strConexion)
            If dtbDatos.Rows.Count > 0 Then
                With dgvExperienciaLaboral
                    .RowCount = 0
                    For intRow = 0 To dtbDatos.Rows.Count - 1
                        .Rows.Add()
                        With .Rows(.RowCount - 1)
                            .Cells("nom_empresa").Value = dtbDatos.Rows(intRow).Item("nom_empresa")
                            .Cells("tipo_empresa").Value = dtbDatos.Rows(intRow).Item("tipo_empresa")
                            .Cells("horario").Value = dtbDatos.Rows(intRow).Item("horario")
                            .Cells("causa_retiro").Value = dtbDatos.Rows(intRow).Item("causa_retiro")
                            .Cells("fec_ingreso").Value = pg.f_strFormatoFecha(dtbDatos.Rows(intRow).Item("fec_ingreso"), "yyyyMMdd")
                            .Cells("fec_retiro").Value = pg.f_strFormatoFecha(dtbDatos.Rows(intRow).Item("fec_retiro"), "yyyyMMdd")
                            ' The value is upper-cased first, so both "s" and "S" mark the row as
                            ' the current job.
                            .Cells("esactual").Value = IIf(dtbDatos.Rows(intRow).Item("esactual").ToString.ToUpper = "S", True, False)

                            ' When the retiro date is not an empty string after pg.f_strNulo, the
                            ' span runs from fec_ingreso to fec_retiro. Otherwise an empty end
                            ' date is passed. Both calls give the "dd/MM/yyyy" format and differ
                            ' only in the Meses or Años result kind.
                            If pg.f_strNulo(dtbDatos.Rows(intRow).Item("fec_retiro")) <> "" Then
                                .Cells("meses").Value = Procedimientos_Rey.f_dtmDiferenciaFechas(dtbDatos.Rows(intRow).Item("fec_ingreso"), dtbDatos.Rows(intRow).Item("fec_retiro"), Procedimientos_Rey.ResultadoDiferenciaFecha.Meses, False, "dd/MM/yyyy", True)
                                .Cells("años").Value = Procedimientos_Rey.f_dtmDiferenciaFechas(dtbDatos.Rows(intRow).Item("fec_ingreso"), dtbDatos.Rows(intRow).Item("fec_retiro"), Procedimientos_Rey.ResultadoDiferenciaFecha.Años, False, "dd/MM/yyyy", True)
                            Else
                                .Cells("meses").Value = Procedimientos_Rey.f_dtmDiferenciaFechas(dtbDatos.Rows(intRow).Item("fec_ingreso"), "", Procedimientos_Rey.ResultadoDiferenciaFecha.Meses, False, "dd/MM/yyyy", True)
                                .Cells("años").Value = Procedimientos_Rey.f_dtmDiferenciaFechas(dtbDatos.Rows(intRow).Item("fec_ingreso"), "", Procedimientos_Rey.ResultadoDiferenciaFecha.Años, False, "dd/MM/yyyy", True)
                            End If

                            .Cells("ide_pais").Value = dtbDatos.Rows(intRow).Item("ide_pais")
                            .Cells("nom_pais").Value = dtbDatos.Rows(intRow).Item("nom_pais")
                            .Cells("cod_dep").Value = dtbDatos.Rows(intRow).Item("cod_dep")
                            .Cells("nom_dep").Value = dtbDatos.Rows(intRow).Item("nom_dep")
                            .Cells("ide_mun").Value = dtbDatos.Rows(intRow).Item("ide_mun")
                            .Cells("nom_mun").Value = dtbDatos.Rows(intRow).Item("nom_mun")
                            .Cells("email_empresa").Value = pg.f_strNulo(dtbDatos.Rows(intRow).Item("email_empresa"))
                            .Cells("pag_web").Value = pg.f_strNulo(dtbDatos.Rows(intRow).Item("pag_web"))
                            .Cells("tel_empresa").Value = pg.f_strNulo(dtbDatos.Rows(intRow).Item("tel_empresa"))
                            .Cells("dir_empresa").Value = dtbDatos.Rows(intRow).Item("dir_empresa")
                            .Cells("cod_cargo").Value = dtbDatos.Rows(intRow).Item("cod_cargo")
                            .Cells("nom_cargo").Value = dtbDatos.Rows(intRow).Item("nom_cargo")
                            .Cells("tipo_contrato").Value = dtbDatos.Rows(intRow).Item("tipo_contrato")
                            .Cells("modalidad_contrato").Value = dtbDatos.Rows(intRow).Item("modalidad_contrato")
                            .Cells("cod_centro_costo").Value = dtbDatos.Rows(intRow).Item("cod_centro_costo")
                            .Cells("nom_centro_costo").Value = dtbDatos.Rows(intRow).Item("nom_centro_costo")
                            .Cells("descripcion_labor").Value = pg.f_strNulo(dtbDatos.Rows(intRow).Item("descripcion_labor"))
                        End With
                    Next intRow
                End With

                ' These run only after every row has been added and only when rows were loaded.
                ' The checkbox is enabled only when EncontrarEsActual returns False.
                chkEmpleoActual.Enabled = Not EncontrarEsActual()
                TotalEmpleoExperiencia()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dgvReferencias from view_tercero_referencias, sorted by tipo_referencia so
    ''' references of the same type sit together.
    ''' </summary>
    Private Sub CargarReferencias(ByVal strCodTercero As String)
        Dim dtbDatos As DataTable = Nothing
        Dim intRow As Integer = 0

        If SqlS.f_blnEncontrado("thu_referencias_tercero", "cod_ter='" & Replace(strCodTercero, "'", "''") & "'", "ide_referencia_tercero", g_strConexion) Then
            dtbDatos = SqlS.f_dtDataTable("SELECT * FROM view_tercero_referencias WHERE cod_ter='" & Replace(strCodTercero, "'", "''") & "' ORDER BY tipo_referencia", g_strConexion)
            If dtbDatos.Rows.Count > 0 Then
                With dgvReferencias
                    .RowCount = 0
                    For intRow = 0 To dtbDatos.Rows.Count - 1
                        .Rows.Add()
                        With .Rows(.RowCount - 1)
                            .Cells("nombre_referencia").Value = dtbDatos.Rows(intRow).Item("nombre_referencia")
                            .Cells("tipo_referencia").Value = dtbDatos.Rows(intRow).Item("tipo_referencia")
                            .Cells("ide_pais_referencia").Value = dtbDatos.Rows(intRow).Item("ide_pais_referencia")
                            .Cells("nom_pais_referencia").Value = dtbDatos.Rows(intRow).Item("nom_pais_referencia")
                            .Cells("cod_dep_referencia").Value = dtbDatos.Rows(intRow).Item("cod_dep_referencia")
                            .Cells("nom_dep_referencia").Value = dtbDatos.Rows(intRow).Item("nom_dep_referencia")
                            .Cells("ide_mun_referencia").Value = dtbDatos.Rows(intRow).Item("ide_mun_referencia")
                            .Cells("nom_mun_referencia").Value = dtbDatos.Rows(intRow).Item("nom_mun_referencia")
                            .Cells("email_referencia").Value = dtbDatos.Rows(intRow).Item("email_referencia")
                            .Cells("tel_referencia").Value = dtbDatos.Rows(intRow).Item("tel_referencia")
                            .Cells("car_referencia").Value = dtbDatos.Rows(intRow).Item("car_referencia")
                        End With
                    Next intRow
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dgvProfesion from the person's profession links, joined with profesion_oficio and
    ''' sorted by name. The ide_profesion cell keeps the catalog key next to the visible code and
    ''' name.
    ''' </summary>
    Private Sub CargarProfesion(ByVal strCodTercero As String)
        Dim dtbDatos As DataTable = Nothing
        Dim intRow As Integer = 0

        If SqlS.f_blnEncontrado("thu_profesion_tercero", "cod_ter='" & Replace(strCodTercero, "'", "''") & "'", "ide_profesion_tercero", g_strConexion) Then
            dtbDatos = SqlS.f_dtDataTable("SELECT thu_profesion_tercero.ide_profesion, profesion_oficio.cod_profesion, profesion_oficio.nom_profesion " &
                                          "FROM thu_profesion_tercero INNER JOIN profesion_oficio ON thu_profesion_tercero.ide_profesion = profesion_oficio.ide_profesion " &
                                          "WHERE thu_profesion_tercero.cod_ter='" & Replace(strCodTercero, "'", "''") & "' " &
                                          "ORDER BY nom_profesion", g_strConexion)
            If dtbDatos.Rows.Count > 0 Then
                With dgvProfesion
                    .RowCount = 0
                    For intRow = 0 To dtbDatos.Rows.Count - 1
                        .Rows.Add()
                        With .Rows(.RowCount - 1)
                            .Cells("ide_profesion").Value = dtbDatos.Rows(intRow).Item("ide_profesion")
                            .Cells("cod_profesion").Value = dtbDatos.Rows(intRow).Item("cod_profesion")
                            .Cells("nom_profesion").Value = dtbDatos.Rows(intRow).Item("nom_profesion")
                        End With
                    Next intRow
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dgvEspecialidad in the same way, from thu_especialidad_tercero joined with
    ''' especialidad, sorted by nom_especialidad.
    ''' </summary>
    Private Sub CargarEspecialidad(ByVal strCodTercero As String)
        Dim dtbDatos As DataTable = Nothing
        Dim intRow As Integer = 0

        If SqlS.f_blnEncontrado("thu_especialidad_tercero", "cod_ter='" & Replace(strCodTercero, "'", "''") & "'", "ide_especialidad_tercero", g_strConexion) Then
            dtbDatos = SqlS.f_dtDataTable("SELECT thu_especialidad_tercero.ide_especialidad, especialidad.cod_especialidad, especialidad.nom_especialidad " &
                                          "FROM thu_especialidad_tercero INNER JOIN especialidad ON thu_especialidad_tercero.ide_especialidad = especialidad.ide_especialidad " &
                                          "WHERE thu_especialidad_tercero.cod_ter='" & Replace(strCodTercero, "'", "''") & "' " &
                                          "ORDER BY nom_especialidad", g_strConexion)
            If dtbDatos.Rows.Count > 0 Then
                With dgvEspecialidad
                    .RowCount = 0
                    For intRow = 0 To dtbDatos.Rows.Count - 1
                        .Rows.Add()
                        With .Rows(.RowCount - 1)
                            .Cells("ide_especialidad").Value = dtbDatos.Rows(intRow).Item("ide_especialidad")
                            .Cells("cod_especialidad").Value = dtbDatos.Rows(intRow).Item("cod_especialidad")
                            .Cells("nom_especialidad").Value = dtbDatos.Rows(intRow).Item("nom_especialidad")
                        End With
                    Next intRow
                End With
            End If
        End If
    End Sub
#End Region

#Region "Cargos"
    ''' <summary>
    ''' Resolves a job code against the cargo table. Resultado is late-bound, so any object with
    ''' Text and Tag members can be passed.
    ''' </summary>
    Private Sub BuscarCargo(ByVal Codigo As String, ByVal Resultado As Object)
        Dim dtbDatos As DataTable
        Try
            ' Text and Tag are cleared first, so an empty or unknown code leaves the target blank
            ' rather than showing the previous lookup.
            Resultado.Text = ""
            Resultado.Tag = ""
            ' An empty code returns before any query. A Nothing code throws on .Length, and the
            ' Catch then calls pg.f_blnError.
            If Codigo.Length = 0 Then Exit Sub
            dtbDatos = SqlS.f_dtDataTable("SELECT nom_cargo " &
                                          "FROM cargo WHERE cod_cargo= '" & Replace(Codigo, "'", "''") & "'", g_strConexion)
            If dtbDatos.Rows.Count > 0 Then
                ' Only the first matching row is used; extra matches are ignored. Tag stays ""
                ' here, as cargo keeps no key in it.
                Resultado.Text = dtbDatos.Rows(0).Item("nom_cargo").ToString.ToUpper
            End If
            dtbDatos = Nothing
        Catch ex As Exception
            pg.f_blnError("")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as BuscarCargo against centro_costo. Only the upper-cased name is set and Tag
    ''' remains "".
    ''' </summary>
    Private Sub BuscarCentroCosto(ByVal Codigo As String, ByVal Resultado As Object)
        Dim dtbDatos As DataTable
        Try
            Resultado.Text = ""
            Resultado.Tag = ""
            If Codigo.Length = 0 Then Exit Sub
            dtbDatos = SqlS.f_dtDataTable("SELECT nom_centro_costo " &
                                          "FROM centro_costo WHERE cod_centro_costo= '" & Replace(Codigo, "'", "''") & "'", g_strConexion)
            If dtbDatos.Rows.Count > 0 Then
                Resultado.Text = dtbDatos.Rows(0).Item("nom_centro_costo").ToString.ToUpper
            End If
            dtbDatos = Nothing
        Catch ex As Exception
            pg.f_blnError("")
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a profession code. Besides the upper-cased name, it stores ide_profesion in Tag, so
    ''' later code can take the key from the same control that shows the name.
    ''' </summary>
    Private Sub BuscarProfesion(ByVal Codigo As String, ByVal Resultado As Object)
        Dim dtbDatos As DataTable
        Try
            Resultado.Text = ""
            Resultado.Tag = ""
            If Codigo.Length = 0 Then Exit Sub
            dtbDatos = SqlS.f_dtDataTable("SELECT ide_profesion, nom_profesion " &
                                          "FROM profesion_oficio WHERE cod_profesion= '" & Replace(Codigo, "'", "''") & "'", g_strConexion)
            If dtbDatos.Rows.Count > 0 Then
                Resultado.Text = dtbDatos.Rows(0).Item("nom_profesion").ToString.ToUpper
                ' Tag is only set on a match. With no match it keeps the "" set above.
                Resultado.Tag = dtbDatos.Rows(0).Item("ide_profesion")
            End If
            dtbDatos = Nothing
        Catch ex As Exception
            pg.f_blnError("")
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as BuscarProfesion against especialidad. It leaves ide_especialidad in Tag on a
    ''' match and "" otherwise.
    ''' </summary>
    Private Sub BuscarEspecialidad(ByVal Codigo As String, ByVal Resultado As Object)
        Dim dtbDatos As DataTable
        Try
            Resultado.Text = ""
            Resultado.Tag = ""
            If Codigo.Length = 0 Then Exit Sub
            dtbDatos = SqlS.f_dtDataTable("SELECT ide_especialidad, nom_especialidad " &
                                          "FROM especialidad WHERE cod_especialidad= '" & Replace(Codigo, "'", "''") & "'", g_strConexion)
            If dtbDatos.Rows.Count > 0 Then
                Resultado.Text = dtbDatos.Rows(0).Item("nom_especialidad").ToString.ToUpper
                Resultado.Tag = dtbDatos.Rows(0).Item("ide_especialidad")
            End If
            dtbDatos = Nothing
        Catch ex As Exception
            pg.f_blnError("")
        End Try
    End Sub
#End Region

#Region "Limpiar"

    ''' <summary>
    ''' Returns every work-experience entry control to its empty state, so the next record starts
    ''' from blank fields and focus goes back to the company name.
    ''' </summary>
    Private Sub LimpiaExperienciaLaboral()
        ' Index 0 needs the combo to hold at least one item, or the assignment throws. Other
        ' combos use -1, which only clears the selection.
        cboTipoEmpresa.SelectedIndex = 0
        txtEmpresaEntidad.Text = ""
        cbostrHorario.SelectedIndex = 0
        cboCausaRetiro.SelectedIndex = -1
        cboPaisExperienciaLaboral.SelectedIndex = -1
        cboPaisExperienciaLaboral.Text = ""
        cboDepartamentoExperienciaLaboral.SelectedIndex = -1
        ' Department and city lists are emptied, not just deselected, so no entries remain from
        ' the earlier country selection.
        cboDepartamentoExperienciaLaboral.Items.Clear()
        cboDepartamentoExperienciaLaboral.Text = ""
        cboCiudadExperienciaLaboral.SelectedIndex = -1
        cboCiudadExperienciaLaboral.Items.Clear()
        cboCiudadExperienciaLaboral.Text = ""
        txtTelefonoEmpresa.Text = ""
        txtCorreoElectronicoEmpresa.Text = ""
        ' Writing the placeholder pattern to the masked date boxes shows an empty date in both
        ' fields.
        mskFechaIngresoEntidad.Text = "__/__/____"
        mskFechaRetiroEntidad.Text = "__/__/____"
        txtTiempoLaborando.Text = ""
        txtDireccionEmpresa.Text = ""
        txtPaginaWebEmpresa.Text = ""
        txtCodigoCargoContrato.Text = ""
        txtNombreCargoContrato.Text = ""
        txtNombreCargoContrato.Tag = ""
        cboTipoContrato.SelectedIndex = -1
        cboModalidadContrato.SelectedIndex = -1
        txtCodigoCentroCostoExperienciaLaboral.Text = ""
        txtNombreCentroCostoExperienciaLaboral.Text = ""
        txtNombreCentroCostoExperienciaLaboral.Tag = ""
        txtDescripcionLaboresDesempeñadas.Text = ""

        ' This runs after the country combo has been reset, so the reset above does not undo its
        ' effect. Focus is moved last, once every field is clear.
        pg.f_intEncontrarObjetoLista(cboPaisExperienciaLaboral, "colombia")
        txtEmpresaEntidad.Focus()
    End Sub

    ''' <summary>
    ''' Clears the reference entry controls in the same way, resetting the type to its first item
    ''' and the location combos to empty.
    ''' </summary>
    Private Sub LimpiaReferencia()
        cboTipoReferencia.SelectedIndex = 0
        txtNombresApellidosReferencia.Text = ""
        cboPaisReferencia.SelectedIndex = -1
        cboPaisReferencia.Text = ""
        cboDepartamentoReferencia.SelectedIndex = -1
        ' As in the experience reset, the dependent department and city lists are emptied, so no
        ' entries remain from the earlier country selection.
        cboDepartamentoReferencia.Items.Clear()
        cboDepartamentoReferencia.Text = ""
        cboCiudadReferencia.SelectedIndex = -1
        cboCiudadReferencia.Items.Clear()
        cboCiudadReferencia.Text = ""
        txtTelefonoReferencia.Text = ""
        txtCorreoElectronicoReferencia.Text = ""
        txtCargoReferencia.Text = ""

        ' Called only after the country, department and city combos have been cleared, and before
        ' focus moves to the names field.
        pg.f_intEncontrarObjetoLista(cboPaisReferencia, "colombia")
        txtNombresApellidosReferencia.Focus()
    End Sub
#End Region

End Class
