' Fills the personnel registration form from one tercero row, then fills the higher-education grid
' for that tercero. CargarTerceroNomina queries view_tercero_nomina by cod_ter and stops with a
' message when the tercero is unsuitable. Otherwise it copies the row's fields into combos, text
' boxes, check boxes, radio buttons and the photo box. When IncluyeTipoTercero is True, it also
' calls the Cargar* loaders, including CargarEducacionSuperior, passing the same code. SQL text is
' built by concatenation, with single quotes doubled, and run through SqlS against g_strConexion.
Imports System.Data.SqlClient

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient
Imports sys_talento_humano.Configuracion
Imports sys_talento_humano.Administracion
Imports System.Drawing.Imaging

Partial Public Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When IncluyeTipoTercero is False, the tercero is rejected if it already has a hoja de vida.
    ''' In that mode the residence combos are resolved from municipality codes, and the child grids
    ''' are not loaded. Every rejection exits after Limpiar has run and m_strCodigoTercero has been
    ''' set, so the caller sees a partly reset form.
    ''' </summary>
    Friend Sub CargarTerceroNomina(ByVal CodigoTercero As String, Optional ByVal IncluyeTipoTercero As Boolean = True)
        Dim strSql As String
        Dim dtTabla As DataTable
        Dim strTipoTercero As String
        Dim strCampo As String

        ' The filter keeps only rows with cod_tipo 'T' and est_tercero '1' or '2'. The estado
        ' combo index computed further down relies on that range.
        strTipoTercero = " AND cod_tipo = 'T' AND (est_tercero='1' OR est_tercero='2')"
        strCampo = "cod_ter"

        ' Limpiar runs before any lookup, so it also runs when the code is empty or no row
        ' matches.
        Limpiar()

        If CodigoTercero.Length <> 0 Then

            ' Single quotes in the code are doubled before concatenation, so an input of 12'3 is
            ' sent as '12''3'.
            strSql = "SELECT * FROM view_tercero_nomina WHERE " & strCampo & "='" & Replace(CodigoTercero, "'", "''") & "' " & strTipoTercero
            dtTabla = SqlS.f_dtDataTable(strSql, g_strConexion)

            If dtTabla.Rows.Count > 0 Then

                ' The code is taken from the returned row rather than the argument. It is stored
                ' before the checks that follow, so it stays set even when one of them exits.
                m_strCodigoTercero = dtTabla.Rows(0)("cod_ter")

                If Not IncluyeTipoTercero AndAlso SqlS.f_blnEncontrado("thu_hoja_vida_tercero", "cod_ter='" & Replace(m_strCodigoTercero, "'", "''") & "'", "cod_ter", g_strConexion) Then
                    MessageBox.Show("El tercero ya posee una hoja de vida registrasda.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' Most columns pass through pg.f_strNulo, and its result is compared with an empty
                ' string throughout to decide whether a value is present.
                m_strIdeHojaVidaTercero = pg.f_strNulo(dtTabla.Rows(0)("ide_hoja_vida_tercero"))
                Dim strCodTipo As String
                strCodTipo = pg.f_strNulo(dtTabla.Rows(0)("cod_tipo"))

                ' Código del Tipo de Tercero
                If strCodTipo = "" Then
                    MessageBox.Show("Al tercero no se le puede crear una hoja de vida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                Dim strPrimerNombre As String
                Dim blnPrimerNombreVacio As Boolean
                Dim strPrimerApellido As String
                Dim blnPrimerApellidoVacio As Boolean
                strPrimerNombre = pg.f_strNulo(dtTabla.Rows(0)("pri_nombre"))
                blnPrimerNombreVacio = (strPrimerNombre = "")
                strPrimerApellido = pg.f_strNulo(dtTabla.Rows(0)("pri_apellido"))
                blnPrimerApellidoVacio = (strPrimerApellido = "")

                ' A hoja de vida needs both a first name and a first surname, so either one being
                ' blank stops the load with a message.
                If (blnPrimerNombreVacio Or blnPrimerApellidoVacio) Then
                    MessageBox.Show("Al tercero no se le puede crear una hoja de vida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                'Estado del tercero
                If pg.f_strNulo(dtTabla.Rows(0)("est_tercero").ToString.Trim) <> "" Then
                    ' Status '1' selects index 0 and '2' selects index 1. This works because the
                    ' query only returns those two values.
                    cboEstado.SelectedIndex = dtTabla.Rows(0)("est_tercero") - 1
                Else
                    cboEstado.SelectedIndex = 0
                End If

                ' Columns holding ids, like this one, are searched with a third argument 0.
                ' Columns holding names use the two-argument form of pg.f_intEncontrarObjetoLista.
                If pg.f_strNulo(dtTabla.Rows(0)("ide_pais_nacionalidad")) <> "" Then
                    pg.f_intEncontrarObjetoLista(cboPaisNacionalidad, dtTabla.Rows(0)("ide_pais_nacionalidad"), 0)
                Else
                    cboPaisNacionalidad.SelectedIndex = -1
                End If

                ' Código y descripción del Tipo de Identificación
                If pg.f_strNulo(dtTabla.Rows(0)("nom_tipo_identificacion")) <> "" Then
                    pg.f_intEncontrarObjetoLista(cboTipoIdentificacion, dtTabla.Rows(0)("nom_tipo_identificacion"))
                End If

                ' Número y Dígito de Verificación de la Identificación
                txtIdentificacion.Text = dtTabla.Rows(0)("num_identificacion")
                txtDigitoVerificacion.Text = dtTabla.Rows(0)("dig_verificacion")

                ' Nombres y apellidos
                txtPrimerNombre.Text = pg.f_strNulo(dtTabla.Rows(0)("pri_nombre"))
                txtOtroNombre.Text = pg.f_strNulo(dtTabla.Rows(0)("otr_nombre"))
                txtPrimerApellido.Text = pg.f_strNulo(dtTabla.Rows(0)("pri_apellido"))
                txtSegundoApellido.Text = pg.f_strNulo(dtTabla.Rows(0)("seg_apellido"))

                If pg.f_strNulo(dtTabla.Rows(0)("nom_pais_nacimiento")) <> "" Then
                    pg.f_intEncontrarObjetoLista(cboPaisNacimiento, dtTabla.Rows(0)("nom_pais_nacimiento"))
                Else
                    cboPaisNacimiento.SelectedIndex = -1
                End If

                ' Grupo sanguíneo
                If pg.f_strNulo(dtTabla.Rows(0)("grupo_sanguineo")) <> "" Then
                    pg.f_intEncontrarObjetoLista(cboGrupoSanguineo, dtTabla.Rows(0)("grupo_sanguineo"))
                Else
                    cboGrupoSanguineo.SelectedIndex = 0
                End If

                ' Sexo del tercero
                If pg.f_strNulo(dtTabla.Rows(0)("sex_tercero")) <> "" Then
                    ' Any non-empty value other than "M" checks the female button. An empty value
                    ' falls back to male.
                    If dtTabla.Rows(0)("sex_tercero") = "M" Then
                        rbtMasculino.Checked = True
                    Else
                        rbtFemenino.Checked = True
                    End If
                Else
                    rbtMasculino.Checked = True
                End If

                ' Libreta Militar
                If pg.f_strNulo(dtTabla.Rows(0)("num_libreta_militar")) <> "" Then
                    ' The military-card fields are filled only when a card number exists.
                    ' Otherwise they keep whatever state Limpiar left.
                    chkLibretaMilitar.Checked = True
                    txtNumeroLibretaMilitar.Text = dtTabla.Rows(0)("num_libreta_militar")
                    txtDistritoLibretaMilitar.Text = dtTabla.Rows(0)("dim_libreta_militar")
                    ClasificarClaseLibreta(dtTabla.Rows(0)("clase_libreta_militar"))
                End If

                ' Número del RUNT
                txtNumeroRunt.Text = pg.f_strNulo(dtTabla.Rows(0)("num_rut"))

                ' Número de la Licencia de Conducción
                txtNumeroLicenciaConduccion.Text = pg.f_strNulo(dtTabla.Rows(0)("num_licencia_conduccion"))

                ' Categoría de la Licencia de Conducción
                If pg.f_strNulo(dtTabla.Rows(0)("categoria")) <> "" Then
                    ' Categories "0" to "6" become the combo index of the same number, through
                    ' implicit conversion. The letter categories continue after them: "A1" is 7,
                    ' up to "C3", which is 14. For example, "B2" selects index 10. An empty
                    ' category selects index 0.
                    Select Case dtTabla.Rows(0)("categoria")
                        Case "0" To "6"
                            cboCategoriaLicenciaConduccion.SelectedIndex = dtTabla.Rows(0)("categoria")
                        Case "A1"
                            cboCategoriaLicenciaConduccion.SelectedIndex = 7
                        Case "A2"
                            cboCategoriaLicenciaConduccion.SelectedIndex = 8
                        Case "B1"
                            cboCategoriaLicenciaConduccion.SelectedIndex = 9
                        Case "B2"
                            cboCategoriaLicenciaConduccion.SelectedIndex = 10
                        Case "B3"
                            cboCategoriaLicenciaConduccion.SelectedIndex = 11
                        Case "C1"
                            cboCategoriaLicenciaConduccion.SelectedIndex = 12
                        Case "C2"
                            cboCategoriaLicenciaConduccion.SelectedIndex = 13
                        Case "C3"
                            cboCategoriaLicenciaConduccion.SelectedIndex = 14
                    End Select
                Else
                    cboCategoriaLicenciaConduccion.SelectedIndex = 0
                End If

                ' Fecha de Nacimiento
                mskFechaNacimiento.Text = pg.f_strFormatoFecha(dtTabla.Rows(0)("fec_nacimiento"), "dd/MM/yyyy")
                ' The Leave handler is called directly with Nothing arguments, so any logic that
                ' reacts to the birth date runs as if the user had left the field.
                mskFechaNacimiento_Leave(Nothing, Nothing)

                ' Pais de Expedición del Documento
                If pg.f_strNulo(dtTabla.Rows(0)("nom_pais_expedida")) <> "" Then
                    ' Country, department and city are selected in that order, each by its name
                    ' column. When no country is present, all three are cleared.
                    pg.f_intEncontrarObjetoLista(cboPaisExpedida, dtTabla.Rows(0)("nom_pais_expedida"))
                    pg.f_intEncontrarObjetoLista(cboDepartamentoExpedida, dtTabla.Rows(0)("nom_departamento_expedida"))
                    pg.f_intEncontrarObjetoLista(cboCiudadExpedida, dtTabla.Rows(0)("nom_municipio_expedida"))
                Else
                    cboPaisExpedida.SelectedIndex = -1
                    cboDepartamentoExpedida.SelectedIndex = -1
                    cboCiudadExpedida.SelectedIndex = -1
                End If

                ' Pais de Nacimiento
                If pg.f_strNulo(dtTabla.Rows(0)("nom_pais_nacimiento")) <> "" Then
                    ' The birth country is selected again here, this time followed by its
                    ' department and city.
                    pg.f_intEncontrarObjetoLista(cboPaisNacimiento, dtTabla.Rows(0)("nom_pais_nacimiento"))
                    pg.f_intEncontrarObjetoLista(cboDepartamentoNacimiento, dtTabla.Rows(0)("nom_dep_nacimiento"))
                    pg.f_intEncontrarObjetoLista(cboCiudadNacimiento, dtTabla.Rows(0)("nom_mun_nacimiento"))
                Else
                    cboPaisNacimiento.SelectedIndex = -1
                    cboDepartamentoNacimiento.SelectedIndex = -1
                    cboCiudadNacimiento.SelectedIndex = -1
                End If

                ' In the default mode, the correspondence address is used when it has a country.
                ' Otherwise the residence country id and the department and city names are used
                ' instead.
                If IncluyeTipoTercero Then
                    ' Pais de la Residencia del Tercero (correspondencia)
                    If pg.f_strNulo(dtTabla.Rows(0)("nom_pais_correspondencia")) <> "" Then
                        pg.f_intEncontrarObjetoLista(cboPaisCorrespondenciaResidencia, dtTabla.Rows(0)("nom_pais_correspondencia"))
                        pg.f_intEncontrarObjetoLista(cboDepartamentoCorrespondenciaResidencia, dtTabla.Rows(0)("nom_dep_correspondencia"))
                        pg.f_intEncontrarObjetoLista(cboCiudadCorrespondenciaResidencia, dtTabla.Rows(0)("nom_mun_correspondencia"))
                    Else
                        pg.f_intEncontrarObjetoLista(cboPaisCorrespondenciaResidencia, dtTabla.Rows(0)("ide_pais_residencia"), 0)
                        pg.f_intEncontrarObjetoLista(cboDepartamentoCorrespondenciaResidencia, dtTabla.Rows(0)("nom_dep_residencia"))
                        pg.f_intEncontrarObjetoLista(cboCiudadCorrespondenciaResidencia, dtTabla.Rows(0)("nom_mun_residencia"))
                    End If
                Else

                    Dim strCodPais As String
                    Dim strCodDepartamento As String
                    Dim strTabla As String
                    Dim strCondicion As String
                    strCodPais = ""
                    strCodDepartamento = ""

                    strTabla = "municipio"
                    ' strCampo is reused here as the column to read, so it no longer holds
                    ' "cod_ter".
                    strCampo = "cod_dep"
                    strCondicion = "ide_mun=" & Chr(39) & Replace(dtTabla.Rows(0)("ide_municipio_residencia").ToString, "'", "''") & Chr(39)

                    ' The residence municipality id is resolved to its department code through the
                    ' municipio table. That department code is then resolved to a country id
                    ' through the departamento table, giving the codes the three combos below are
                    ' searched by.
                    strCodDepartamento = SqlS.f_strCampo(strTabla, strCampo, strCondicion, g_strConexion)

                    strTabla = "departamento"
                    strCampo = "ide_pais"
                    strCondicion = "cod_dep=" & Chr(39) & Replace(strCodDepartamento, "'", "''") & Chr(39)
                    strCodPais = SqlS.f_strCampo(strTabla, strCampo, strCondicion, g_strConexion)

                    ' All three combos are searched by codes, so each call passes the third
                    ' argument 0.
                    pg.f_intEncontrarObjetoLista(cboPaisCorrespondenciaResidencia, strCodPais, 0)
                    pg.f_intEncontrarObjetoLista(cboDepartamentoCorrespondenciaResidencia, strCodDepartamento, 0)
                    pg.f_intEncontrarObjetoLista(cboCiudadCorrespondenciaResidencia, dtTabla.Rows(0)("ide_municipio_residencia"), 0)
                End If

                ' Dirección y Teléfono de la Residencia del Tercero (correspondencia)
                txtDireccionCorrespondecia.Text = pg.f_strNulo(dtTabla.Rows(0)("Dir_Ter"))
                txtTelefonoPersona.Text = pg.f_strNulo(dtTabla.Rows(0)("Tel_Ter"))
                txtCorreoElectronicoPersona.Text = pg.f_strNulo(dtTabla.Rows(0)("email"))

                'Nivel de Educación Básica
                If pg.f_strNulo(dtTabla.Rows(0)("educacion_basica")) <> "" Then
                    pg.f_intEncontrarObjetoLista(cboNivelEducacionBasica, dtTabla.Rows(0)("educacion_basica"))
                    txtTituloEducacionBasica.Text = dtTabla.Rows(0)("titulo_educacion_basica")
                    txtMesGradoEducacionBasica.Text = dtTabla.Rows(0)("mes_grado_educacion_basica")
                    txtAñoGradoEducacionBasica.Text = dtTabla.Rows(0)("anno_grado_educacion_basica")
                End If

                ' Cargar Imagen Perfil
                Imagen.CargarImagen("thu_hoja_vida_tercero", "imagen_tercero", "cod_ter='" & Replace(dtTabla.Rows(0)("cod_ter").ToString, "'", "''") & "'", picPersona)
                If Not IsDBNull(dtTabla.Rows(0)("imagen_tercero")) Then
                    picPersona.Image = pg.Bytes2Image(dtTabla.Rows(0)("imagen_tercero"))
                Else
                    picPersona.Image = Nothing
                End If

                'Tipo de labor que desempeña
                chkTipoLaborDesempeñarAdministrativo.Checked = Procedimientos_Rey.CheckBoxValorSiNo(dtTabla.Rows(0)("administrativo"))
                chkTipoLaborDesempeñarAsistencial.Checked = Procedimientos_Rey.CheckBoxValorSiNo(dtTabla.Rows(0)("asistencial"))

                If IncluyeTipoTercero Then
                    ' The child loaders receive CodigoTercero exactly as passed in, not the
                    ' cod_ter read from the row.
                    CargarProfesion(CodigoTercero)
                    CargarEspecialidad(CodigoTercero)
                    CargarEducacionSuperior(CodigoTercero)
                    CargarConocimientoAdicional(CodigoTercero)
                    CargarIdioma(CodigoTercero)
                    CargarExperienciaLaboral(CodigoTercero)
                    CargarReferencias(CodigoTercero)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Carga La educacion superior del formularo
    ''' </summary>
    Private Sub CargarEducacionSuperior(ByVal strCodTercero As String)
        ' The grid is reloaded only when thu_educacion_superior_tercero has at least one row for
        ' the tercero. If none is found, any rows already in dgvEducacionSuperior are left
        ' untouched.
        Dim dtEducacionSuperior As DataTable = Nothing
        Dim intFilas As System.Int32 = 0
        Dim intColumnas As System.Int32 = 0

        ' f_blnEncontrado checks that a row exists before the full SELECT is run with the same
        ' doubled-quote condition.
        If SqlS.f_blnEncontrado("thu_educacion_superior_tercero", "cod_ter=" & Chr(39) & Replace(strCodTercero, "'", "''") & Chr(39), "ide_educacion_superior", g_strConexion) Then

            dtEducacionSuperior = SqlS.f_dtDataTable("SELECT * FROM  thu_educacion_superior_tercero " & _
                            "WHERE cod_ter=" & Chr(39) & Replace(strCodTercero, "'", "''") & Chr(39) & " ", g_strConexion)

            If dtEducacionSuperior.Rows.Count > 0 Then
                With dgvEducacionSuperior
                    ' The mes_termina column is cast to a combo-box column so that its item list
                    ' can be read in the loop below.
                    Dim cboMes As DataGridViewComboBoxColumn = TryCast(dgvEducacionSuperior.Columns("mes_termina"), DataGridViewComboBoxColumn)
                    ' Turning off the new-row placeholder keeps the blank editing row out of the
                    ' grid while rows are added. Setting RowCount to 0 then empties the grid
                    ' before reloading.
                    .AllowUserToAddRows = False
                    .RowCount = 0

                    For intFilas = 0 To dtEducacionSuperior.Rows.Count - 1
                        .Rows.Add()
                        ' After Rows.Add, and with the placeholder off, index RowCount - 1 is the
                        ' row just added.
                        With .Rows(.RowCount - 1)
                            .Cells("modalidad_academica").Value = dtEducacionSuperior.Rows(intFilas).Item("modalidad_academica")
                            .Cells("semestre_aprobo").Value = dtEducacionSuperior.Rows(intFilas).Item("semestre_aprobo")
                            .Cells("intensidad_horas").Value = dtEducacionSuperior.Rows(intFilas).Item("intensidad_horas")
                            ' Only a stored "S" checks graduado. Any other value, including
                            ' DBNull, which becomes an empty string through ToString, leaves it
                            ' unchecked.
                            .Cells("graduado").Value = IIf(dtEducacionSuperior.Rows(intFilas).Item("graduado").ToString = "S", True, False)
                            .Cells("titulo_obtenido").Value = dtEducacionSuperior.Rows(intFilas).Item("titulo_obtenido")
                            .Cells("mes_termina").Value = dtEducacionSuperior.Rows(intFilas).Item("mes_termina")
                            .Cells("anno_termina").Value = dtEducacionSuperior.Rows(intFilas).Item("anno_termina")

                            ' The loop walks the month combo's items comparing their numero_mes
                            ' text with the stored mes_termina, and stops at the first match.
                            For intColumnas = 0 To cboMes.Items.Count - 1
                                If cboMes.Items(intColumnas)("numero_mes").ToString = dtEducacionSuperior.Rows(intFilas).Item("mes_termina") Then
                                    cboMes.Items(intColumnas).item("numero_mes")
                                    Exit For
                                End If
                            Next
                            .Cells("tarjeta_profesional").Value = dtEducacionSuperior.Rows(intFilas).Item("tarjeta_profesional")
                            .Cells("instituto").Value = dtEducacionSuperior.Rows(intFilas).Item("instituto")
                        End With
                    Next
                    ' Turning the placeholder back on lets the user add new education rows once
                    ' loading is done.
                    .AllowUserToAddRows = True
                End With
            End If
        End If
    End Sub

End Class
