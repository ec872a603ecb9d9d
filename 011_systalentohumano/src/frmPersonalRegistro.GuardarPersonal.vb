' Saves a person's record from a multi-tab registration form and wires that form's setup and
' lookup events. On Aceptar, the input is validated and confirmed, then Guardar_Personal runs one
' transaction. It writes the tercero row, then the thu_hoja_vida_tercero row, then the child
' sections, and commits. The image is stored only after the commit. The module-level
' m_strCodigoTercero and m_strIdeHojaVidaTercero, together with the shared g_blnEditando flag,
' decide whether rows are inserted or updated. The department combos reload their city combos, and
' a failed save is undone through the error handler in btnAceptar_Click.
Partial Public Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form
    Private Sub Guardar_Personal()
        Dim blnRegistroNuevo As Boolean = True
        Dim strIdenHojaVidaTercero As String = ""
        Dim strNitId As String = ""
        Dim strSQL As String = ""
        Dim strNomTer As String = ""

        Dim sql As New pg.SQLComando

        ' The server date is read here so that fec_registro_hv in the résumé row uses server time
        ' rather than the client clock.
        g_dtmFechaServidor = f_dtmFechaServidor(g_strConexion)

        'CONDICION QUE DETERMINA SI LA PERSONA SELECCIONADA ES NATURAL O JURIDICA
        If txtDigitoVerificacion.Text.Trim.Length = 0 Then
            'DEFINE CUANDO ES PERSONA NATURAL
            strNitId = txtIdentificacion.Text
            ' strSQL holds a column name, not a statement. Every lookup below compares that column
            ' with the document. A natural person is matched on num_identificacion alone, for
            ' example "1234".
            strSQL = "num_identificacion"
        Else
            'DEFINE CUANDO ES PERSONA JURIDICA
            strNitId = txtIdentificacion.Text & txtGion.Text & txtDigitoVerificacion.Text
            ' For a juridical person the document is rebuilt as number, separator and check digit,
            ' for example "900123", "-" and "4" give "900123-4", which is matched against nit_ter.
            strSQL = "nit_ter"
        End If

        ' Single quotes are doubled only for the WHERE literals built below, so "12'3" becomes
        ' "12''3". The .Add calls receive the unescaped strNitId.
        Dim strNitIdSQL As String = strNitId.Replace("'", "''")

        ' The name is built surnames first. Blank parts leave extra spaces, and one Replace pass
        ' collapses each pair. For example, "Perez", "", "Ana", "" gives "Perez  Ana ", which
        ' becomes "Perez Ana " with the trailing space kept.
        strNomTer = txtPrimerApellido.Text.Trim & " " & txtSegundoApellido.Text.Trim & " " & txtPrimerNombre.Text.Trim & " " & txtOtroNombre.Text.Trim
        strNomTer = strNomTer.Replace("  ", " ")

        ' Every lookup and statement from here to the commit passes g_Tran. The duplicate-document
        ' exits below roll it back before leaving.
        g_Tran = cn.BeginTransaction

        ' This is the new-record path. It still has to cope with a document that already belongs
        ' to a stored tercero.
        If g_blnEditando = False Then

            'ASIGNAR EL CODIGO DE UNA PERSONA QUE YA ESTA ALMACENADA PARA QUE PUEDA SER EDITADO SUS DATOS
            m_strCodigoTercero = pg.f_strCompletarCeros(SqlS.f_strMaximoMas1("tercero", "cod_ter", g_strConexion), 5)

            ' When the document is already stored, the existing tercero is reused and updated
            ' rather than inserted again.
            If SqlS.f_blnEncontrado("tercero", strSQL & "='" & strNitIdSQL & "'", "cod_ter", cn, g_Tran) Then

                m_strCodigoTercero = SqlS.f_strCampo("tercero", "cod_ter", strSQL & "='" & strNitIdSQL & "'", cn, g_Tran)
                With sql   '.TERCERO - ACTUALIZAR LA INFORMACION DEL PERSONAL
                    .RemoveAll()
                    .Tabla = "tercero"
                    .TipoComando = pg.SQLComando._TipoComando.Update
                    .Add("ide_tipo_identificacion", pg.ItemData(cboTipoIdentificacion), True)

                    If SqlS.f_blnEncontrado("tercero", strSQL & "='" & strNitIdSQL & "' AND cod_ter<>'" & m_strCodigoTercero & "'", "cod_ter", cn, g_Tran) = False Then
                        .Add("nit_ter", strNitId, True)
                        .Add("dig_verificacion", txtDigitoVerificacion.Text, True)
                    Else
                        MessageBox.Show("El número del documento ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtIdentificacion.Focus()
                        g_Tran.Rollback()
                        Exit Sub
                    End If

                    .Add("nom_ter", strNomTer, True)
                    .Add("rep_legal", strNomTer, True)
                    .Add("pri_apellido", txtPrimerApellido.Text, True)
                    .Add("seg_apellido", txtSegundoApellido.Text, True)
                    .Add("pri_nombre", txtPrimerNombre.Text, True)
                    .Add("otr_nombre", txtOtroNombre.Text, True)
                    ' Any state other than the male button checked is saved as "F".
                    .Add("sex_Tercero", IIf(rbtMasculino.Checked = True, "M", "F"), True)
                    .Add("fec_nacimiento", pg.f_strFormatoFecha(mskFechaNacimiento.Text, False), True)
                    .Add("dir_ter", txtDireccionCorrespondecia.Text, True)
                    .Add("tel_ter", txtTelefonoPersona.Text, True)
                    .Add("cod_tipo", "T", True)
                    .Add("email", txtCorreoElectronicoPersona.Text, True)
                    ' The state is stored as the combo position plus one, so the first item saves
                    ' 1 and no selection (-1) saves 0.
                    .Add("est_tercero", (cboEstado.SelectedIndex + 1), True)
                    .Add("ide_mun", pg.ItemData(cboCiudadCorrespondenciaResidencia), True)
                    .WhereUpdate = "cod_ter='" & m_strCodigoTercero & "'"
                End With

            Else   'Else cuando no esta almacenado y lo va a almacenar por primera vez

                With sql   '.TERCERO - Almacenar por primera vez
                    .RemoveAll()
                    .Tabla = "tercero"
                    .TipoComando = pg.SQLComando._TipoComando.Insert
                    ' cla_ter is written only on insert, so an existing tercero keeps its stored
                    ' value.
                    .Add("cod_ter", m_strCodigoTercero, True)
                    .Add("ide_tipo_identificacion", pg.ItemData(cboTipoIdentificacion), True)
                    .Add("nit_ter", strNitId, True)
                    ' num_identificacion is written on insert and by the edit update. The update
                    ' of an already stored tercero changes nit_ter and dig_verificacion but leaves it as stored.
                    .Add("num_identificacion", txtIdentificacion.Text, True)
                    .Add("dig_verificacion", txtDigitoVerificacion.Text, True)
                    .Add("nom_ter", strNomTer, True)
                    .Add("rep_legal", strNomTer, True)
                    .Add("pri_apellido", txtPrimerApellido.Text, True)
                    .Add("seg_apellido", txtSegundoApellido.Text, True)
                    .Add("pri_nombre", txtPrimerNombre.Text, True)
                    .Add("otr_nombre", txtOtroNombre.Text, True)
                    .Add("cla_ter", "S", True)
                    .Add("dir_ter", txtDireccionCorrespondecia.Text, True)
                    .Add("tel_ter", txtTelefonoPersona.Text, True)
                    .Add("email", txtCorreoElectronicoPersona.Text, True)
                    .Add("ide_mun", pg.ItemData(cboCiudadCorrespondenciaResidencia), True)
                    .Add("cod_tipo", "T", True)
                    .Add("sex_tercero", IIf(rbtMasculino.Checked = True, "M", "F"), True)
                    .Add("fec_nacimiento", pg.f_strFormatoFecha(mskFechaNacimiento.Text, False), True)
                    .Add("est_tercero", (cboEstado.SelectedIndex + 1), True)
                End With

            End If

            ' This runs whichever tercero statement was built above, update or insert.
            SqlS.f_intSQL(sql.SQL, cn, g_Tran)

            'THU_HOJA_VIDA_TERCERO
            strIdenHojaVidaTercero = SqlS.f_strMaximoMas1("thu_hoja_vida_tercero", "ide_hoja_vida_tercero", g_strConexion)

            ' In the new-record path a résumé row is always inserted, even when the tercero
            ' already existed. It is tied to the tercero by cod_ter.
            With sql    'GUARDAR INFORMACION HOJA DE VIDA DEL PERSONAL PRIMERA VEZ
                .RemoveAll()
                .Tabla = "thu_hoja_vida_tercero"
                .TipoComando = pg.SQLComando._TipoComando.Insert
                .Add("ide_hoja_vida_tercero", strIdenHojaVidaTercero, True)
                .Add("cod_ter", m_strCodigoTercero, True)
                .Add("num_libreta_militar", txtNumeroLibretaMilitar.Text, True)
                .Add("dim_libreta_militar", txtDistritoLibretaMilitar.Text, True)
                .Add("clase_libreta_militar", ClasificarClaseLibreta(), True)
                .Add("ide_pais_nacionalidad", pg.ItemData(cboPaisNacionalidad), True)
                .Add("ide_mun_expedida", pg.ItemData(cboCiudadExpedida), True)
                .Add("ide_mun_nacimiento", pg.ItemData(cboCiudadNacimiento), True)
                .Add("ide_mun_correspondencia", pg.ItemData(cboCiudadCorrespondenciaResidencia), True)

                .Add("educacion_basica", cboNivelEducacionBasica.Text, True)
                .Add("titulo_educacion_basica", txtTituloEducacionBasica.Text, True)
                .Add("mes_grado_educacion_basica", txtMesGradoEducacionBasica.Text, True)
                .Add("anno_grado_educacion_basica", txtAñoGradoEducacionBasica.Text, True)
                .Add("grupo_sanguineo", cboGrupoSanguineo.Text, True)
                .Add("num_rut", txtNumeroRunt.Text, True)
                .Add("num_licencia_conduccion", txtNumeroLicenciaConduccion.Text, True)
                .Add("categoria", f_strCategoriaLicencia(cboCategoriaLicenciaConduccion), True)
                .Add("fec_registro_hv", pg.f_strFormatoFecha(g_dtmFechaServidor.ToString(), False), True)
                .Add("administrativo", CheckBoxValorSiNo(chkTipoLaborDesempeñarAdministrativo), True)
                .Add("asistencial", CheckBoxValorSiNo(chkTipoLaborDesempeñarAsistencial), True)
                ' This is the only value added with False instead of True. The image column starts
                ' empty here and is filled by GuardarImagen after the commit.
                .Add("imagen_tercero", "NULL", False)
            End With

            SqlS.f_intSQL(sql.SQL, cn, g_Tran)

        ElseIf g_blnEditando = blnRegistroNuevo Then

            With sql  '.TERCERO - almacenar la informacion del nuevo personal
                .RemoveAll()
                .Tabla = "tercero"
                .TipoComando = pg.SQLComando._TipoComando.Update
                .Add("ide_tipo_identificacion", pg.ItemData(cboTipoIdentificacion), True)

                ' Same duplicate rule as the new path, but here num_identificacion is also
                ' rewritten because the record is being edited.
                If SqlS.f_blnEncontrado("tercero", strSQL & "='" & strNitIdSQL & "' AND cod_ter<>'" & m_strCodigoTercero & "'", "cod_ter", cn, g_Tran) = False Then
                    .Add("nit_ter", strNitId, True)
                    .Add("num_identificacion", txtIdentificacion.Text, True)
                    .Add("dig_verificacion", txtDigitoVerificacion.Text, True)
                Else
                    MessageBox.Show("El número del documento ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtIdentificacion.Focus()
                    g_Tran.Rollback()
                    Exit Sub
                End If

                .Add("nom_ter", strNomTer, True)
                .Add("rep_legal", strNomTer, True)
                .Add("pri_apellido", txtPrimerApellido.Text, True)
                .Add("seg_apellido", txtSegundoApellido.Text, True)
                .Add("pri_nombre", txtPrimerNombre.Text, True)
                .Add("otr_nombre", txtOtroNombre.Text, True)
                .Add("sex_Tercero", IIf(rbtMasculino.Checked = True, "M", "F"), True)
                .Add("fec_nacimiento", pg.f_strFormatoFecha(mskFechaNacimiento.Text, False), True)
                .Add("dir_ter", txtDireccionCorrespondecia.Text, True)
                .Add("tel_ter", txtTelefonoPersona.Text, True)
                .Add("cod_tipo", "T", True)
                .Add("email", txtCorreoElectronicoPersona.Text, True)
                .Add("est_tercero", (cboEstado.SelectedIndex + 1), True)
                .Add("ide_mun", pg.ItemData(cboCiudadCorrespondenciaResidencia), True)
                .WhereUpdate = "cod_ter='" & m_strCodigoTercero & "'"
            End With


            ' The tercero update must run before the résumé statement, which uses the same
            ' m_strCodigoTercero.
            SqlS.f_intSQL(sql.SQL, cn, g_Tran)

            ' Length is used as a Boolean. Any non-empty id updates the existing résumé row, and
            ' an empty id falls to the insert below.
            If m_strIdeHojaVidaTercero.Length Then

                With sql    '.THU_HOJA_VIDA_TERCERO - actualizar los datos de la hoja de vida empleado
                    .RemoveAll()
                    .Tabla = "thu_hoja_vida_tercero"
                    .TipoComando = pg.SQLComando._TipoComando.Update
                    .Add("num_libreta_militar", txtNumeroLibretaMilitar.Text, True)
                    .Add("dim_libreta_militar", txtDistritoLibretaMilitar.Text, True)
                    .Add("clase_libreta_militar", ClasificarClaseLibreta(), True)
                    .Add("ide_pais_nacionalidad", pg.ItemData(cboPaisNacionalidad), True)
                    .Add("ide_mun_expedida", pg.ItemData(cboCiudadExpedida), True)
                    .Add("ide_mun_nacimiento", pg.ItemData(cboCiudadNacimiento), True)
                    .Add("ide_mun_correspondencia", pg.ItemData(cboCiudadCorrespondenciaResidencia), True)
                    .Add("educacion_basica", cboNivelEducacionBasica.Text, True)
                    .Add("titulo_educacion_basica", txtTituloEducacionBasica.Text, True)
                    .Add("mes_grado_educacion_basica", txtMesGradoEducacionBasica.Text, True)
                    .Add("anno_grado_educacion_basica", txtAñoGradoEducacionBasica.Text, True)
                    .Add("grupo_sanguineo", cboGrupoSanguineo.Text, True)
                    .Add("num_rut", txtNumeroRunt.Text, True)
                    .Add("num_licencia_conduccion", txtNumeroLicenciaConduccion.Text, True)
                    .Add("categoria", f_strCategoriaLicencia(cboCategoriaLicenciaConduccion), True)
                    .Add("fec_registro_hv", pg.f_strFormatoFecha(g_dtmFechaServidor.ToString(), False), True)
                    .Add("administrativo", CheckBoxValorSiNo(chkTipoLaborDesempeñarAdministrativo), True)
                    .Add("asistencial", CheckBoxValorSiNo(chkTipoLaborDesempeñarAsistencial), True)
                    .Add("imagen_tercero", "NULL", False)
                    ' The update is filtered by ide_hoja_vida_tercero, so only the résumé row
                    ' being edited receives these values.
                    .WhereUpdate = "ide_hoja_vida_tercero='" & m_strIdeHojaVidaTercero & "'"
                End With

            Else

                'thu_hoja_vida_tercero
                strIdenHojaVidaTercero = SqlS.f_strMaximoMas1("thu_hoja_vida_tercero", "ide_hoja_vida_tercero", g_strConexion)

                With sql    'GUARDAR INFORMACION HOJA DE VIDA DEL PERSONAL
                    .RemoveAll()
                    .Tabla = "thu_hoja_vida_tercero"
                    .TipoComando = pg.SQLComando._TipoComando.Insert
                    .Add("ide_hoja_vida_tercero", strIdenHojaVidaTercero, True)
                    .Add("cod_ter", m_strCodigoTercero, True)
                    .Add("num_libreta_militar", txtNumeroLibretaMilitar.Text, True)
                    .Add("dim_libreta_militar", txtDistritoLibretaMilitar.Text, True)
                    .Add("clase_libreta_militar", ClasificarClaseLibreta(), True)
                    .Add("ide_pais_nacionalidad", pg.ItemData(cboPaisNacionalidad), True)
                    .Add("ide_mun_expedida", pg.ItemData(cboCiudadExpedida), True)
                    .Add("ide_mun_nacimiento", pg.ItemData(cboCiudadNacimiento), True)
                    .Add("ide_mun_correspondencia", pg.ItemData(cboCiudadCorrespondenciaResidencia), True)
                    .Add("educacion_basica", cboNivelEducacionBasica.Text, True)
                    .Add("titulo_educacion_basica", txtTituloEducacionBasica.Text, True)
                    .Add("mes_grado_educacion_basica", txtMesGradoEducacionBasica.Text, True)
                    .Add("anno_grado_educacion_basica", txtAñoGradoEducacionBasica.Text, True)
                    .Add("grupo_sanguineo", cboGrupoSanguineo.Text, True)
                    .Add("num_rut", txtNumeroRunt.Text, True)
                    .Add("num_licencia_conduccion", txtNumeroLicenciaConduccion.Text, True)
                    .Add("categoria", f_strCategoriaLicencia(cboCategoriaLicenciaConduccion), True)
                    .Add("fec_registro_hv", pg.f_strFormatoFecha(g_dtmFechaServidor.ToString(), False), True)
                    .Add("administrativo", CheckBoxValorSiNo(chkTipoLaborDesempeñarAdministrativo), True)
                    .Add("asistencial", CheckBoxValorSiNo(chkTipoLaborDesempeñarAsistencial), True)
                    .Add("imagen_tercero", "NULL", False)
                End With

            End If

            ' This executes either the résumé update or the résumé insert built in the branch
            ' above.
            SqlS.f_intSQL(sql.SQL, cn, g_Tran)

        End If

        ' The sections are saved in this order with the tercero code, after the tercero and résumé
        ' rows are written and before the commit.
        GuardarEducacionSuperior(m_strCodigoTercero)
        GuardarIdioma(m_strCodigoTercero)
        GuardarConocimientosAdicional(m_strCodigoTercero)
        GuardarExprienciaLaboral(m_strCodigoTercero)
        GuardarReferencias(m_strCodigoTercero)
        GuardarProfesion(m_strCodigoTercero)
        GuardarEspecialidad(m_strCodigoTercero)

        ' Only after this commit do the save and the later steps take effect. An error raised
        ' before it reaches Salir_Con_Error in btnAceptar_Click.
        g_Tran.Commit()

        If picPersona.Image IsNot Nothing Then
            ' The image is saved after the commit and with Nothing in place of a transaction. Its
            ' filter is cod_ter, so every résumé row of this tercero receives the image.
            GuardarImagen(pg.Image2Bytes(picPersona.Image), "thu_hoja_vida_tercero", "imagen_tercero", "cod_ter='" & m_strCodigoTercero & "'", cn, Nothing)
        End If

        MessageBox.Show("Información almacenada con éxito", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
        With frmPersonal
            'Si se realizó una actualización muestra los datos para ver si los guardó correctamente
            .rbtIdentificacion.Checked = True
            ' The list form is searched by the saved document, so the new or edited person appears
            ' there.
            .txtIdentificacion.Text = strNitId
            .Buscar_Personal()
        End With

        ' While editing, the form closes after saving. Otherwise the fields are cleared below and
        ' the form returns to the first tab, ready for the next person.
        If g_blnEditando Then
            Me.Close()
        End If

        Limpiar()
        txtIdentificacion.Text = ""
        picPersona.Image = Nothing

        If tbc.SelectedIndex <> 0 Then
            tbc.SelectedIndex = 0
        End If

        cboTipoIdentificacion.Focus()
    End Sub
    ''' <summary>
    ''' Saves only when f_blnDatosCorrectos passes and the user does not answer No. Any runtime
    ''' error inside Guardar_Personal jumps to Salir_Con_Error.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() Then

            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) <> MsgBoxResult.No Then
                On Error GoTo Salir_Con_Error
                Guardar_Personal()
            End If

' The label is also reached after a normal save or a No answer. The transaction is undone only
' when pg.f_blnError reports an error.
Salir_Con_Error:
            Dim strError As String = ""

            If pg.f_blnError(strError) Then
                DeshacerTransaccion(g_Tran)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Disposing on close means every opening of the registration window builds a new instance.
    ''' </summary>
    Private Sub frmPersonalRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next

        btnBuscarImagen.Image = My.Resources.imagen16
        btnLimparImagen.Image = My.Resources.limpiar16
        btnAceptar.Image = My.Resources.guardar16
        btnCancelar.Image = My.Resources.cancelar16

        btnAsignarProfesion.Image = My.Resources.filaasignar16
        btnAsignarEspecialidad.Image = My.Resources.filaasignar16

        btnAsignarFilaExperiencia.Image = My.Resources.filaasignar16
        btnModificarFilaExperiencia.Image = My.Resources.filamodificar16
        btnAsignarFilaReferencia.Image = My.Resources.filaasignar16
        btnModificarFilaReferencia.Image = My.Resources.filamodificar16

        'DESCRIPTIVO QUE DESPLIEGA LA FECHA ACTUAL
        g_dtmFechaServidor = f_dtmFechaServidor(g_strConexion)
        ' The label shows the server date, not the client date, in day/month/four-digit-year
        ' format.
        lblTiempoLaborando.Text = "Tiempo: Hoy es: " & Format(g_dtmFechaServidor, "dd/MM/yyyy")
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' LlenarCombos must run after InitializeComponent, because it fills combos created there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Transparent tab pages let the controls show without the page background color.
        tbpDatosPersonales.BackColor = System.Drawing.Color.Transparent
        tbpInformacionAcademica.BackColor = System.Drawing.Color.Transparent
        tbpExperienciaLaboral.BackColor = System.Drawing.Color.Transparent      'PERMITE QUE LAS CONTROLES CONTENIDAS SE VEAN SIN EL COLOR FONDO DE LA PAGINA
        tbpReferenciasPersonalFamiliar.BackColor = System.Drawing.Color.Transparent   'PERMITE QUE LAS CONTROLES CONTENIDAS SE VEAN SIN EL COLOR FONDO DE LA PAGINA
        LlenarCombos()
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Changing the department always empties the city combo first. Cities are reloaded only when a
    ''' department is selected, filtered by its ItemData code and ordered by nom_mun.
    ''' </summary>
    Private Sub cboDepartamentoNacimiento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepartamentoNacimiento.SelectedIndexChanged

        cboCiudadNacimiento.Items.Clear()
        cboCiudadNacimiento.Text = ""

        If cboDepartamentoNacimiento.SelectedIndex <> -1 Then

            LlenarObjeto("municipio", "nom_mun", "ide_mun", "cod_dep ='" & pg.ItemData(cboDepartamentoNacimiento) & "'", "nom_mun", cboCiudadNacimiento, g_strConexion, -1)

        End If

    End Sub
    ''' <summary>
    ''' This follows the same cascade as the birth combos. The city chosen here feeds both
    ''' tercero.ide_mun and the résumé's correspondence municipality.
    ''' </summary>
    Private Sub cboDepartamentoCorrespondenciaResidencia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepartamentoCorrespondenciaResidencia.SelectedIndexChanged

        cboCiudadCorrespondenciaResidencia.Items.Clear()
        cboCiudadCorrespondenciaResidencia.Text = ""

        If cboDepartamentoCorrespondenciaResidencia.SelectedIndex <> -1 Then

            LlenarObjeto("municipio", "nom_mun", "ide_mun", "cod_dep ='" & pg.ItemData(cboDepartamentoCorrespondenciaResidencia) & "'", "nom_mun", cboCiudadCorrespondenciaResidencia, g_strConexion, -1)

        End If

    End Sub
    ''' <summary>
    ''' Positions 0, 6 and 11 cannot remain selected and are reset to no selection. Setting -1
    ''' raises this event again, where it matches no case and stops.
    ''' </summary>
    Private Sub cboNivelEducacionBasica_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNivelEducacionBasica.SelectedIndexChanged

        Select Case cboNivelEducacionBasica.SelectedIndex
            Case 0, 6, 11

                cboNivelEducacionBasica.SelectedIndex = -1

        End Select

    End Sub
    ''' <summary>
    ''' This is the same department-to-city cascade, used by the work-experience entry.
    ''' </summary>
    Private Sub cboDepartamentoExperienciaLaboral_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepartamentoExperienciaLaboral.SelectedIndexChanged

        cboCiudadExperienciaLaboral.Items.Clear()
        cboCiudadExperienciaLaboral.Text = ""

        If cboDepartamentoExperienciaLaboral.SelectedIndex <> -1 Then

            LlenarObjeto("municipio", "nom_mun", "ide_mun", "cod_dep ='" & pg.ItemData(cboDepartamentoExperienciaLaboral) & "'", "nom_mun", cboCiudadExperienciaLaboral, g_strConexion, -1)

        End If

    End Sub
    ''' <summary>
    ''' This is the same department-to-city cascade, used by the reference entry.
    ''' </summary>
    Private Sub cboDepartamentoReferencia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepartamentoReferencia.SelectedIndexChanged

        cboCiudadReferencia.Items.Clear()
        cboCiudadReferencia.Text = ""

        If cboDepartamentoReferencia.SelectedIndex <> -1 Then

            LlenarObjeto("municipio", "nom_mun", "ide_mun", "cod_dep ='" & pg.ItemData(cboDepartamentoReferencia) & "'", "nom_mun", cboCiudadReferencia, g_strConexion, -1)

        End If

    End Sub
    Private Sub chkEmpleoActual_CheckedChanged(sender As Object, e As EventArgs) Handles chkEmpleoActual.CheckedChanged

        ' Marking a job as current empties the retirement date back to its blank mask and relabels
        ' the field. Unchecking only restores the label.
        If chkEmpleoActual.Checked = True Then
            lblContratoActual.Text = "Cargo o Contracto Actual:"
            mskFechaRetiroEntidad.Text = "__/__/____"
        Else
            lblContratoActual.Text = "Cargo o Contracto:"
        End If

    End Sub
    ''' <summary>
    ''' With Image set to Nothing, Guardar_Personal skips GuardarImagen. Clearing the picture does
    ''' not erase an image already stored.
    ''' </summary>
    Private Sub btnLimparImagen_Click(sender As Object, e As EventArgs) Handles btnLimparImagen.Click

        picPersona.Refresh()
        picPersona.Image = Nothing
        txtRutaImagen.Text = ""

    End Sub
End Class
