
' Validates the personnel record form before it is saved, and writes its higher-education grid
' rows inside the current database transaction. Each validator walks its fields in a fixed order
' and stops at the first failure. On failure it shows a message, selects the matching tab page
' when it is coded to, and focuses the offending control. A validator that never reaches a `Return
' True` falls through to `End Function` and returns the Boolean default, False.
' `GuardarEducacionSuperior` uses `Variables.cn` and `Variables.g_Tran`, so it must run while that
' transaction is open; it replaces the person's stored rows rather than updating them.
Partial Public Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the main record: general data first, then birth and address data, then basic
    ''' education and the further section validators, and finally, on a new record, whether a CV
    ''' already exists. It returns True only from the single `Return True` near the end. Every other
    ''' path jumps to `Salir` or leaves by `Exit Function`, and both return False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim strIdentificacion, strCampoTipoIdentificacion, strCodigoTercero As String
        strIdentificacion = ""
        strCampoTipoIdentificacion = ""
        strCodigoTercero = ""
        ' The check-digit box decides which `tercero` column the duplicate lookup at the end
        ' searches. With no digit, the bare identification is compared with `num_identificacion`.
        ' With a digit, identification, the `txtGion` text and the digit are joined and compared
        ' with `nit_ter`. For example, "900123", "-" and "4" give "900123-4".
        If txtDigitoVerificacion.TextLength = 0 Then
            strIdentificacion = txtIdentificacion.Text
            strCampoTipoIdentificacion = "num_identificacion"
        Else
            strIdentificacion = txtIdentificacion.Text + txtGion.Text + txtDigitoVerificacion.Text
            strCampoTipoIdentificacion = "nit_ter"
        End If
        ' This `ElseIf` chain reports only the first missing item. The order of the branches is
        ' the order in which the user is prompted, and every branch here returns to tab page 0.
        If cboEstado.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el estado.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
            cboEstado.Focus()
        ElseIf cboTipoIdentificacion.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el tipo de identificación.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
            cboTipoIdentificacion.Focus()
        ElseIf txtIdentificacion.TextLength = 0 Then
            MessageBox.Show("Ingrese la identificación.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
            txtIdentificacion.Focus()
        ElseIf cboPaisExpedida.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el país donde fue expedido el documento.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
            cboPaisExpedida.Focus()
        ElseIf cboDepartamentoExpedida.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el departamento donde fue expedido el documento.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
            cboDepartamentoExpedida.Focus()
        ElseIf cboCiudadExpedida.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el municipio/ciudad donde fue expedido el documento.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
            cboCiudadExpedida.Focus()
        ElseIf cboPaisNacionalidad.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione la nacionalidad.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
            cboPaisNacionalidad.Focus()
        ElseIf txtPrimerNombre.TextLength = 0 Then
            MessageBox.Show("Ingrese el priemer nombre.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
            txtPrimerNombre.Focus()
        ElseIf txtPrimerApellido.TextLength = 0 Then
            MessageBox.Show("Ingrese el primer apellido.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
            txtPrimerApellido.Focus()
        Else
            ' These optional sections sit outside the `ElseIf` chain, so each failure needs `GoTo
            ' Salir` to stop the checks that follow. The military card number and district are
            ' required only when the card box is ticked.
            If chkLibretaMilitar.Checked Then
                If txtNumeroLibretaMilitar.TextLength = 0 Then
                    MessageBox.Show("Ingrese el número de la libreta miliar .", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                    txtNumeroLibretaMilitar.Focus()
                    GoTo Salir
                ElseIf txtDistritoLibretaMilitar.TextLength = 0 Then
                    MessageBox.Show("Ingrese el distrito de la libreta militar.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                    txtDistritoLibretaMilitar.Focus()
                    GoTo Salir
                End If
            End If
            ' A licence number requires a category. Here index 0, the first item, counts as no
            ' category, not -1 as elsewhere.
            If txtNumeroLicenciaConduccion.TextLength <> 0 Then
                If cboCategoriaLicenciaConduccion.SelectedIndex = 0 Then
                    MessageBox.Show("Seleccione la categoría de la licencia de conducción.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                    cboCategoriaLicenciaConduccion.Focus()
                    GoTo Salir
                End If
            End If
            ' No message box is shown at this point when the birth date fails
            ' `f_blnFechaCorrecta`; only the tab switch and the focus happen. The remaining birth
            ' and address checks run only when the date passes.
            If Not Procedimientos_Rey.f_blnFechaCorrecta(mskFechaNacimiento.Text, True) Then
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                mskFechaNacimiento.Focus()
            ElseIf cboPaisNacimiento.SelectedIndex = -1 Then
                MessageBox.Show("Seleccione el país de nacimiento.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                cboPaisNacimiento.Focus()
            ElseIf cboDepartamentoNacimiento.SelectedIndex = -1 Then
                MessageBox.Show("Seleccione el departamento de nacimiento.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                cboDepartamentoNacimiento.Focus()
            ElseIf cboCiudadNacimiento.SelectedIndex = -1 Then
                MessageBox.Show("Seleccione la ciudad/municipio de nacimiento.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                cboCiudadNacimiento.Focus()
            ElseIf cboPaisCorrespondenciaResidencia.SelectedIndex = -1 Then
                MessageBox.Show("Seleccione el país de correspondencia/Residencia.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                cboPaisCorrespondenciaResidencia.Focus()
            ElseIf cboDepartamentoCorrespondenciaResidencia.SelectedIndex = -1 Then
                MessageBox.Show("Seleccione el departamento de correspondencia/Residencia.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                cboDepartamentoCorrespondenciaResidencia.Focus()
            ElseIf cboCiudadCorrespondenciaResidencia.SelectedIndex = -1 Then
                MessageBox.Show("Seleccione la ciudad/municipio de correspondencia/Residencia.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                cboCiudadCorrespondenciaResidencia.Focus()
            ElseIf txtDireccionCorrespondecia.Text = "" Then
                MessageBox.Show("Ingrese dirección.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                txtDireccionCorrespondecia.Focus()
            ElseIf txtCorreoElectronicoPersona.TextLength <> 0 AndAlso Not Expresion_Regular.EsCorreoElectronico(txtCorreoElectronicoPersona.Text) Then
                MessageBox.Show("Ingresar un correo electrónico válido.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                txtCorreoElectronicoPersona.Focus()
            ElseIf (Not chkTipoLaborDesempeñarAdministrativo.Checked And Not chkTipoLaborDesempeñarAsistencial.Checked) Then
                MessageBox.Show("Seleccione si es administrativo y/o asistecial.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                chkTipoLaborDesempeñarAdministrativo.Focus()
                If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
            Else

                ' Basic education is optional as a whole. A title makes level, month and year
                ' mandatory. The year check looks only at length, so "98" is rejected while any
                ' four or more characters pass.
                If txtTituloEducacionBasica.TextLength <> 0 Then
                    If cboNivelEducacionBasica.SelectedIndex = -1 Then
                        MessageBox.Show("Seleccione el nivel de la educación básica.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Education errors go to tab page 1, not page 0 like the checks above.
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        cboNivelEducacionBasica.Focus()
                        GoTo Salir
                    End If
                    If txtMesGradoEducacionBasica.TextLength = 0 Then
                        MessageBox.Show("Ingrese el mes.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        txtMesGradoEducacionBasica.Focus()
                        GoTo Salir
                    End If
                    If txtAñoGradoEducacionBasica.TextLength = 0 Then
                        MessageBox.Show("Ingrese el año.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        txtAñoGradoEducacionBasica.Focus()
                        GoTo Salir
                    ElseIf txtAñoGradoEducacionBasica.TextLength < 4 Then
                        MessageBox.Show("El año no puede tener menos de 4 dígitos.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        txtAñoGradoEducacionBasica.Focus()
                        GoTo Salir
                    End If
                End If
                ' Each section validator runs only if the one before it passed. A False result
                ' leaves immediately with this function's default, False, and no further message
                ' is shown here.
                If Not f_blnDatosCorrectosEducacionSuperior() Then Exit Function
                If Not f_blnDatosCorrectosIdiomas() Then Exit Function
                If Not f_blnDatosCorrectosConocimientoAdicional() Then Exit Function
                ' The duplicate check runs only when a new record is being created. It uses the
                ' column and value chosen at the top, with single quotes doubled for the SQL
                ' literal. An empty `cod_ter` result means no `tercero` matched, and the check is
                ' skipped.
                If Variables.g_blnEditando = False Then
                    strCodigoTercero = SqlS.f_strCampo("tercero", "cod_ter", strCampoTipoIdentificacion + "='" + Replace(strIdentificacion, "'", "''") + "'", Variables.g_strConexion)
                    If strCodigoTercero.Length <> 0 Then
                        ' A `tercero` that already has a row in `thu_hoja_vida_tercero` cannot get
                        ' a second CV. The user is sent back to the identification box.
                        If SqlS.f_blnEncontrado("thu_hoja_vida_tercero", "cod_ter='" + strCodigoTercero + "'", "cod_ter", Variables.g_strConexion) Then
                            MessageBox.Show("El tercero ya posee una hoja de vida registrada.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                            If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
                            txtIdentificacion.Focus()
                            GoTo Salir
                        End If
                    End If
                End If
                Return True
            End If
        End If
Salir:
    End Function

    ''' <summary>
    ''' Validates one work-experience entry before it is added. The start date must be valid and not
    ''' in the future. For a past job the end date must also be valid, not in the future, and not
    ''' before the start date. For a current job the company address is required instead of an end
    ''' date. The job details are checked after that.
    ''' </summary>
    Private Function f_blnDatosCorrectosAsignarExperienciaLaboral() As Boolean
        If txtEmpresaEntidad.TextLength = 0 Then
            MessageBox.Show("Debe ingresar el nombre de la entidad donde laboro.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtEmpresaEntidad.Focus()
        ElseIf cboCausaRetiro.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione la causa del retiro.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboCausaRetiro.Focus()
        ElseIf cboPaisExperienciaLaboral.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el país donde laboro.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboPaisExperienciaLaboral.Focus()
        ElseIf cboDepartamentoExperienciaLaboral.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el departamento donde laboro.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboDepartamentoExperienciaLaboral.Focus()
        ElseIf cboCiudadExperienciaLaboral.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione la ciudad donde laboro.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboCiudadExperienciaLaboral.Focus()
        ElseIf Not Procedimientos_Rey.f_blnFechaCorrecta(mskFechaIngresoEntidad.Text, True) Then
            mskFechaIngresoEntidad.Focus()
        ElseIf CDate(mskFechaIngresoEntidad.Text) > Now Then
            MessageBox.Show("La fecha de inicio del contrato no debe ser mayor que la fecha actual.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            mskFechaIngresoEntidad.Focus()
        Else
            ' The three end-date checks are ordered so that `CDate` on the end date runs only
            ' after `f_blnFechaCorrecta` has accepted it. A start date later than the end date is
            ' rejected, and focus moves to the start date.
            If Not chkEmpleoActual.Checked Then
                If Not Procedimientos_Rey.f_blnFechaCorrecta(mskFechaRetiroEntidad.Text, True) Then
                    mskFechaRetiroEntidad.Focus()
                    GoTo Salir2
                End If
                If CDate(mskFechaRetiroEntidad.Text) > Now Then
                    MessageBox.Show("La fecha de fin del contrato no debe ser mayor que la fecha actual.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    mskFechaRetiroEntidad.Focus()
                    GoTo Salir2
                End If
                If CDate(mskFechaIngresoEntidad.Text) > CDate(mskFechaRetiroEntidad.Text) Then
                    MessageBox.Show("La fecha de inicio del contrato no debe ser mayor que la fecha de fin del contrato.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    mskFechaIngresoEntidad.Focus()
                    GoTo Salir2
                End If
            Else
                ' A current job has no end date to check, but it requires the company address.
                ' `Exit Function` here returns False just as `GoTo Salir2` does.
                If txtDireccionEmpresa.TextLength = 0 Then
                    MessageBox.Show("Debe ingresar la dirección de la entidad en la que trabajo.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtDireccionEmpresa.Focus()
                    Exit Function
                End If
            End If
            ' The check reads the dependency name box, but focus goes to the code box beside it.
            ' The same holds for the job title check below.
            If txtNombreCentroCostoExperienciaLaboral.TextLength = 0 Then
                MessageBox.Show("Debe ingresar la dependencia en el que se desempeño.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtCodigoCentroCostoExperienciaLaboral.Focus()

            ElseIf txtNombreCargoContrato.TextLength = 0 Then
                MessageBox.Show("Debe ingresar el cargo en el que se desempeño.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtCodigoCargoContrato.Focus()

            ElseIf cboTipoContrato.SelectedIndex = -1 Then
                MessageBox.Show("Seleccione el tipo del contrato.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboTipoContrato.Focus()

            ElseIf cboModalidadContrato.SelectedIndex = -1 Then
                MessageBox.Show("Seleccione la modalidad del contrato.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboModalidadContrato.Focus()

            ElseIf txtDescripcionLaboresDesempeñadas.TextLength = 0 Then
                MessageBox.Show("Ingrese una breve descripción de las labores desempeñadas.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtDescripcionLaboresDesempeñadas.Focus()

            ElseIf txtCorreoElectronicoEmpresa.TextLength <> 0 AndAlso Not Expresion_Regular.EsCorreoElectronico(txtCorreoElectronicoEmpresa.Text) Then
                MessageBox.Show("Ingresar una dirección de correo electrónico válida.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If tbc.SelectedIndex <> 2 Then tbc.SelectedIndex = 2
                txtCorreoElectronicoEmpresa.Focus()
            Else
                Return True
            End If
        End If
Salir2:
    End Function

    ''' <summary>
    ''' Validates one reference entry in order: name, country, department, city, job title, then the
    ''' optional e-mail. It returns True only when every check passes, and False otherwise.
    ''' </summary>
    Private Function f_blnDatosCorrectosAsignarReferencia() As Boolean
        If txtNombresApellidosReferencia.TextLength = 0 Then
            MessageBox.Show("Debe ingresar el nombres y apellidos de la referencia.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtNombresApellidosReferencia.Focus()
        ElseIf cboPaisReferencia.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el país.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboPaisReferencia.Focus()
        ElseIf cboDepartamentoReferencia.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el departamento.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboDepartamentoReferencia.Focus()
        ElseIf cboCiudadReferencia.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione la ciudad.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboCiudadReferencia.Focus()
        ElseIf txtCargoReferencia.TextLength = 0 Then
            MessageBox.Show("Debe ingresar el cargo.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtCargoReferencia.Focus()
        ElseIf txtCorreoElectronicoReferencia.TextLength <> 0 AndAlso Not Expresion_Regular.EsCorreoElectronico(txtCorreoElectronicoReferencia.Text) Then
            MessageBox.Show("Ingresar una dirección de correo electrónico válida.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If tbc.SelectedIndex <> 4 Then tbc.SelectedIndex = 4
            txtCorreoElectronicoReferencia.Focus()
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Replaces the person's stored higher-education rows with the grid contents. All statements
    ''' run on `Variables.cn` inside `Variables.g_Tran`, so a rollback of that transaction also
    ''' undoes the delete.
    ''' </summary>
    Private Sub GuardarEducacionSuperior(ByVal CodigoTercero As String)
        Dim Ide As String
        Dim j As Integer = 0
        Dim sqlEducacionSuperior As New pg.SQLComando

        ' Existing rows are deleted before anything is inserted, so saving the same grid twice
        ' does not duplicate rows. The delete is skipped when no row exists.
        If SqlS.f_blnEncontrado("thu_educacion_superior_tercero", "cod_ter='" + Replace(CodigoTercero, "'", "''") + "'", "ide_educacion_superior", Variables.cn, Variables.g_Tran) Then
            SqlS.f_intSQL("DELETE FROM thu_educacion_superior_tercero WHERE cod_ter='" & Replace(CodigoTercero, "'", "''") & "'", Variables.cn, Variables.g_Tran)
        End If

        ' A grid with a single row is treated as empty, so the person ends up with no stored rows.
        ' That row is taken to be the new-row placeholder, which the loop would skip anyway.
        If dgvEducacionSuperior.RowCount = 1 Then GoTo Salir
        sqlEducacionSuperior.RemoveAll()
        sqlEducacionSuperior.Tabla = "thu_educacion_superior_tercero"
        sqlEducacionSuperior.TipoComando = pg.SQLComando._TipoComando.Insert

        ' Rows with `IsNewRow` set are the grid's blank entry line. They are never written.
        For j = 0 To dgvEducacionSuperior.RowCount - 1
            Dim fila As DataGridViewRow = dgvEducacionSuperior.Rows(j)
            If Not fila.IsNewRow Then
                ' The id is computed for each row inside the same transaction, so each insert
                ' raises the maximum for the next one. If the current maximum is 41, two grid rows
                ' receive 42 and 43.
                Ide = SqlS.f_strMaximoMas1("thu_educacion_superior_tercero", "ide_educacion_superior", Variables.cn, Variables.g_Tran)
                sqlEducacionSuperior.Add("ide_educacion_superior", Ide, True)
                sqlEducacionSuperior.Add("cod_ter", CodigoTercero, True)
                sqlEducacionSuperior.Add("modalidad_academica", fila.Cells("modalidad_academica").Value, True)
                sqlEducacionSuperior.Add("semestre_aprobo", fila.Cells("semestre_aprobo").Value, True)
                sqlEducacionSuperior.Add("intensidad_horas", fila.Cells("intensidad_horas").Value, True)
                ' The checkbox cell value is stored as "S" when it converts to True and as "N"
                ' otherwise.
                sqlEducacionSuperior.Add("graduado", IIf(Convert.ToBoolean(fila.Cells("graduado").Value), "S", "N"), True)
                sqlEducacionSuperior.Add("titulo_obtenido", fila.Cells("titulo_obtenido").Value, True)
                sqlEducacionSuperior.Add("mes_termina", fila.Cells("mes_termina").Value, True)
                sqlEducacionSuperior.Add("anno_termina", fila.Cells("anno_termina").Value, True)
                sqlEducacionSuperior.Add("tarjeta_profesional", fila.Cells("tarjeta_profesional").Value, True)
                sqlEducacionSuperior.Add("instituto", fila.Cells("instituto").Value, True)
                ' The command is built from the fields added for this row and run at once.
                ' `Remove` is then called before the next row's fields are added.
                SqlS.f_intSQL(sqlEducacionSuperior.SQL, Variables.cn, Variables.g_Tran)
                sqlEducacionSuperior.Remove()
            End If
            fila = Nothing
        Next
Salir:
    End Sub

End Class
