' Searches personnel records and shows their details on the personnel form. Buscar_Personal builds
' one query over view_tercero_nomina from the chosen search mode, the name or identification text
' and the status combo, then copies each result row into the unbound dgvPersonal grid while
' advancing the progress bar. The Buscar_* routines that take a cod_ter each clear one detail grid
' and, for a non-empty code, bind a query result to it as data set table "c". TotalAdicional
' writes the row count of the detail grid on the selected tab. The search button runs the search
' and then applies toolbar permissions, closing the form when selection is not allowed.
Imports Zalravex.FachadaNegocios
Imports cm = sys_talento_humano.ConstantesComunes
Imports utl = sys_talento_humano.Utilidades

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Public Class frmPersonal
    Inherits System.Windows.Forms.Form


#Region "Procedimientos"
    ''' <summary>
    ''' Fills dgvPersonal from the search controls. The query text is kept in the form field
    ''' m_strSQL, so after the call it holds the last query run.
    ''' </summary>
    Sub Buscar_Personal()

        Dim dts As DataTable
        Dim intCount As Integer
        ' Ages and résumé times below are measured against the server's date, not the local clock,
        ' and the value is also stored in the shared global.
        Variables.g_dtmFechaServidor = SqlS.f_dtmFechaServidor(Variables.g_strConexion)
        Dim strHoy As String = pg.f_strFormatoFecha(Variables.g_dtmFechaServidor, "yyyyMMdd")
        Dim strOrden As String = ""


        ' Every search keeps only cod_tipo 'T' and leaves out the cod_ter '00000' row; the chosen
        ' filters are then appended with AND.
        m_strSQL = "SELECT * FROM view_tercero_nomina WHERE cod_tipo = 'T' AND cod_ter <> '00000'"

        If rbtPersonal.Checked = True Then
            ' The text is wrapped in % on both sides, so this is a substring match, and an empty
            ' box matches every name. Doubling single quotes keeps a quote typed in the box from
            ' ending the SQL literal.
            m_strSQL += " AND nom_ter LIKE '%" & txtNombre.Text.Replace("'", "''") & "%' "
            strOrden = "nom_ter"
        ElseIf rbtIdentificacion.Checked = True Then

            ' A hyphen in the text selects the nit_ter column, for example "800-1"; text without
            ' one, such as "800", is matched against num_identificacion.
            If txtIdentificacion.Text.IndexOf("-") <> -1 Then
                m_strSQL += " AND nit_ter LIKE '%" & txtIdentificacion.Text.Replace("'", "''") & "%' "
                strOrden = "nit_ter"
            Else
                m_strSQL += " AND num_identificacion LIKE '%" & txtIdentificacion.Text.Replace("'", "''") & "%' "
                strOrden = "num_identificacion"
            End If

        End If
        ' SelectedIndex 4 means no status filter. Any other index becomes the stored code, so
        ' index 0 gives est_tercero='1'. With no status chosen only '1' or '2' are kept.
        If cboEstado.SelectedIndex <> 4 Then
            m_strSQL += " AND est_tercero='" & cboEstado.SelectedIndex + 1 & "'"
            ' A status filter replaces the sort column set above, so a name search with status
            ' index 0 is ordered by est_tercero, not nom_ter.
            strOrden = "est_tercero"
        Else
            m_strSQL += " AND (est_tercero='1' OR est_tercero='2')"
        End If

        'Construir sql de la grilla y orden
        m_strSQL += " ORDER BY " & strOrden

        ' The person grid is unbound and filled by Rows.Add, so its rows are removed by setting
        ' RowCount to zero; the detail grids are bound and are emptied by dropping their data
        ' source.
        dgvPersonal.RowCount = 0
        dgvExperienciaLaboral.DataSource = Nothing
        dgvProfesion.DataSource = Nothing
        dgvEspecialidad.DataSource = Nothing
        dgvEducacionSuperior.DataSource = Nothing
        dgvConocimientoAdicional.DataSource = Nothing
        dgvIdioma.DataSource = Nothing
        dgvPersonal.DataSource = Nothing
        ' Lets the form repaint the emptied grids before the query runs.
        Application.DoEvents()

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Repaints the status text so "Realizando búsqueda..." shows while the query blocks the UI
        ' thread.
        Application.DoEvents()

        dts = SqlS.f_dtDataTable(m_strSQL, Variables.g_strConexion)


        ' With no matches the grids stay empty from the clearing above, and the routine ends
        ' before the progress bar maximum is set.
        If dts.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            pgb.Value = 0
            Exit Sub
        Else
            stbTotalRegistros.Text = "Total registros: " & dts.Rows.Count
        End If

        ' Maximum equals the row count while the loop sets values 0 to count - 1, so the bar never
        ' goes past its maximum.
        pgb.Maximum = dts.Rows.Count
        pgb.Value = 0

        For intCount = 0 To dts.Rows.Count - 1

            dgvPersonal.Rows.Add()

            ' The row just added is the last one, so RowCount - 1 addresses it.
            With dgvPersonal.Rows(dgvPersonal.RowCount - 1)

                .Cells("cod_ter").Value = dts.Rows(intCount).Item("cod_ter")
                .Cells("nom_tipo_identificacion").Value = pg.f_strNulo(dts.Rows(intCount).Item("nom_tipo_identificacion"))
                .Cells("nit_ter").Value = pg.f_strNulo(dts.Rows(intCount).Item("nit_ter"))
                .Cells("num_identificacion").Value = pg.f_strNulo(dts.Rows(intCount).Item("num_identificacion"))
                .Cells("dig_verificacion").Value = pg.f_strNulo(dts.Rows(intCount).Item("dig_verificacion"))
                .Cells("pri_apellido").Value = pg.f_strNulo(dts.Rows(intCount).Item("pri_apellido"))
                .Cells("seg_apellido").Value = pg.f_strNulo(dts.Rows(intCount).Item("seg_apellido"))
                .Cells("pri_nombre").Value = pg.f_strNulo(dts.Rows(intCount).Item("pri_nombre"))
                .Cells("otr_nombre").Value = pg.f_strNulo(dts.Rows(intCount).Item("otr_nombre"))
                .Cells("nom_pais_nacionalidad").Value = pg.f_strNulo(dts.Rows(intCount).Item("nom_pais_nacionalidad"))
                .Cells("dir_ter").Value = pg.f_strNulo(dts.Rows(intCount).Item("dir_ter"))
                .Cells("tel_ter").Value = pg.f_strNulo(dts.Rows(intCount).Item("tel_ter"))
                .Cells("email").Value = pg.f_strNulo(dts.Rows(intCount).Item("email"))
                ' Dates are shown as yyyyMMdd text, and the same text is passed on for the age
                ' calculation.
                .Cells("fec_nacimiento").Value = pg.f_strFormatoFecha(dts.Rows(intCount).Item("fec_nacimiento"), "yyyyMMdd")
                ' Age is the span from the birth date to today's server date (strHoy), both given
                ' as yyyyMMdd strings.
                .Cells("edad").Value = Procedimientos_Rey.f_dtmDiferenciaFechas(pg.f_strFormatoFecha(dts.Rows(intCount).Item("fec_nacimiento"), "yyyyMMdd"), strHoy, Procedimientos_Rey.ResultadoDiferenciaFecha.Todo, False, "dd/MM/yyyy", True)
                .Cells("nom_pais_nacimiento").Value = pg.f_strNulo(dts.Rows(intCount).Item("nom_pais_nacimiento"))
                .Cells("nom_mun_nacimiento").Value = pg.f_strNulo(dts.Rows(intCount).Item("nom_mun_nacimiento"))
                .Cells("sex_tercero").Value = pg.f_strNulo(dts.Rows(intCount).Item("sex_tercero"))
                .Cells("num_libreta_militar").Value = pg.f_strNulo(dts.Rows(intCount).Item("num_libreta_militar"))
                .Cells("clase_libreta_militar").Value = pg.f_strNulo(dts.Rows(intCount).Item("clase_libreta_militar"))
                .Cells("educacion_basica").Value = pg.f_strNulo(dts.Rows(intCount).Item("educacion_basica"))
                .Cells("titulo_educacion_basica").Value = pg.f_strNulo(dts.Rows(intCount).Item("titulo_educacion_basica"))
                .Cells("grupo_sanguineo").Value = pg.f_strNulo(dts.Rows(intCount).Item("grupo_sanguineo"))
                .Cells("num_rut").Value = pg.f_strNulo(dts.Rows(intCount).Item("num_rut"))
                .Cells("num_licencia_conduccion").Value = pg.f_strNulo(dts.Rows(intCount).Item("num_licencia_conduccion"))
                .Cells("categoria").Value = pg.f_strNulo(dts.Rows(intCount).Item("categoria"))
                .Cells("fec_registro_hv").Value = pg.f_strFormatoFecha(dts.Rows(intCount).Item("fec_registro_hv"), "yyyyMMdd")
                ' Time since the résumé was registered, worked out the same way as the age from
                ' fec_registro_hv.
                .Cells("tiempohv").Value = Procedimientos_Rey.f_dtmDiferenciaFechas(pg.f_strFormatoFecha(dts.Rows(intCount).Item("fec_registro_hv"), "yyyyMMdd"), strHoy, Procedimientos_Rey.ResultadoDiferenciaFecha.Todo, False, "dd/MM/yyyy", True)
                .Cells("nom_centro_costo").Value = pg.f_strNulo(dts.Rows(intCount).Item("nom_centro_costo"))
                .Cells("nom_cargo").Value = pg.f_strNulo(dts.Rows(intCount).Item("nom_cargo"))
                .Cells("administrativo").Value = pg.f_strNulo(dts.Rows(intCount).Item("administrativo"))
                .Cells("asistencial").Value = pg.f_strNulo(dts.Rows(intCount).Item("asistencial"))
                .Cells("estado_tercero").Value = pg.f_strNulo(dts.Rows(intCount).Item("estado_tercero"))

            End With

            pgb.Value = intCount
        Next intCount


        ' The bar is put back to zero once every row is loaded.
        pgb.Value = 0

    End Sub
    ''' <summary>
    ''' Loads higher education records for one person. An empty code leaves the grid cleared, since
    ''' a zero Length converts to False.
    ''' </summary>
    Sub Buscar_Educacion_Superior(ByVal strCod_Ter As String)
        dgvEducacionSuperior.DataSource = Nothing
        If strCod_Ter.Length Then 'Ok
            Dim strSQL As String

            ' The CASE turns mes_termina '1' to '11' into month names; every other value falls to
            ' ELSE, so '12' gives DICIEMBRE, but so does '0' or NULL.
            strSQL = "SELECT ide_educacion_superior, modalidad_academica, semestre_aprobo, intensidad_horas, graduado, titulo_obtenido, mes_termina, anno_termina, tarjeta_profesional, instituto, " &
                     "CASE mes_termina WHEN '1' THEN 'ENERO' WHEN '2' THEN 'FEBRERO' WHEN '3' THEN 'MARZO' WHEN '4' THEN 'ABRIL' WHEN '5' THEN 'MAYO' WHEN '6' THEN 'JUNIO' WHEN '7' THEN 'JULIO' " &
                     "WHEN '8' THEN 'AGOSTO' WHEN '9' THEN 'SEPTIEMBRE' WHEN '10' THEN 'OCTUBRE' WHEN '11' THEN 'NOVIEMBRE' ELSE 'DICIEMBRE' END AS mes_termino " &
                     "FROM thu_educacion_superior_tercero WHERE (cod_ter = '" & strCod_Ter.Replace("'", "''") & "')"

            With dgvEducacionSuperior
                ' The result goes into a data set table named "c", and DataMember picks that table
                ' for the grid. These detail queries use Variables.cn rather than the connection
                ' string used by the main search.
                .DataSource = SqlS.f_dsDataSet(strSQL, "c", Variables.cn, Nothing)
                .DataMember = "c"
            End With

            Dim strMsgError As String = ""
            ' The Boolean result is not used here; the call runs after the grid has been bound.
            pg.f_blnError(strMsgError)
        End If
    End Sub
    ''' <summary>
    ''' Loads a person's languages joined to the idioma table, so a row appears only when its
    ''' ide_idioma exists there.
    ''' </summary>
    Sub Buscar_Idioma(ByVal strCod_Ter As String)
        dgvIdioma.DataSource = Nothing
        If strCod_Ter.Length Then 'Ok
            Dim strSQL As String

            strSQL = "SELECT idioma.nom_idioma, thu_idioma_tercero.ide_idioma_tercero, thu_idioma_tercero.habla, thu_idioma_tercero.lee, thu_idioma_tercero.escribe, thu_idioma_tercero.ide_idioma, intensidad_horas, graduado, instituto " &
                     "FROM idioma INNER JOIN thu_idioma_tercero ON idioma.ide_idioma = thu_idioma_tercero.ide_idioma WHERE (cod_ter = '" & strCod_Ter.Replace("'", "''") & "')"

            With dgvIdioma
                .DataSource = SqlS.f_dsDataSet(strSQL, "c", Variables.cn, Nothing)
                .DataMember = "c"
            End With

            Dim strMsgError As String = ""
            pg.f_blnError(strMsgError)
        End If
    End Sub
    ''' <summary>
    ''' Loads every column of thu_conocimiento_tercero for the person, so the grid shows whatever
    ''' columns that table has.
    ''' </summary>
    Sub Buscar_Conocimiento_Adicional(ByVal strCod_Ter As String)
        dgvConocimientoAdicional.DataSource = Nothing
        If strCod_Ter.Length Then 'Ok
            Dim strSQL As String

            strSQL = "SELECT * FROM thu_conocimiento_tercero WHERE (cod_ter = '" & strCod_Ter.Replace("'", "''") & "')"

            With dgvConocimientoAdicional
                .DataSource = SqlS.f_dsDataSet(strSQL, "c", Variables.cn, Nothing)
                .DataMember = "c"
            End With

            Dim strMsgError As String = ""
            pg.f_blnError(strMsgError)
        End If
    End Sub
    ''' <summary>
    ''' Loads work experience ordered by start date and then calls TotalEmpleoExperiencia, which
    ''' runs after binding and so sees the new rows.
    ''' </summary>
    Sub Buscar_Experiencia_Laboral(ByVal strCod_Ter As String)
        dgvExperienciaLaboral.DataSource = Nothing
        If strCod_Ter.Length Then 'Ok
            Dim strSQL As String

            ' All joins are INNER, so an experience is listed only when its municipality,
            ' department, country, position and cost center rows all exist.
            strSQL = "SELECT thu_experiencia_laboral_tercero.ide_experiencia_laboral, thu_experiencia_laboral_tercero.nom_empresa, thu_experiencia_laboral_tercero.tipo_empresa," &
                     " thu_experiencia_laboral_tercero.Ide_Mun, thu_experiencia_laboral_tercero.email_empresa, thu_experiencia_laboral_tercero.tel_empresa, " &
                     "thu_experiencia_laboral_tercero.dir_empresa, thu_experiencia_laboral_tercero.fec_ingreso, thu_experiencia_laboral_tercero.fec_retiro, " &
                     "thu_experiencia_laboral_tercero.cod_cargo, thu_experiencia_laboral_tercero.tipo_contrato, " &
                     "thu_experiencia_laboral_tercero.modalidad_contrato, thu_experiencia_laboral_tercero.cod_centro_costo, thu_experiencia_laboral_tercero.esactual, " &
                     "thu_experiencia_laboral_tercero.anno_experiencia, thu_experiencia_laboral_tercero.mes_experiencia, thu_experiencia_laboral_tercero.horario, " &
                     "thu_experiencia_laboral_tercero.pag_web, thu_experiencia_laboral_tercero.causa_retiro, thu_experiencia_laboral_tercero.descripcion_labor, " &
                     "pais.nom_pais, municipio.Nom_Mun, departamento.nom_dep, cargo.nom_cargo, centro_costo.nom_centro_costo FROM  thu_experiencia_laboral_tercero INNER JOIN " &
                     "municipio ON thu_experiencia_laboral_tercero.Ide_Mun = municipio.Ide_Mun INNER JOIN departamento ON municipio.Cod_Dep = departamento.cod_dep INNER JOIN " &
                     "cargo ON thu_experiencia_laboral_tercero.cod_cargo = cargo.cod_cargo INNER JOIN centro_costo ON " &
                     "thu_experiencia_laboral_tercero.cod_centro_costo = centro_costo.cod_centro_costo INNER JOIN pais ON departamento.ide_pais = pais.ide_pais" &
                     " WHERE (cod_ter = '" & strCod_Ter.Replace("'", "''") & "') ORDER BY fec_ingreso"

            With dgvExperienciaLaboral
                .DataSource = SqlS.f_dsDataSet(strSQL, "c", Variables.cn, Nothing)
                .DataMember = "c"
            End With

            'Totalizar grilla inferior
            TotalEmpleoExperiencia()
            Dim strMsgError As String = ""
            pg.f_blnError(strMsgError)
        End If
    End Sub
    ''' <summary>
    ''' Loads a person's references. This grid is cleared only here, not by Buscar_Personal.
    ''' </summary>
    Sub Buscar_Referencia_Laboral(ByVal strCod_Ter As String)
        dgvReferencias.DataSource = Nothing
        If strCod_Ter.Length Then 'Ok
            Dim strSQL As String

            ' LAB becomes "Laboral", FAM becomes "Familiar" and any other code becomes "-".
            ' Sorting is by the raw code, so FAM rows come before LAB rows.
            strSQL = "SELECT CASE tipo_referencia WHEN 'LAB' THEN 'Laboral' WHEN 'FAM' THEN 'Familiar' ELSE '-' END AS tiporeferencia, thu_referencias_tercero.ide_referencia_tercero, thu_referencias_tercero.Ide_Mun_referencia, thu_referencias_tercero.cod_ter, thu_referencias_tercero.tipo_referencia, thu_referencias_tercero.nombre_referencia, thu_referencias_tercero.tel_referencia, thu_referencias_tercero.car_referencia, thu_referencias_tercero.email_referencia, municipio_referencia.Cod_Mun AS Cod_Mun_referencia, municipio_referencia.Nom_Mun AS nom_mun_referencia, municipio_referencia.Cod_Dep AS Cod_Dep_referencia, departamento_referencia.nom_dep AS nom_dep_referencia, departamento_referencia.ide_pais AS ide_pais_referencia, pais_referencia.cod_pais AS cod_pais_referencia, pais_referencia.nom_pais AS nom_pais_referencia " &
                     "FROM departamento AS departamento_referencia INNER JOIN municipio AS municipio_referencia ON departamento_referencia.cod_dep = municipio_referencia.Cod_Dep INNER JOIN pais AS pais_referencia ON departamento_referencia.ide_pais = pais_referencia.ide_pais INNER JOIN thu_referencias_tercero ON municipio_referencia.Ide_Mun = thu_referencias_tercero.Ide_Mun_referencia WHERE (cod_ter = '" & strCod_Ter.Replace("'", "''") & "') ORDER BY tipo_referencia"

            With dgvReferencias
                .DataSource = SqlS.f_dsDataSet(strSQL, "c", Variables.cn, Nothing)
                .DataMember = "c"
            End With

            Dim strMsgError As String = ""
            pg.f_blnError(strMsgError)
        End If
    End Sub
    Sub Buscar_Profesion(ByVal strCod_Ter As String)
        dgvProfesion.DataSource = Nothing
        If strCod_Ter.Length Then 'Ok
            Dim strSQL As String

            ' Professions are joined to profesion_oficio for their code and name and are sorted by
            ' name.
            strSQL = "SELECT thu_profesion_tercero.ide_profesion, profesion_oficio.cod_profesion, profesion_oficio.nom_profesion " &
                     "FROM thu_profesion_tercero INNER JOIN profesion_oficio ON thu_profesion_tercero.ide_profesion = profesion_oficio.ide_profesion WHERE (cod_ter = '" & strCod_Ter.Replace("'", "''") & "') ORDER BY nom_profesion"

            With dgvProfesion
                .DataSource = SqlS.f_dsDataSet(strSQL, "c", Variables.cn, Nothing)
                .DataMember = "c"
            End With

            Dim strMsgError As String = ""
            pg.f_blnError(strMsgError)
        End If
    End Sub
    Sub Buscar_Especialidad(ByVal strCod_Ter As String)
        dgvEspecialidad.DataSource = Nothing
        If strCod_Ter.Length Then 'Ok
            Dim strSQL As String

            ' Specialties are joined to the especialidad catalogue and are sorted by name.
            strSQL = "SELECT thu_especialidad_tercero.ide_especialidad, especialidad.cod_especialidad, especialidad.nom_especialidad " &
                     "FROM especialidad INNER JOIN thu_especialidad_tercero ON especialidad.ide_especialidad = thu_especialidad_tercero.ide_especialidad WHERE (cod_ter = '" & strCod_Ter.Replace("'", "''") & "') ORDER BY nom_especialidad"

            With dgvEspecialidad
                .DataSource = SqlS.f_dsDataSet(strSQL, "c", Variables.cn, Nothing)
                .DataMember = "c"
            End With

            Dim strMsgError As String = ""
            pg.f_blnError(strMsgError)
        End If
    End Sub

    ''' <summary>
    ''' Writes the row count of the grid on the selected tab: 0 experience, 1 professions, 2
    ''' specialties, 3 higher education, 4 knowledge, 5 languages, 6 references.
    ''' </summary>
    Private Sub TotalAdicional()
        ' A tab index outside 0 to 6 matches no Case, and the status text keeps its previous
        ' value.
        Select Case tbc.SelectedIndex
            Case 0
                ' A non-zero count converts to True; zero clears the text instead of showing "0".
                If dgvExperienciaLaboral.Rows.Count Then
                    ' FormatNumber with 0 decimals drops decimals and adds the culture's group
                    ' separators to large counts.
                    stbTotalAdicional.Text = "Total experiencias: " & FormatNumber(dgvExperienciaLaboral.Rows.Count, 0)
                Else
                    stbTotalAdicional.Text = ""
                End If
            Case 1
                If dgvProfesion.Rows.Count Then
                    stbTotalAdicional.Text = "Total profesiones: " & FormatNumber(dgvProfesion.Rows.Count, 0)
                Else
                    stbTotalAdicional.Text = ""
                End If
            Case 2
                If dgvEspecialidad.Rows.Count Then
                    stbTotalAdicional.Text = "Total especialidades: " & FormatNumber(dgvEspecialidad.Rows.Count, 0)
                Else
                    stbTotalAdicional.Text = ""
                End If
            Case 3
                If dgvEducacionSuperior.Rows.Count Then
                    stbTotalAdicional.Text = "Total educación: " & FormatNumber(dgvEducacionSuperior.Rows.Count, 0)
                Else
                    stbTotalAdicional.Text = ""
                End If
            Case 4
                If dgvConocimientoAdicional.Rows.Count Then
                    stbTotalAdicional.Text = "Total conocimiento: " & FormatNumber(dgvConocimientoAdicional.Rows.Count, 0)
                Else
                    stbTotalAdicional.Text = ""
                End If
            Case 5
                If dgvIdioma.Rows.Count Then
                    stbTotalAdicional.Text = "Total idiomas: " & FormatNumber(dgvIdioma.Rows.Count, 0)
                Else
                    stbTotalAdicional.Text = ""
                End If
            Case 6
                If dgvReferencias.Rows.Count Then
                    stbTotalAdicional.Text = "Total referencias: " & FormatNumber(dgvReferencias.Rows.Count, 0)
                Else
                    stbTotalAdicional.Text = ""
                End If
        End Select
    End Sub

#End Region


#Region "Botones Barra de Herramientas"
    Friend Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' Any run-time error jumps to MError. The normal path also falls through to that label, so
        ' the error check runs on both paths.
        On Error GoTo MError

        Buscar_Personal()
        'Actualizar la barra de herramientas y menús
        Dim SelectPermiso As clsPermiso = SqlS.f_Permiso("Seleccionar", PERMISOS, Variables.g_strConexion, dgvPersonal)
        Dim permisoBarra As clsPermiso = SqlS.f_ActBarraGeneral(SelectPermiso, Variables.ts, tsmRegistro, dgvPersonal)
        ' Without select permission the form closes right after the search.
        If permisoBarra.PermisoSelect = False Then
            Me.Close()
        End If

MError:
        Dim strMsgError As String = ""
        ' When f_blnError returns True the progress bar, which may have stopped mid-load, is
        ' reset.
        If pg.f_blnError(strMsgError) Then
            pgb.Value = 0
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Hides the shared toolbar Variables.ts that this form drove, then disposes the form so it is
    ''' not reused after closing.
    ''' </summary>
    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Variables.ts.Visible = False
        Me.Dispose()
    End Sub

End Class
